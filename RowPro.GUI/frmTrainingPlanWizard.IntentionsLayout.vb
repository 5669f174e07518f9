Option Strict Off
Option Explicit On

Partial Public Class frmTrainingPlanWizard


    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        'lblMediumActual
        '
        Me.lblMediumActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMediumActual.Location = New System.Drawing.Point(232, 280)
        Me.lblMediumActual.Name = "lblMediumActual"
        Me.lblMediumActual.Size = New System.Drawing.Size(96, 32)
        Me.lblMediumActual.TabIndex = 2
        Me.lblMediumActual.Text = "2000m"
        Me.lblMediumActual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnNext
        '
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Location = New System.Drawing.Point(128, 376)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(96, 24)
        Me.btnNext.TabIndex = 13
        Me.btnNext.Text = "Next"
        '
        'lblWMLight
        '
        Me.lblWMLight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWMLight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWMLight.Location = New System.Drawing.Point(232, 200)
        Me.lblWMLight.Name = "lblWMLight"
        Me.lblWMLight.Size = New System.Drawing.Size(240, 32)
        Me.lblWMLight.TabIndex = 2
        Me.lblWMLight.Text = "Peak week up to 1 hr 30 min total rowing.  Individual workouts up to 50 min."
        Me.lblWMLight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlFocus
        '
        Me.pnlFocus.Controls.Add(Me.lblFocus)
        Me.pnlFocus.Controls.Add(Me.btnLong)
        Me.pnlFocus.Controls.Add(Me.lblMarathonSession)
        Me.pnlFocus.Controls.Add(Me.lblVeryLongActual)
        Me.pnlFocus.Controls.Add(Me.lblMediumLongSession)
        Me.pnlFocus.Controls.Add(Me.lblShortActual)
        Me.pnlFocus.Controls.Add(Me.btnMedium)
        Me.pnlFocus.Controls.Add(Me.lblLongActual)
        Me.pnlFocus.Controls.Add(Me.lblLongSession)
        Me.pnlFocus.Controls.Add(Me.btnMediumLong)
        Me.pnlFocus.Controls.Add(Me.lblMarathonActual)
        Me.pnlFocus.Controls.Add(Me.btnMarathon)
        Me.pnlFocus.Controls.Add(Me.lblMediumSession)
        Me.pnlFocus.Controls.Add(Me.btnVeryLong)
        Me.pnlFocus.Controls.Add(Me.btnShort)
        Me.pnlFocus.Controls.Add(Me.lblVeryLongSession)
        Me.pnlFocus.Controls.Add(Me.lblMediumLongActual)
        Me.pnlFocus.Controls.Add(Me.lblMediumActual)
        Me.pnlFocus.Controls.Add(Me.lblShortSession)
        Me.pnlFocus.Controls.Add(Me.lblFocusHeader)
        Me.pnlFocus.Location = New System.Drawing.Point(424, 112)
        Me.pnlFocus.Name = "pnlFocus"
        Me.pnlFocus.Size = New System.Drawing.Size(224, 48)
        Me.pnlFocus.TabIndex = 18
        '
        'lblFocus
        '
        Me.lblFocus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFocus.Location = New System.Drawing.Point(40, 72)
        Me.lblFocus.Name = "lblFocus"
        Me.lblFocus.Size = New System.Drawing.Size(584, 40)
        Me.lblFocus.TabIndex = 1
        Me.lblFocus.Text = "Select the distance focus that suits your training purpose.  If you're unsure the" & _
            "n choose Medium as 2000m is the standard on-water and indoor racing distance."
        '
        'btnLong
        '
        Me.btnLong.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnLong.BackColor = System.Drawing.Color.DarkOrange
        Me.btnLong.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnLong.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLong.Location = New System.Drawing.Point(136, 200)
        Me.btnLong.Name = "btnLong"
        Me.btnLong.Size = New System.Drawing.Size(80, 32)
        Me.btnLong.TabIndex = 1
        Me.btnLong.Text = "Long"
        Me.btnLong.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMarathonSession
        '
        Me.lblMarathonSession.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMarathonSession.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarathonSession.Location = New System.Drawing.Point(328, 120)
        Me.lblMarathonSession.Name = "lblMarathonSession"
        Me.lblMarathonSession.Size = New System.Drawing.Size(168, 32)
        Me.lblMarathonSession.TabIndex = 2
        Me.lblMarathonSession.Text = "Longest workouts from 18 km (Beginner) to 42 km (Elite)."
        Me.lblMarathonSession.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMediumLongSession
        '
        Me.lblMediumLongSession.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMediumLongSession.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMediumLongSession.Location = New System.Drawing.Point(328, 240)
        Me.lblMediumLongSession.Name = "lblMediumLongSession"
        Me.lblMediumLongSession.Size = New System.Drawing.Size(168, 32)
        Me.lblMediumLongSession.TabIndex = 2
        Me.lblMediumLongSession.Text = "Longest workouts from 10 km (Beginner) to 18 km (Elite)."
        Me.lblMediumLongSession.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShortActual
        '
        Me.lblShortActual.BackColor = System.Drawing.SystemColors.Control
        Me.lblShortActual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShortActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShortActual.Location = New System.Drawing.Point(232, 320)
        Me.lblShortActual.Name = "lblShortActual"
        Me.lblShortActual.Size = New System.Drawing.Size(96, 32)
        Me.lblShortActual.TabIndex = 2
        Me.lblShortActual.Text = "500m, 1000m"
        Me.lblShortActual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnMedium
        '
        Me.btnMedium.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnMedium.BackColor = System.Drawing.Color.GreenYellow
        Me.btnMedium.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnMedium.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMedium.Location = New System.Drawing.Point(136, 280)
        Me.btnMedium.Name = "btnMedium"
        Me.btnMedium.Size = New System.Drawing.Size(80, 32)
        Me.btnMedium.TabIndex = 1
        Me.btnMedium.Text = "Medium"
        Me.btnMedium.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMediumLong
        '
        Me.btnMediumLong.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnMediumLong.BackColor = System.Drawing.Color.Gold
        Me.btnMediumLong.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnMediumLong.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMediumLong.Location = New System.Drawing.Point(136, 240)
        Me.btnMediumLong.Name = "btnMediumLong"
        Me.btnMediumLong.Size = New System.Drawing.Size(80, 32)
        Me.btnMediumLong.TabIndex = 1
        Me.btnMediumLong.Text = "Medium Long"
        Me.btnMediumLong.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMediumSession
        '
        Me.lblMediumSession.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMediumSession.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMediumSession.Location = New System.Drawing.Point(328, 280)
        Me.lblMediumSession.Name = "lblMediumSession"
        Me.lblMediumSession.Size = New System.Drawing.Size(168, 32)
        Me.lblMediumSession.TabIndex = 2
        Me.lblMediumSession.Text = "Longest workouts from 8 km (Beginner) to 16 km (Elite)."
        Me.lblMediumSession.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnVeryLong
        '
        Me.btnVeryLong.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnVeryLong.BackColor = System.Drawing.Color.OrangeRed
        Me.btnVeryLong.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnVeryLong.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVeryLong.Location = New System.Drawing.Point(136, 160)
        Me.btnVeryLong.Name = "btnVeryLong"
        Me.btnVeryLong.Size = New System.Drawing.Size(80, 32)
        Me.btnVeryLong.TabIndex = 1
        Me.btnVeryLong.Text = "Very Long"
        Me.btnVeryLong.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVeryLongSession
        '
        Me.lblVeryLongSession.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVeryLongSession.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVeryLongSession.Location = New System.Drawing.Point(328, 160)
        Me.lblVeryLongSession.Name = "lblVeryLongSession"
        Me.lblVeryLongSession.Size = New System.Drawing.Size(168, 32)
        Me.lblVeryLongSession.TabIndex = 2
        Me.lblVeryLongSession.Text = "Longest workouts from 18 km (Beginner) to 25 km (Elite)."
        Me.lblVeryLongSession.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShortSession
        '
        Me.lblShortSession.BackColor = System.Drawing.SystemColors.Control
        Me.lblShortSession.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShortSession.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShortSession.Location = New System.Drawing.Point(328, 320)
        Me.lblShortSession.Name = "lblShortSession"
        Me.lblShortSession.Size = New System.Drawing.Size(168, 32)
        Me.lblShortSession.TabIndex = 2
        Me.lblShortSession.Text = "Longest workouts from 8 km (Beginner) to 15 km (Elite)."
        Me.lblShortSession.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFocusHeader
        '
        Me.lblFocusHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFocusHeader.Location = New System.Drawing.Point(24, 24)
        Me.lblFocusHeader.Name = "lblFocusHeader"
        Me.lblFocusHeader.Size = New System.Drawing.Size(360, 32)
        Me.lblFocusHeader.TabIndex = 1
        Me.lblFocusHeader.Text = "What is your distance focus?"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(664, 232)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 16)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Best Place"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEndDate
        '
        Me.txtEndDate.Location = New System.Drawing.Point(224, 200)
        Me.txtEndDate.MaxLength = 50
        Me.txtEndDate.Name = "txtEndDate"
        Me.txtEndDate.ReadOnly = True
        Me.txtEndDate.Size = New System.Drawing.Size(136, 20)
        Me.txtEndDate.TabIndex = 15
        Me.txtEndDate.Text = ""
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(664, 208)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 16)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Max Month"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlGender
        '
        Me.pnlGender.Controls.Add(Me.rdbMale)
        Me.pnlGender.Controls.Add(Me.rdbFemale)
        Me.pnlGender.Location = New System.Drawing.Point(232, 184)
        Me.pnlGender.Name = "pnlGender"
        Me.pnlGender.Size = New System.Drawing.Size(128, 24)
        Me.pnlGender.TabIndex = 7
        '
        'rdbFemale
        '
        Me.rdbFemale.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbFemale.Location = New System.Drawing.Point(64, 0)
        Me.rdbFemale.Name = "rdbFemale"
        Me.rdbFemale.Size = New System.Drawing.Size(64, 24)
        Me.rdbFemale.TabIndex = 3
        Me.rdbFemale.Text = "Female"
        '
        'TextBox9
        '
        Me.TextBox9.Enabled = False
        Me.TextBox9.Location = New System.Drawing.Point(744, 256)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(48, 20)
        Me.TextBox9.TabIndex = 1
        Me.TextBox9.Text = ""
        '
        'lblWeightControlHeader
        '
        Me.lblWeightControlHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeightControlHeader.Location = New System.Drawing.Point(24, 24)
        Me.lblWeightControlHeader.Name = "lblWeightControlHeader"
        Me.lblWeightControlHeader.Size = New System.Drawing.Size(376, 32)
        Me.lblWeightControlHeader.TabIndex = 1
        Me.lblWeightControlHeader.Text = "What level do you wish to row at?"
        '
        'btnBeginner
        '
        Me.btnBeginner.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnBeginner.BackColor = System.Drawing.Color.Green
        Me.btnBeginner.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBeginner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBeginner.Location = New System.Drawing.Point(136, 280)
        Me.btnBeginner.Name = "btnBeginner"
        Me.btnBeginner.Size = New System.Drawing.Size(80, 32)
        Me.btnBeginner.TabIndex = 1
        Me.btnBeginner.Tag = "1"
        Me.btnBeginner.Text = "Beginner"
        Me.btnBeginner.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBeginner
        '
        Me.lblBeginner.BackColor = System.Drawing.SystemColors.Control
        Me.lblBeginner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBeginner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBeginner.Location = New System.Drawing.Point(232, 280)
        Me.lblBeginner.Name = "lblBeginner"
        Me.lblBeginner.Size = New System.Drawing.Size(240, 33)
        Me.lblBeginner.TabIndex = 2
        Me.lblBeginner.Text = "Weekly volumes range from 23 km (Short) to 51 km (Marathon)."
        Me.lblBeginner.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCreatePlanHeading
        '
        Me.lblCreatePlanHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreatePlanHeading.Location = New System.Drawing.Point(24, 24)
        Me.lblCreatePlanHeading.Name = "lblCreatePlanHeading"
        Me.lblCreatePlanHeading.Size = New System.Drawing.Size(376, 32)
        Me.lblCreatePlanHeading.TabIndex = 1
        Me.lblCreatePlanHeading.Text = "Create your Training Plan!"
        '
        'lblWMMedium
        '
        Me.lblWMMedium.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWMMedium.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWMMedium.Location = New System.Drawing.Point(232, 160)
        Me.lblWMMedium.Name = "lblWMMedium"
        Me.lblWMMedium.Size = New System.Drawing.Size(240, 32)
        Me.lblWMMedium.TabIndex = 2
        Me.lblWMMedium.Text = "Peak week up to 2 hrs 45 min total rowing.  Individual workouts up to 60 min."
        Me.lblWMMedium.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblConfirmSelections
        '
        Me.lblConfirmSelections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfirmSelections.Location = New System.Drawing.Point(40, 72)
        Me.lblConfirmSelections.Name = "lblConfirmSelections"
        Me.lblConfirmSelections.Size = New System.Drawing.Size(528, 40)
        Me.lblConfirmSelections.TabIndex = 1
        Me.lblConfirmSelections.Text = "Confirm you selections below and click 'Next'.  Select 'Previous' to change any."
        Me.lblConfirmSelections.Visible = False
        '
        'picWMLight
        '
        Me.picWMLight.ImageIndex = 0
        Me.picWMLight.ImageList = Me.imgLevelIndicator
        Me.picWMLight.Location = New System.Drawing.Point(480, 200)
        Me.picWMLight.Name = "picWMLight"
        Me.picWMLight.Size = New System.Drawing.Size(32, 32)
        Me.picWMLight.TabIndex = 4
        '
        'lblWeightControl
        '
        Me.lblWeightControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeightControl.Location = New System.Drawing.Point(40, 72)
        Me.lblWeightControl.Name = "lblWeightControl"
        Me.lblWeightControl.Size = New System.Drawing.Size(568, 40)
        Me.lblWeightControl.TabIndex = 1
        Me.lblWeightControl.Text = "The Wizard has cleared you for training at the levels indicated with a green chec" & _
            "k mark below.  Choose one of the levels to suit your training intentions."
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(528, 376)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 24)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "Cancel"
        '
        'picTrainingNote
        '
        Me.picTrainingNote.Location = New System.Drawing.Point(136, 328)
        Me.picTrainingNote.Name = "picTrainingNote"
        Me.picTrainingNote.Size = New System.Drawing.Size(26, 26)
        Me.picTrainingNote.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTrainingNote.TabIndex = 3
        Me.picTrainingNote.TabStop = False
        '
        'pnlTraining
        '
        Me.pnlTraining.Controls.Add(Me.picBeginner)
        Me.pnlTraining.Controls.Add(Me.picLiteCompetitive)
        Me.pnlTraining.Controls.Add(Me.picSemiCompetitive)
        Me.pnlTraining.Controls.Add(Me.picCompetitive)
        Me.pnlTraining.Controls.Add(Me.picTrainingNote)
        Me.pnlTraining.Controls.Add(Me.lblTrainingEstimate)
        Me.pnlTraining.Controls.Add(Me.Label23)
        Me.pnlTraining.Controls.Add(Me.Label24)
        Me.pnlTraining.Controls.Add(Me.btnCompetitive)
        Me.pnlTraining.Controls.Add(Me.btnBeginner)
        Me.pnlTraining.Controls.Add(Me.lblElite)
        Me.pnlTraining.Controls.Add(Me.lblBeginner)
        Me.pnlTraining.Controls.Add(Me.lblCompetitive)
        Me.pnlTraining.Controls.Add(Me.lblLiteCompetitive)
        Me.pnlTraining.Controls.Add(Me.btnSemiCompetitive)
        Me.pnlTraining.Controls.Add(Me.lblSemiCompetitive)
        Me.pnlTraining.Controls.Add(Me.btnElite)
        Me.pnlTraining.Controls.Add(Me.btnLiteCompetitive)
        Me.pnlTraining.Controls.Add(Me.picElite)
        Me.pnlTraining.Location = New System.Drawing.Point(424, 168)
        Me.pnlTraining.Name = "pnlTraining"
        Me.pnlTraining.Size = New System.Drawing.Size(224, 48)
        Me.pnlTraining.TabIndex = 0
        Me.pnlTraining.Visible = False
        '
        'picLiteCompetitive
        '
        Me.picLiteCompetitive.ImageIndex = 0
        Me.picLiteCompetitive.ImageList = Me.imgLevelIndicator
        Me.picLiteCompetitive.Location = New System.Drawing.Point(480, 240)
        Me.picLiteCompetitive.Name = "picLiteCompetitive"
        Me.picLiteCompetitive.Size = New System.Drawing.Size(32, 32)
        Me.picLiteCompetitive.TabIndex = 4
        '
        'lblTrainingEstimate
        '
        Me.lblTrainingEstimate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrainingEstimate.Location = New System.Drawing.Point(168, 328)
        Me.lblTrainingEstimate.Name = "lblTrainingEstimate"
        Me.lblTrainingEstimate.Size = New System.Drawing.Size(344, 32)
        Me.lblTrainingEstimate.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(24, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(376, 32)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "What level do you wish to row at?"
        '
        'lblElite
        '
        Me.lblElite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblElite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElite.Location = New System.Drawing.Point(232, 120)
        Me.lblElite.Name = "lblElite"
        Me.lblElite.Size = New System.Drawing.Size(240, 33)
        Me.lblElite.TabIndex = 2
        Me.lblElite.Text = "Weekly volumes range from 52 km (Short) to 117 km (Marathon)."
        Me.lblElite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picElite
        '
        Me.picElite.ImageIndex = 0
        Me.picElite.ImageList = Me.imgLevelIndicator
        Me.picElite.Location = New System.Drawing.Point(480, 120)
        Me.picElite.Name = "picElite"
        Me.picElite.Size = New System.Drawing.Size(32, 32)
        Me.picElite.TabIndex = 4
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(744, 296)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(48, 20)
        Me.TextBox2.TabIndex = 1
        Me.TextBox2.Text = ""
        '
        'TextBox3
        '
        Me.TextBox3.Enabled = False
        Me.TextBox3.Location = New System.Drawing.Point(744, 112)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(48, 20)
        Me.TextBox3.TabIndex = 1
        Me.TextBox3.Text = ""
        '
        'picWMBurn
        '
        Me.picWMBurn.ImageIndex = 0
        Me.picWMBurn.ImageList = Me.imgLevelIndicator
        Me.picWMBurn.Location = New System.Drawing.Point(480, 120)
        Me.picWMBurn.Name = "picWMBurn"
        Me.picWMBurn.Size = New System.Drawing.Size(32, 32)
        Me.picWMBurn.TabIndex = 4
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(744, 64)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(48, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = ""
        '
        'TextBox6
        '
        Me.TextBox6.Enabled = False
        Me.TextBox6.Location = New System.Drawing.Point(800, 160)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(48, 20)
        Me.TextBox6.TabIndex = 1
        Me.TextBox6.Text = ""
        '
        'TextBox7
        '
        Me.TextBox7.Enabled = False
        Me.TextBox7.Location = New System.Drawing.Point(800, 208)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(48, 20)
        Me.TextBox7.TabIndex = 1
        Me.TextBox7.Text = ""
        '
        'TextBox4
        '
        Me.TextBox4.Enabled = False
        Me.TextBox4.Location = New System.Drawing.Point(744, 88)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(48, 20)
        Me.TextBox4.TabIndex = 1
        Me.TextBox4.Text = ""
        '
        'TextBox5
        '
        Me.TextBox5.Enabled = False
        Me.TextBox5.Location = New System.Drawing.Point(800, 184)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(48, 20)
        Me.TextBox5.TabIndex = 1
        Me.TextBox5.Text = ""
        '
        'TextBox8
        '
        Me.TextBox8.Enabled = False
        Me.TextBox8.Location = New System.Drawing.Point(744, 136)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(48, 20)
        Me.TextBox8.TabIndex = 1
        Me.TextBox8.Text = ""
        '
        'lblCreatePlan
        '
        Me.lblCreatePlan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreatePlan.Location = New System.Drawing.Point(40, 72)
        Me.lblCreatePlan.Name = "lblCreatePlan"
        Me.lblCreatePlan.Size = New System.Drawing.Size(560, 40)
        Me.lblCreatePlan.TabIndex = 1
        Me.lblCreatePlan.Text = "All RowPro training plans start on a Monday and end on a Sunday.  The first two w" & _
            "eeks are Technique weeks."
        '
        'TextBox14
        '
        Me.TextBox14.Enabled = False
        Me.TextBox14.Location = New System.Drawing.Point(744, 320)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(48, 20)
        Me.TextBox14.TabIndex = 1
        Me.TextBox14.Text = ""
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(104, 136)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 20)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Training Plan Name:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudHeight
        '
        Me.nudHeight.Location = New System.Drawing.Point(232, 248)
        Me.nudHeight.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudHeight.Name = "nudHeight"
        Me.nudHeight.Size = New System.Drawing.Size(56, 20)
        Me.nudHeight.TabIndex = 7
        '
        'btnFitness
        '
        Me.btnFitness.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnFitness.BackColor = System.Drawing.Color.DarkOrange
        Me.btnFitness.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFitness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFitness.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnFitness.Location = New System.Drawing.Point(112, 184)
        Me.btnFitness.Name = "btnFitness"
        Me.btnFitness.Size = New System.Drawing.Size(104, 32)
        Me.btnFitness.TabIndex = 2
        Me.btnFitness.Text = "Fitness"
        Me.btnFitness.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(664, 136)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 16)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "No Races"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(664, 184)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 16)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Max Week"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(664, 256)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 16)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Total"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(664, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Racing"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(664, 160)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Max Workout"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlIntentions
        '
        Me.pnlIntentions.Controls.Add(Me.lblTrainingPurpose)
        Me.pnlIntentions.Controls.Add(Me.lblFitnessPurpose)
        Me.pnlIntentions.Controls.Add(Me.lblWeightControlPurpose)
        Me.pnlIntentions.Controls.Add(Me.lblIntentionsHeader)
        Me.pnlIntentions.Controls.Add(Me.btnFitness)
        Me.pnlIntentions.Controls.Add(Me.lblIntentions)
        Me.pnlIntentions.Controls.Add(Me.btnWeightControl)
        Me.pnlIntentions.Controls.Add(Me.btnTraining)
        Me.pnlIntentions.Location = New System.Drawing.Point(8, 112)
        Me.pnlIntentions.Name = "pnlIntentions"
        Me.pnlIntentions.Size = New System.Drawing.Size(200, 48)
        Me.pnlIntentions.TabIndex = 14
        Me.pnlIntentions.Tag = ""
        '
        'lblTrainingPurpose
        '
        Me.lblTrainingPurpose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTrainingPurpose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrainingPurpose.Location = New System.Drawing.Point(232, 144)
        Me.lblTrainingPurpose.Name = "lblTrainingPurpose"
        Me.lblTrainingPurpose.Size = New System.Drawing.Size(240, 33)
        Me.lblTrainingPurpose.TabIndex = 8
        Me.lblTrainingPurpose.Text = "Training for competitive performance in rowing regattas or the on-line ranking"
        Me.lblTrainingPurpose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFitnessPurpose
        '
        Me.lblFitnessPurpose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFitnessPurpose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFitnessPurpose.Location = New System.Drawing.Point(232, 184)
        Me.lblFitnessPurpose.Name = "lblFitnessPurpose"
        Me.lblFitnessPurpose.Size = New System.Drawing.Size(240, 33)
        Me.lblFitnessPurpose.TabIndex = 9
        Me.lblFitnessPurpose.Text = "Non-competitive training for fitness, cross-training or off-season maintenance"
        Me.lblFitnessPurpose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWeightControlPurpose
        '
        Me.lblWeightControlPurpose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWeightControlPurpose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeightControlPurpose.Location = New System.Drawing.Point(232, 224)
        Me.lblWeightControlPurpose.Name = "lblWeightControlPurpose"
        Me.lblWeightControlPurpose.Size = New System.Drawing.Size(240, 33)
        Me.lblWeightControlPurpose.TabIndex = 7
        Me.lblWeightControlPurpose.Text = "Training that's focused mainly on controlling body weight"
        Me.lblWeightControlPurpose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIntentions
        '
        Me.lblIntentions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntentions.Location = New System.Drawing.Point(40, 72)
        Me.lblIntentions.Name = "lblIntentions"
        Me.lblIntentions.Size = New System.Drawing.Size(568, 48)
        Me.lblIntentions.TabIndex = 1
        Me.lblIntentions.Text = "Click the button that best describes your reason for training."
        '
        'btnWeightControl
        '
        Me.btnWeightControl.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnWeightControl.BackColor = System.Drawing.Color.Gold
        Me.btnWeightControl.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnWeightControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWeightControl.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnWeightControl.Location = New System.Drawing.Point(112, 224)
        Me.btnWeightControl.Name = "btnWeightControl"
        Me.btnWeightControl.Size = New System.Drawing.Size(104, 32)
        Me.btnWeightControl.TabIndex = 1
        Me.btnWeightControl.Text = "Weight Control"
        Me.btnWeightControl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlWeightControl
        '
        Me.pnlWeightControl.Controls.Add(Me.picWMBeginner)
        Me.pnlWeightControl.Controls.Add(Me.picWMLight)
        Me.pnlWeightControl.Controls.Add(Me.picWMMedium)
        Me.pnlWeightControl.Controls.Add(Me.picWMBurn)
        Me.pnlWeightControl.Controls.Add(Me.picWeightControlNote)
        Me.pnlWeightControl.Controls.Add(Me.lblWeightControlEsitmate)
        Me.pnlWeightControl.Controls.Add(Me.lblWMBeginner)
        Me.pnlWeightControl.Controls.Add(Me.btnWMBeginner)
        Me.pnlWeightControl.Controls.Add(Me.lblWeightControl)
        Me.pnlWeightControl.Controls.Add(Me.lblWeightControlHeader)
        Me.pnlWeightControl.Controls.Add(Me.lblWMLight)
        Me.pnlWeightControl.Controls.Add(Me.lblWMMedium)
        Me.pnlWeightControl.Controls.Add(Me.lblWMBurn)
        Me.pnlWeightControl.Controls.Add(Me.btnWMMedium)
        Me.pnlWeightControl.Controls.Add(Me.btnWMLight)
        Me.pnlWeightControl.Controls.Add(Me.btnWMBurn)
        Me.pnlWeightControl.Location = New System.Drawing.Point(8, 280)
        Me.pnlWeightControl.Name = "pnlWeightControl"
        Me.pnlWeightControl.Size = New System.Drawing.Size(200, 48)
        Me.pnlWeightControl.TabIndex = 0
        Me.pnlWeightControl.Visible = False
        '
        'picWeightControlNote
        '
        Me.picWeightControlNote.Location = New System.Drawing.Point(136, 312)
        Me.picWeightControlNote.Name = "picWeightControlNote"
        Me.picWeightControlNote.Size = New System.Drawing.Size(26, 26)
        Me.picWeightControlNote.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWeightControlNote.TabIndex = 3
        Me.picWeightControlNote.TabStop = False
        '
        'lblWMBeginner
        '
        Me.lblWMBeginner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWMBeginner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWMBeginner.Location = New System.Drawing.Point(232, 240)
        Me.lblWMBeginner.Name = "lblWMBeginner"
        Me.lblWMBeginner.Size = New System.Drawing.Size(240, 32)
        Me.lblWMBeginner.TabIndex = 2
        Me.lblWMBeginner.Text = "Peak week up to 1 hr 25 min total rowing.  Individual workouts up to 40 min."
        Me.lblWMBeginner.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnWMLight
        '
        Me.btnWMLight.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnWMLight.BackColor = System.Drawing.Color.DarkOrange
        Me.btnWMLight.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnWMLight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWMLight.Location = New System.Drawing.Point(136, 200)
        Me.btnWMLight.Name = "btnWMLight"
        Me.btnWMLight.Size = New System.Drawing.Size(80, 32)
        Me.btnWMLight.TabIndex = 1
        Me.btnWMLight.Tag = "2"
        Me.btnWMLight.Text = "Light Burn"
        Me.btnWMLight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdbLbs
        '
        Me.rdbLbs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbLbs.Location = New System.Drawing.Point(64, 0)
        Me.rdbLbs.Name = "rdbLbs"
        Me.rdbLbs.Size = New System.Drawing.Size(64, 24)
        Me.rdbLbs.TabIndex = 6
        Me.rdbLbs.Text = "lbs"
        '
        'pnlSelections
        '
        Me.pnlSelections.Controls.Add(Me.rdbDecline)
        Me.pnlSelections.Controls.Add(Me.rdbAccept)
        Me.pnlSelections.Controls.Add(Me.rtbMedicalWarning)
        Me.pnlSelections.Controls.Add(Me.lblIaccept)
        Me.pnlSelections.Controls.Add(Me.lblMedicalWarning)
        Me.pnlSelections.Controls.Add(Me.rtbSelections)
        Me.pnlSelections.Controls.Add(Me.lblSelections)
        Me.pnlSelections.Controls.Add(Me.lblConfirmSelections)
        Me.pnlSelections.Location = New System.Drawing.Point(424, 224)
        Me.pnlSelections.Name = "pnlSelections"
        Me.pnlSelections.Size = New System.Drawing.Size(224, 48)
        Me.pnlSelections.TabIndex = 22
        '
        'rdbDecline
        '
        Me.rdbDecline.Checked = True
        Me.rdbDecline.Location = New System.Drawing.Point(165, 336)
    End Sub

End Class
