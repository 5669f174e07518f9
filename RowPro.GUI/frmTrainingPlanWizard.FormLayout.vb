Partial Public Class frmTrainingPlanWizard

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTrainingPlanWizard))
        Me.btnKids500.Location = New System.Drawing.Point(112, 280)
        Me.btnKids500.Name = "btnKids500"
        Me.btnKids500.Size = New System.Drawing.Size(104, 32)
        Me.btnKids500.TabIndex = 1
        Me.btnKids500.Text = "500m"
        Me.btnKids500.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblKids5000.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKids5000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKids5000.Location = New System.Drawing.Point(232, 120)
        Me.lblKids5000.Name = "lblKids5000"
        Me.lblKids5000.Size = New System.Drawing.Size(240, 32)
        Me.lblKids5000.TabIndex = 2
        Me.lblKids5000.Text = "Longest workout is 10 km."
        Me.lblKids5000.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblKids500.BackColor = System.Drawing.SystemColors.Control
        Me.lblKids500.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKids500.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKids500.Location = New System.Drawing.Point(232, 280)
        Me.lblKids500.Name = "lblKids500"
        Me.lblKids500.Size = New System.Drawing.Size(240, 32)
        Me.lblKids500.TabIndex = 2
        Me.lblKids500.Text = "Longest workout is 8 km."
        Me.lblKids500.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(24, 24)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(360, 32)
        Me.Label49.TabIndex = 1
        Me.Label49.Text = "What is your distance focus?"
        Me.pnlKidsHistory.Controls.Add(Me.lblKidsTrainingPlanHistory)
        Me.pnlKidsHistory.Controls.Add(Me.btnKidsYes)
        Me.pnlKidsHistory.Controls.Add(Me.btnKidsNo)
        Me.pnlKidsHistory.Controls.Add(Me.Label40)
        Me.pnlKidsHistory.Controls.Add(Me.Label41)
        Me.pnlKidsHistory.Location = New System.Drawing.Point(216, 224)
        Me.pnlKidsHistory.Name = "pnlKidsHistory"
        Me.pnlKidsHistory.Size = New System.Drawing.Size(200, 48)
        Me.pnlKidsHistory.TabIndex = 28
        Me.pnlKidsHistory.Tag = ""
        Me.lblKidsTrainingPlanHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKidsTrainingPlanHistory.Location = New System.Drawing.Point(136, 152)
        Me.lblKidsTrainingPlanHistory.Name = "lblKidsTrainingPlanHistory"
        Me.lblKidsTrainingPlanHistory.Size = New System.Drawing.Size(336, 40)
        Me.lblKidsTrainingPlanHistory.TabIndex = 11
        Me.lblKidsTrainingPlanHistory.Text = "Have you previously rowed a XXX Training Plan?"
        Me.lblKidsTrainingPlanHistory.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKidsYes.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnKidsYes.BackColor = System.Drawing.SystemColors.Control
        Me.btnKidsYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKidsYes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKidsYes.Location = New System.Drawing.Point(176, 208)
        Me.btnKidsYes.Name = "btnKidsYes"
        Me.btnKidsYes.Size = New System.Drawing.Size(96, 32)
        Me.btnKidsYes.TabIndex = 3
        Me.btnKidsYes.Text = "Yes"
        Me.btnKidsYes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnKidsNo.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnKidsNo.BackColor = System.Drawing.SystemColors.Control
        Me.btnKidsNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKidsNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKidsNo.Location = New System.Drawing.Point(336, 208)
        Me.btnKidsNo.Name = "btnKidsNo"
        Me.btnKidsNo.Size = New System.Drawing.Size(96, 32)
        Me.btnKidsNo.TabIndex = 2
        Me.btnKidsNo.Text = "No"
        Me.btnKidsNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(24, 24)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(360, 32)
        Me.Label40.TabIndex = 1
        Me.Label40.Text = "Training plan history"
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(40, 72)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(568, 48)
        Me.Label41.TabIndex = 1
        Me.Label41.Text = "If you have already completed a RowPro training plan of this type, you can choose" & _
            " to 'go up a notch'."
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(652, 427)
        Me.Controls.Add(Me.pnlKidsFocus)
        Me.Controls.Add(Me.pnlKidsLevel)
        Me.Controls.Add(Me.pnlKidsIntentions)
        Me.Controls.Add(Me.pnlKidsHistory)
        Me.Controls.Add(Me.pnlStop)
        Me.Controls.Add(Me.pnlWelcome)
        Me.Controls.Add(Me.pnlCreatePlan)
        Me.Controls.Add(Me.pnlTraining)
        Me.Controls.Add(Me.pnlRacingHistory)
        Me.Controls.Add(Me.pnlHistory)
        Me.Controls.Add(Me.pnlWeightControl)
        Me.Controls.Add(Me.pnlFocus)
        Me.Controls.Add(Me.pnlIntentions)
        Me.Controls.Add(Me.pnlUserProfile)
        Me.Controls.Add(Me.pnlFitness)
        Me.Controls.Add(Me.pnlFitnessType)
        Me.Controls.Add(Me.pnlSelections)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox14)
        Me.Controls.Add(Me.TextBox15)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnNext)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrainingPlanWizard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Training Plan Wizard"
        CType(Me.nudHoursPerMonthEver, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHistory.ResumeLayout(False)
        CType(Me.nudYearsRowing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLongestWorkoutYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHoursPerWeekEver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHoursPerMonthYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHoursPerWeekYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLongestWorkoutEver, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeightUnits.ResumeLayout(False)
        Me.pnlFitnessType.ResumeLayout(False)
        Me.pnlRacingHistory.ResumeLayout(False)
        CType(Me.nudYearsRacing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCompetitions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFitness.ResumeLayout(False)
        Me.pnlFocus.ResumeLayout(False)
        Me.pnlGender.ResumeLayout(False)
        Me.pnlTraining.ResumeLayout(False)
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlIntentions.ResumeLayout(False)
        Me.pnlWeightControl.ResumeLayout(False)
        Me.pnlSelections.ResumeLayout(False)
        Me.pnlCreatePlan.ResumeLayout(False)
        Me.pnlUserProfile.ResumeLayout(False)
        Me.pnlWeightUnits.ResumeLayout(False)
        Me.pnlWelcome.ResumeLayout(False)
        Me.pnlKidsIntentions.ResumeLayout(False)
        Me.pnlStop.ResumeLayout(False)
        Me.pnlKidsLevel.ResumeLayout(False)
        Me.pnlKidsFocus.ResumeLayout(False)
        Me.pnlKidsHistory.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
