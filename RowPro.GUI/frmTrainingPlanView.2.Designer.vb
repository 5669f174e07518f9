Partial Class frmTrainingPlanView
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTrainingPlanView))
        Me.LabSaturday = New System.Windows.Forms.Label
        Me.LabWednesday = New System.Windows.Forms.Label
        Me.LabWeek = New System.Windows.Forms.Label
        Me.LabFriday = New System.Windows.Forms.Label
        Me.pnlTrainingPlan = New System.Windows.Forms.Panel
        Me.LabMonday = New System.Windows.Forms.Label
        Me.LabTuesday = New System.Windows.Forms.Label
        Me.LabThursday = New System.Windows.Forms.Label
        Me.LabSunday = New System.Windows.Forms.Label
        Me.LabTotal = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.pnlTrainingPlan.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabSaturday
        '
        Me.LabSaturday.BackColor = System.Drawing.Color.White
        Me.LabSaturday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabSaturday.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSaturday.Location = New System.Drawing.Point(464, 8)
        Me.LabSaturday.Name = "LabSaturday"
        Me.LabSaturday.Size = New System.Drawing.Size(80, 20)
        Me.LabSaturday.TabIndex = 3
        Me.LabSaturday.Text = "SATURDAY"
        Me.LabSaturday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabWednesday
        '
        Me.LabWednesday.BackColor = System.Drawing.Color.White
        Me.LabWednesday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabWednesday.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWednesday.Location = New System.Drawing.Point(224, 8)
        Me.LabWednesday.Name = "LabWednesday"
        Me.LabWednesday.Size = New System.Drawing.Size(80, 20)
        Me.LabWednesday.TabIndex = 3
        Me.LabWednesday.Text = "WEDNESDAY"
        Me.LabWednesday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabWeek
        '
        Me.LabWeek.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.LabWeek.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabWeek.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWeek.Location = New System.Drawing.Point(8, 8)
        Me.LabWeek.Name = "LabWeek"
        Me.LabWeek.Size = New System.Drawing.Size(50, 20)
        Me.LabWeek.TabIndex = 3
        Me.LabWeek.Text = "WEEK"
        Me.LabWeek.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabFriday
        '
        Me.LabFriday.BackColor = System.Drawing.Color.White
        Me.LabFriday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabFriday.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFriday.Location = New System.Drawing.Point(384, 8)
        Me.LabFriday.Name = "LabFriday"
        Me.LabFriday.Size = New System.Drawing.Size(80, 20)
        Me.LabFriday.TabIndex = 3
        Me.LabFriday.Text = "FRIDAY"
        Me.LabFriday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTrainingPlan
        '
        Me.pnlTrainingPlan.AutoScroll = True
        Me.pnlTrainingPlan.BackColor = System.Drawing.Color.White
        Me.pnlTrainingPlan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTrainingPlan.Controls.Add(Me.LabWeek)
        Me.pnlTrainingPlan.Controls.Add(Me.LabMonday)
        Me.pnlTrainingPlan.Controls.Add(Me.LabTuesday)
        Me.pnlTrainingPlan.Controls.Add(Me.LabWednesday)
        Me.pnlTrainingPlan.Controls.Add(Me.LabThursday)
        Me.pnlTrainingPlan.Controls.Add(Me.LabFriday)
        Me.pnlTrainingPlan.Controls.Add(Me.LabSaturday)
        Me.pnlTrainingPlan.Controls.Add(Me.LabSunday)
        Me.pnlTrainingPlan.Controls.Add(Me.LabTotal)
        Me.pnlTrainingPlan.Location = New System.Drawing.Point(8, 8)
        Me.pnlTrainingPlan.Name = "pnlTrainingPlan"
        Me.pnlTrainingPlan.Size = New System.Drawing.Size(700, 488)
        Me.pnlTrainingPlan.TabIndex = 2
        '
        'LabMonday
        '
        Me.LabMonday.BackColor = System.Drawing.Color.White
        Me.LabMonday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMonday.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMonday.Location = New System.Drawing.Point(64, 8)
        Me.LabMonday.Name = "LabMonday"
        Me.LabMonday.Size = New System.Drawing.Size(80, 20)
        Me.LabMonday.TabIndex = 3
        Me.LabMonday.Text = "MONDAY"
        Me.LabMonday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTuesday
        '
        Me.LabTuesday.BackColor = System.Drawing.Color.White
        Me.LabTuesday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTuesday.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTuesday.Location = New System.Drawing.Point(144, 8)
        Me.LabTuesday.Name = "LabTuesday"
        Me.LabTuesday.Size = New System.Drawing.Size(80, 20)
        Me.LabTuesday.TabIndex = 3
        Me.LabTuesday.Text = "TUESDAY"
        Me.LabTuesday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabThursday
        '
        Me.LabThursday.BackColor = System.Drawing.Color.White
        Me.LabThursday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabThursday.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabThursday.Location = New System.Drawing.Point(304, 8)
        Me.LabThursday.Name = "LabThursday"
        Me.LabThursday.Size = New System.Drawing.Size(80, 20)
        Me.LabThursday.TabIndex = 3
        Me.LabThursday.Text = "THURSDAY"
        Me.LabThursday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSunday
        '
        Me.LabSunday.BackColor = System.Drawing.Color.White
        Me.LabSunday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabSunday.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSunday.Location = New System.Drawing.Point(544, 8)
        Me.LabSunday.Name = "LabSunday"
        Me.LabSunday.Size = New System.Drawing.Size(80, 20)
        Me.LabSunday.TabIndex = 3
        Me.LabSunday.Text = "SUNDAY"
        Me.LabSunday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTotal
        '
        Me.LabTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.LabTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTotal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotal.Location = New System.Drawing.Point(632, 8)
        Me.LabTotal.Name = "LabTotal"
        Me.LabTotal.Size = New System.Drawing.Size(50, 20)
        Me.LabTotal.TabIndex = 3
        Me.LabTotal.Text = "TOTAL"
        Me.LabTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Location = New System.Drawing.Point(620, 504)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 24)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        '
        'btnPrint
        '
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPrint.Location = New System.Drawing.Point(520, 504)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(88, 24)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "Print..."
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(344, 504)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 32)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "NB - Click on a day to see the training details."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 504)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(328, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 23
        Me.PictureBox1.TabStop = False
        '
        'frmTrainingPlanView
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(718, 539)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnlTrainingPlan)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrainingPlanView"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Training Plan - Alex Sample"
        Me.pnlTrainingPlan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
