Partial Class frmTrainingPlanWizard

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Me.lblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblYear.Location = New System.Drawing.Point(400, 212)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(104, 16)
        Me.lblYear.TabIndex = 1
        Me.lblYear.Text = "Last 12 Months"
        Me.lblYear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'nudHoursPerMonthYear
        '
        Me.nudHoursPerMonthYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudHoursPerMonthYear.Location = New System.Drawing.Point(424, 280)
        Me.nudHoursPerMonthYear.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudHoursPerMonthYear.Name = "nudHoursPerMonthYear"
        Me.nudHoursPerMonthYear.Size = New System.Drawing.Size(56, 20)
        Me.nudHoursPerMonthYear.TabIndex = 6
        '
        'nudHoursPerWeekYear
        '
        Me.nudHoursPerWeekYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.nudHoursPerWeekYear.Location = New System.Drawing.Point(424, 256)
        Me.nudHoursPerWeekYear.Name = "nudHoursPerWeekYear"
        Me.nudHoursPerWeekYear.Size = New System.Drawing.Size(56, 20)
        Me.nudHoursPerWeekYear.TabIndex = 4
        '
        'lblHoursPerWeek
        '
        Me.lblHoursPerWeek.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblHoursPerWeek.Location = New System.Drawing.Point(128, 256)
        Me.lblHoursPerWeek.Name = "lblHoursPerWeek"
        Me.lblHoursPerWeek.Size = New System.Drawing.Size(168, 16)
        Me.lblHoursPerWeek.TabIndex = 1
        Me.lblHoursPerWeek.Text = "Most training per week:"
        Me.lblHoursPerWeek.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudLongestWorkoutEver
        '
        Me.nudLongestWorkoutEver.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.nudLongestWorkoutEver.Location = New System.Drawing.Point(304, 232)
        Me.nudLongestWorkoutEver.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudLongestWorkoutEver.Name = "nudLongestWorkoutEver"
        Me.nudLongestWorkoutEver.Size = New System.Drawing.Size(56, 20)
        Me.nudLongestWorkoutEver.TabIndex = 1
        '
        'btnElite
        '
        Me.btnElite.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnElite.BackColor = System.Drawing.Color.Red
        Me.btnElite.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnElite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.btnElite.Location = New System.Drawing.Point(136, 120)
        Me.btnElite.Name = "btnElite"
        Me.btnElite.Size = New System.Drawing.Size(80, 32)
        Me.btnElite.TabIndex = 1
        Me.btnElite.Tag = "5"
        Me.btnElite.Text = "Elite"
        Me.btnElite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnToneUp
        '
        Me.btnToneUp.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnToneUp.BackColor = System.Drawing.Color.DarkOrange
        Me.btnToneUp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnToneUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.btnToneUp.Location = New System.Drawing.Point(136, 160)
        Me.btnToneUp.Name = "btnToneUp"
        Me.btnToneUp.Size = New System.Drawing.Size(80, 32)
        Me.btnToneUp.TabIndex = 1
        Me.btnToneUp.Text = "Tone Up"
        Me.btnToneUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBestResult
        '
        Me.lblBestResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblBestResult.Location = New System.Drawing.Point(120, 224)
        Me.lblBestResult.Name = "lblBestResult"
        Me.lblBestResult.Size = New System.Drawing.Size(168, 16)
        Me.lblBestResult.TabIndex = 1
        Me.lblBestResult.Text = "Highest race result:"
        Me.lblBestResult.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picWMMedium
        '
        Me.picWMMedium.ImageIndex = 0
        Me.picWMMedium.ImageList = Me.imgLevelIndicator
        Me.picWMMedium.Location = New System.Drawing.Point(480, 160)
        Me.picWMMedium.Name = "picWMMedium"
        Me.picWMMedium.Size = New System.Drawing.Size(32, 32)
        Me.picWMMedium.TabIndex = 4
        '
        'rdbMale
        '
        Me.rdbMale.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbMale.Location = New System.Drawing.Point(8, 0)
        Me.rdbMale.Name = "rdbMale"
        Me.rdbMale.Size = New System.Drawing.Size(48, 24)
        Me.rdbMale.TabIndex = 2
        Me.rdbMale.Text = "Male"
        '
        'btnWMMedium
        '
        Me.btnWMMedium.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnWMMedium.BackColor = System.Drawing.Color.OrangeRed
        Me.btnWMMedium.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnWMMedium.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.btnWMMedium.Location = New System.Drawing.Point(136, 160)
        Me.btnWMMedium.Name = "btnWMMedium"
        Me.btnWMMedium.Size = New System.Drawing.Size(80, 32)
        Me.btnWMMedium.TabIndex = 1
        Me.btnWMMedium.Tag = "3"
        Me.btnWMMedium.Text = "Medium Burn"
        Me.btnWMMedium.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSemiCompetitive
        '
        Me.btnSemiCompetitive.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnSemiCompetitive.BackColor = System.Drawing.Color.Gold
        Me.btnSemiCompetitive.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSemiCompetitive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.btnSemiCompetitive.Location = New System.Drawing.Point(136, 200)
        Me.btnSemiCompetitive.Name = "btnSemiCompetitive"
        Me.btnSemiCompetitive.Size = New System.Drawing.Size(80, 32)
        Me.btnSemiCompetitive.TabIndex = 1
        Me.btnSemiCompetitive.Tag = "3"
        Me.btnSemiCompetitive.Text = "Semi Competitive"
        Me.btnSemiCompetitive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'comStartDate
        '
        Me.comStartDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comStartDate.DropDownWidth = 152
        Me.comStartDate.Location = New System.Drawing.Point(224, 168)
        Me.comStartDate.Name = "comStartDate"
        Me.comStartDate.Size = New System.Drawing.Size(152, 21)
        Me.comStartDate.TabIndex = 16
        '
        'lblMarathonActual
        '
        Me.lblMarathonActual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMarathonActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblMarathonActual.Location = New System.Drawing.Point(232, 120)
        Me.lblMarathonActual.Name = "lblMarathonActual"
        Me.lblMarathonActual.Size = New System.Drawing.Size(96, 32)
        Me.lblMarathonActual.TabIndex = 2
        Me.lblMarathonActual.Text = "Marathon"
        Me.lblMarathonActual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picSemiCompetitive
        '
        Me.picSemiCompetitive.ImageIndex = 0
        Me.picSemiCompetitive.ImageList = Me.imgLevelIndicator
        Me.picSemiCompetitive.Location = New System.Drawing.Point(480, 200)
        Me.picSemiCompetitive.Name = "picSemiCompetitive"
        Me.picSemiCompetitive.Size = New System.Drawing.Size(32, 32)
        Me.picSemiCompetitive.TabIndex = 4
        '
        'btnShort
        '
        Me.btnShort.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnShort.BackColor = System.Drawing.Color.Green
        Me.btnShort.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnShort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.btnShort.Location = New System.Drawing.Point(136, 320)
        Me.btnShort.Name = "btnShort"
        Me.btnShort.Size = New System.Drawing.Size(80, 32)
        Me.btnShort.TabIndex = 1
        Me.btnShort.Text = "Short"
        Me.btnShort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnLiteCompetitive
        '
        Me.btnLiteCompetitive.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnLiteCompetitive.BackColor = System.Drawing.Color.GreenYellow
        Me.btnLiteCompetitive.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnLiteCompetitive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.btnLiteCompetitive.Location = New System.Drawing.Point(136, 240)
        Me.btnLiteCompetitive.Name = "btnLiteCompetitive"
        Me.btnLiteCompetitive.Size = New System.Drawing.Size(80, 32)
        Me.btnLiteCompetitive.TabIndex = 1
        Me.btnLiteCompetitive.Tag = "2"
        Me.btnLiteCompetitive.Text = "Lite Competitive"
        Me.btnLiteCompetitive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStep
        '
        Me.lblStep.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblStep.Location = New System.Drawing.Point(528, 32)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(104, 32)
        Me.lblStep.TabIndex = 1
        Me.lblStep.Text = "Step 1"
        '
        'lblVeryLongActual
        '
        Me.lblVeryLongActual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVeryLongActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblVeryLongActual.Location = New System.Drawing.Point(232, 160)
        Me.lblVeryLongActual.Name = "lblVeryLongActual"
        Me.lblVeryLongActual.Size = New System.Drawing.Size(96, 32)
        Me.lblVeryLongActual.TabIndex = 2
        Me.lblVeryLongActual.Text = "10,000m, 60min, ½ Marathon"
        Me.lblVeryLongActual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox13
        '
        Me.TextBox13.Enabled = False
        Me.TextBox13.Location = New System.Drawing.Point(744, 208)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(48, 20)
        Me.TextBox13.TabIndex = 1
        Me.TextBox13.Text = ""
        '
        'TextBox12
        '
        Me.TextBox12.Enabled = False
        Me.TextBox12.Location = New System.Drawing.Point(744, 184)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(48, 20)
        Me.TextBox12.TabIndex = 1
        Me.TextBox12.Text = ""
        '
        'TextBox11
        '
        Me.TextBox11.Enabled = False
        Me.TextBox11.Location = New System.Drawing.Point(744, 160)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(48, 20)
        Me.TextBox11.TabIndex = 1
        Me.TextBox11.Text = ""
        '
        'TextBox10
        '
        Me.TextBox10.Enabled = False
        Me.TextBox10.Location = New System.Drawing.Point(744, 232)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(48, 20)
        Me.TextBox10.TabIndex = 1
        Me.TextBox10.Text = ""
        '
        'pnlHeightUnits
        '
        Me.pnlHeightUnits.Controls.Add(Me.rdbCm)
        Me.pnlHeightUnits.Controls.Add(Me.rdbIn)
        Me.pnlHeightUnits.Location = New System.Drawing.Point(304, 248)
        Me.pnlHeightUnits.Name = "pnlHeightUnits"
        Me.pnlHeightUnits.Size = New System.Drawing.Size(128, 24)
        Me.pnlHeightUnits.TabIndex = 5
        '
        'rdbCm
        '
        Me.rdbCm.Checked = True
        Me.rdbCm.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbCm.Location = New System.Drawing.Point(8, 0)
        Me.rdbCm.Name = "rdbCm"
        Me.rdbCm.Size = New System.Drawing.Size(48, 24)
        Me.rdbCm.TabIndex = 8
        Me.rdbCm.TabStop = True
        Me.rdbCm.Text = "cm"
        '
        'rdbIn
        '
        Me.rdbIn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbIn.Location = New System.Drawing.Point(64, 0)
        Me.rdbIn.Name = "rdbIn"
        Me.rdbIn.Size = New System.Drawing.Size(64, 24)
        Me.rdbIn.TabIndex = 9
        Me.rdbIn.Text = "in"
        '
        'lblYearsRecing
        '
        Me.lblYearsRecing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblYearsRecing.Location = New System.Drawing.Point(120, 160)
        Me.lblYearsRecing.Name = "lblYearsRecing"
        Me.lblYearsRecing.Size = New System.Drawing.Size(168, 16)
        Me.lblYearsRecing.TabIndex = 1
        Me.lblYearsRecing.Text = "Number of years active racing:"
        Me.lblYearsRecing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox15
        '
        Me.TextBox15.Enabled = False
        Me.TextBox15.Location = New System.Drawing.Point(744, 344)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(104, 20)
        Me.TextBox15.TabIndex = 1
        Me.TextBox15.Text = ""
        '
        'picFCasual
        '
        Me.picFCasual.ImageIndex = 0
        Me.picFCasual.ImageList = Me.imgLevelIndicator
        Me.picFCasual.Location = New System.Drawing.Point(480, 240)
        Me.picFCasual.Name = "picFCasual"
        Me.picFCasual.Size = New System.Drawing.Size(32, 32)
        Me.picFCasual.TabIndex = 4
        '
        'lblUserProfile
        '
        Me.lblUserProfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblUserProfile.Location = New System.Drawing.Point(40, 72)
        Me.lblUserProfile.Name = "lblUserProfile"
        Me.lblUserProfile.Size = New System.Drawing.Size(560, 40)
        Me.lblUserProfile.TabIndex = 1
        Me.lblUserProfile.Text = "Please confirm that the details below are correct and update them if necessary. " & _
            " Any changes you make here will be applied to your User Profile when the Wizard " & _
            "finishes."
        '
        'pnlFitnessType
        '
        Me.pnlFitnessType.Controls.Add(Me.btnCardio)
        Me.pnlFitnessType.Controls.Add(Me.lblCardio)
        Me.pnlFitnessType.Controls.Add(Me.btnToneUp)
        Me.pnlFitnessType.Controls.Add(Me.lblToneUp)
        Me.pnlFitnessType.Controls.Add(Me.lblFitnessTypeHeading)
        Me.pnlFitnessType.Location = New System.Drawing.Point(8, 224)
        Me.pnlFitnessType.Name = "pnlFitnessType"
        Me.pnlFitnessType.Size = New System.Drawing.Size(200, 48)
        Me.pnlFitnessType.TabIndex = 21
        '
        'btnCardio
        '
        Me.btnCardio.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnCardio.BackColor = System.Drawing.Color.Red
        Me.btnCardio.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCardio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.btnCardio.Location = New System.Drawing.Point(136, 120)
        Me.btnCardio.Name = "btnCardio"
        Me.btnCardio.Size = New System.Drawing.Size(80, 32)
        Me.btnCardio.TabIndex = 1
        Me.btnCardio.Text = "Cardio"
        Me.btnCardio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCardio
        '
        Me.lblCardio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCardio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblCardio.Location = New System.Drawing.Point(232, 120)
        Me.lblCardio.Name = "lblCardio"
        Me.lblCardio.Size = New System.Drawing.Size(240, 32)
        Me.lblCardio.TabIndex = 2
        Me.lblCardio.Text = "Advanced fitness or maintenance"
        Me.lblCardio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnWMBurn
        '
        Me.btnWMBurn.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnWMBurn.BackColor = System.Drawing.Color.Red
        Me.btnWMBurn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnWMBurn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.btnWMBurn.Location = New System.Drawing.Point(136, 120)
        Me.btnWMBurn.Name = "btnWMBurn"
        Me.btnWMBurn.Size = New System.Drawing.Size(80, 32)
        Me.btnWMBurn.TabIndex = 1
        Me.btnWMBurn.Tag = "4"
        Me.btnWMBurn.Text = "Burn Baby Burn"
        Me.btnWMBurn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(40, 72)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(544, 40)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "The Wizard has cleared you for training at the levels indicated with a green chec" & _
            "k mark below.  Choose one of the levels to suit your training intentions."
        '
        'lblWMBurn
        '
        Me.lblWMBurn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWMBurn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblWMBurn.Location = New System.Drawing.Point(232, 120)
        Me.lblWMBurn.Name = "lblWMBurn"
        Me.lblWMBurn.Size = New System.Drawing.Size(240, 32)
        Me.lblWMBurn.TabIndex = 2
        Me.lblWMBurn.Text = "Peak week up to 3 hrs 30 min total rowing.  Individual workouts up to 90 min."
        Me.lblWMBurn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlRacingHistory
        '
        Me.pnlRacingHistory.Controls.Add(Me.Label19)
        Me.pnlRacingHistory.Controls.Add(Me.Label18)
        Me.pnlRacingHistory.Controls.Add(Me.comEventDistance)
        Me.pnlRacingHistory.Controls.Add(Me.lblEventDistance)
        Me.pnlRacingHistory.Controls.Add(Me.lblRacing)
        Me.pnlRacingHistory.Controls.Add(Me.lblRacingHistoryHeader)
        Me.pnlRacingHistory.Controls.Add(Me.comBestResult)
        Me.pnlRacingHistory.Controls.Add(Me.lblYearsRecing)
        Me.pnlRacingHistory.Controls.Add(Me.lblRacingCompetitions)
        Me.pnlRacingHistory.Controls.Add(Me.lblBestResult)
        Me.pnlRacingHistory.Controls.Add(Me.nudYearsRacing)
        Me.pnlRacingHistory.Controls.Add(Me.nudCompetitions)
        Me.pnlRacingHistory.Location = New System.Drawing.Point(424, 56)
        Me.pnlRacingHistory.Name = "pnlRacingHistory"
        Me.pnlRacingHistory.Size = New System.Drawing.Size(224, 48)
        Me.pnlRacingHistory.TabIndex = 16
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(40, 64)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(568, 40)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "Please record here only your racing history in indoor and on-water rowing."
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(48, 312)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(572, 24)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "Please take care - your training plan depends on the accuracy of the information " & _
            "you provide."
        '
        'comEventDistance
        '
        Me.comEventDistance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comEventDistance.DropDownWidth = 220
        Me.comEventDistance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.comEventDistance.Items.AddRange(New Object() {"Short (500m, 1000m)", "Medium (2000m)", "Medium Long (5000m, 6000m)", "Long (30min)", "Very Long (10,000m, 60min, half marathon)", "Marathon"})
        Me.comEventDistance.Location = New System.Drawing.Point(320, 256)
        Me.comEventDistance.Name = "comEventDistance"
        Me.comEventDistance.Size = New System.Drawing.Size(220, 21)
        Me.comEventDistance.TabIndex = 12
        '
        'lblEventDistance
        '
        Me.lblEventDistance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblEventDistance.Location = New System.Drawing.Point(120, 256)
        Me.lblEventDistance.Name = "lblEventDistance"
        Me.lblEventDistance.Size = New System.Drawing.Size(168, 16)
        Me.lblEventDistance.TabIndex = 11
        Me.lblEventDistance.Text = "Event distance of that result:"
        Me.lblEventDistance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRacing
        '
        Me.lblRacing.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblRacing.Location = New System.Drawing.Point(104, 120)
        Me.lblRacing.Name = "lblRacing"
        Me.lblRacing.Size = New System.Drawing.Size(224, 24)
        Me.lblRacing.TabIndex = 10
        Me.lblRacing.Text = "Indoor and On-water Racing"
        '
        'comBestResult
        '
        Me.comBestResult.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comBestResult.DropDownWidth = 120
        Me.comBestResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.comBestResult.Items.AddRange(New Object() {"Top 3", "Placed 4 - 10", "Placed 11 - 20", "Top 1/3", "Top 1/2", "Top 3/4", "Unsure"})
        Me.comBestResult.Location = New System.Drawing.Point(320, 224)
        Me.comBestResult.Name = "comBestResult"
        Me.comBestResult.Size = New System.Drawing.Size(120, 21)
        Me.comBestResult.TabIndex = 9
        '
        'lblRacingCompetitions
        '
        Me.lblRacingCompetitions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblRacingCompetitions.Location = New System.Drawing.Point(120, 192)
        Me.lblRacingCompetitions.Name = "lblRacingCompetitions"
        Me.lblRacingCompetitions.Size = New System.Drawing.Size(168, 16)
        Me.lblRacingCompetitions.TabIndex = 1
        Me.lblRacingCompetitions.Text = "Number of racing competitions:"
        Me.lblRacingCompetitions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudYearsRacing
        '
        Me.nudYearsRacing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.nudYearsRacing.Location = New System.Drawing.Point(320, 160)
        Me.nudYearsRacing.Name = "nudYearsRacing"
        Me.nudYearsRacing.Size = New System.Drawing.Size(56, 20)
        Me.nudYearsRacing.TabIndex = 7
        '
        'nudCompetitions
        '
        Me.nudCompetitions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.nudCompetitions.Location = New System.Drawing.Point(320, 192)
        Me.nudCompetitions.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudCompetitions.Name = "nudCompetitions"
        Me.nudCompetitions.Size = New System.Drawing.Size(56, 20)
        Me.nudCompetitions.TabIndex = 8
        '
        'lblEndDate
        '
        Me.lblEndDate.Location = New System.Drawing.Point(104, 200)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.Size = New System.Drawing.Size(112, 21)
        Me.lblEndDate.TabIndex = 1
        Me.lblEndDate.Text = "End Date:"
        Me.lblEndDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudWeight
        '
        Me.nudWeight.Location = New System.Drawing.Point(232, 216)
        Me.nudWeight.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudWeight.Name = "nudWeight"
        Me.nudWeight.Size = New System.Drawing.Size(56, 20)
        Me.nudWeight.TabIndex = 4
        '
        'btnMarathon
        '
        Me.btnMarathon.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnMarathon.BackColor = System.Drawing.Color.Red
        Me.btnMarathon.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnMarathon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.btnMarathon.Location = New System.Drawing.Point(136, 120)
        Me.btnMarathon.Name = "btnMarathon"
        Me.btnMarathon.Size = New System.Drawing.Size(80, 32)
        Me.btnMarathon.TabIndex = 1
        Me.btnMarathon.Text = "Marathon"
        Me.btnMarathon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSelections
        '
        Me.lblSelections.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblSelections.Location = New System.Drawing.Point(24, 24)
        Me.lblSelections.Name = "lblSelections"
        Me.lblSelections.Size = New System.Drawing.Size(376, 32)
        Me.lblSelections.TabIndex = 1
        Me.lblSelections.Text = "Confirm your selections"
        Me.lblSelections.Visible = False
        '
        'pnlFitness
        '
        Me.pnlFitness.Controls.Add(Me.picFBeginner)
        Me.pnlFitness.Controls.Add(Me.picFFit)
        Me.pnlFitness.Controls.Add(Me.picFmFit)
        Me.pnlFitness.Controls.Add(Me.picFCasual)
        Me.pnlFitness.Controls.Add(Me.picFitnessNote)
        Me.pnlFitness.Controls.Add(Me.lblFitnessEstimate)
        Me.pnlFitness.Controls.Add(Me.btnFBeginner)
        Me.pnlFitness.Controls.Add(Me.lblFBeginner)
        Me.pnlFitness.Controls.Add(Me.lblFCasual)
        Me.pnlFitness.Controls.Add(Me.btnFCasual)
        Me.pnlFitness.Controls.Add(Me.lblFitness)
        Me.pnlFitness.Controls.Add(Me.lblFitnessHeader)
        Me.pnlFitness.Controls.Add(Me.lblFmFit)
        Me.pnlFitness.Controls.Add(Me.lblFFit)
        Me.pnlFitness.Controls.Add(Me.lblFvFit)
        Me.pnlFitness.Controls.Add(Me.btnFFit)
        Me.pnlFitness.Controls.Add(Me.btnFmFit)
        Me.pnlFitness.Controls.Add(Me.btnFvFit)
        Me.pnlFitness.Controls.Add(Me.picFvFit)
        Me.pnlFitness.Location = New System.Drawing.Point(424, 0)
        Me.pnlFitness.Name = "pnlFitness"
        Me.pnlFitness.Size = New System.Drawing.Size(224, 48)
        Me.pnlFitness.TabIndex = 0
        Me.pnlFitness.Visible = False
        '
        'picFBeginner
        '
        Me.picFBeginner.ImageIndex = 0
        Me.picFBeginner.ImageList = Me.imgLevelIndicator
        Me.picFBeginner.Location = New System.Drawing.Point(480, 280)
        Me.picFBeginner.Name = "picFBeginner"
        Me.picFBeginner.Size = New System.Drawing.Size(32, 32)
        Me.picFBeginner.TabIndex = 4
        '
        'picFFit
        '
        Me.picFFit.ImageIndex = 0
        Me.picFFit.ImageList = Me.imgLevelIndicator
        Me.picFFit.Location = New System.Drawing.Point(480, 160)
        Me.picFFit.Name = "picFFit"
        Me.picFFit.Size = New System.Drawing.Size(32, 32)
        Me.picFFit.TabIndex = 4
        '
        'picFmFit
        '
        Me.picFmFit.ImageIndex = 0
        Me.picFmFit.ImageList = Me.imgLevelIndicator
        Me.picFmFit.Location = New System.Drawing.Point(480, 200)
        Me.picFmFit.Name = "picFmFit"
        Me.picFmFit.Size = New System.Drawing.Size(32, 32)
        Me.picFmFit.TabIndex = 4
        '
        'lblFitnessEstimate
        '
        Me.lblFitnessEstimate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblFitnessEstimate.Location = New System.Drawing.Point(168, 328)
        Me.lblFitnessEstimate.Name = "lblFitnessEstimate"
        Me.lblFitnessEstimate.Size = New System.Drawing.Size(344, 32)
        Me.lblFitnessEstimate.TabIndex = 1
        '
        'btnFBeginner
        '
        Me.btnFBeginner.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnFBeginner.BackColor = System.Drawing.Color.Green
        Me.btnFBeginner.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFBeginner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.btnFBeginner.Location = New System.Drawing.Point(136, 280)
        Me.btnFBeginner.Name = "btnFBeginner"
        Me.btnFBeginner.Size = New System.Drawing.Size(80, 32)
        Me.btnFBeginner.TabIndex = 1
        Me.btnFBeginner.Tag = "1"
        Me.btnFBeginner.Text = "Beginner"
        Me.btnFBeginner.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFBeginner
        '
        Me.lblFBeginner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFBeginner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblFBeginner.Location = New System.Drawing.Point(232, 280)
        Me.lblFBeginner.Name = "lblFBeginner"
        Me.lblFBeginner.Size = New System.Drawing.Size(240, 32)
        Me.lblFBeginner.TabIndex = 2
        Me.lblFBeginner.Text = "Peak week up to 2 hrs 0 min total rowing.  Individual workouts up to 40 min."
        Me.lblFBeginner.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFCasual
        '
        Me.lblFCasual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFCasual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblFCasual.Location = New System.Drawing.Point(232, 240)
        Me.lblFCasual.Name = "lblFCasual"
        Me.lblFCasual.Size = New System.Drawing.Size(240, 32)
        Me.lblFCasual.TabIndex = 2
        Me.lblFCasual.Text = "Peak week up to 2 hrs 10 min total rowing.  Individual workouts up to 50 min."
        Me.lblFCasual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnFCasual
        '
        Me.btnFCasual.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnFCasual.BackColor = System.Drawing.Color.GreenYellow
        Me.btnFCasual.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFCasual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.btnFCasual.Location = New System.Drawing.Point(136, 240)
        Me.btnFCasual.Name = "btnFCasual"
        Me.btnFCasual.Size = New System.Drawing.Size(80, 32)
        Me.btnFCasual.TabIndex = 1
        Me.btnFCasual.Tag = "2"
        Me.btnFCasual.Text = "Casual"
        Me.btnFCasual.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFitness
        '
        Me.lblFitness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblFitness.Location = New System.Drawing.Point(40, 72)
        Me.lblFitness.Name = "lblFitness"
        Me.lblFitness.Size = New System.Drawing.Size(544, 40)
        Me.lblFitness.TabIndex = 1
        Me.lblFitness.Text = "The Wizard has cleared you for training at the levels indicated with a green chec" & _
            "k mark below.  Choose one of the levels to suit your training intentions."
        '
        'lblFitnessHeader
        '
        Me.lblFitnessHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblFitnessHeader.Location = New System.Drawing.Point(24, 24)
        Me.lblFitnessHeader.Name = "lblFitnessHeader"
        Me.lblFitnessHeader.Size = New System.Drawing.Size(376, 32)
        Me.lblFitnessHeader.TabIndex = 1
        Me.lblFitnessHeader.Text = "What level do you wish to row at?"
        '
        'lblFmFit
        '
        Me.lblFmFit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFmFit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblFmFit.Location = New System.Drawing.Point(232, 200)
        Me.lblFmFit.Name = "lblFmFit"
        Me.lblFmFit.Size = New System.Drawing.Size(240, 32)
        Me.lblFmFit.TabIndex = 2
        Me.lblFmFit.Text = "Peak week up to 2 hrs 15 min total rowing. Individual workouts up to 60 min. "
        Me.lblFmFit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFFit
        '
        Me.lblFFit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFFit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblFFit.Location = New System.Drawing.Point(232, 160)
        Me.lblFFit.Name = "lblFFit"
        Me.lblFFit.Size = New System.Drawing.Size(240, 32)
        Me.lblFFit.TabIndex = 2
        Me.lblFFit.Text = "Peak week up to 2hrs 50 min total rowing.  Individual workouts up to 75 min."
        Me.lblFFit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFvFit
        '
        Me.lblFvFit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFvFit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblFvFit.Location = New System.Drawing.Point(232, 120)
        Me.lblFvFit.Name = "lblFvFit"
        Me.lblFvFit.Size = New System.Drawing.Size(240, 32)
        Me.lblFvFit.TabIndex = 2
        Me.lblFvFit.Text = "Peak week up to 3 hrs 30 min total rowing.  Individual workouts up to 90 min."
        Me.lblFvFit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnFmFit
        '
        Me.btnFmFit.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnFmFit.BackColor = System.Drawing.Color.DarkOrange
        Me.btnFmFit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFmFit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.btnFmFit.Location = New System.Drawing.Point(136, 200)
        Me.btnFmFit.Name = "btnFmFit"
        Me.btnFmFit.Size = New System.Drawing.Size(80, 32)
        Me.btnFmFit.TabIndex = 1
        Me.btnFmFit.Tag = "3"
        Me.btnFmFit.Text = "Moderately Fit"
        Me.btnFmFit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFvFit
        '
        Me.btnFvFit.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnFvFit.BackColor = System.Drawing.Color.Red
        Me.btnFvFit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFvFit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.btnFvFit.Location = New System.Drawing.Point(136, 120)
        Me.btnFvFit.Name = "btnFvFit"
        Me.btnFvFit.Size = New System.Drawing.Size(80, 32)
        Me.btnFvFit.TabIndex = 1
        Me.btnFvFit.Tag = "5"
        Me.btnFvFit.Text = "Very Fit"
        Me.btnFvFit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picFvFit
        '
        Me.picFvFit.ImageIndex = 0
        Me.picFvFit.ImageList = Me.imgLevelIndicator
        Me.picFvFit.Location = New System.Drawing.Point(480, 120)
        Me.picFvFit.Name = "picFvFit"
        Me.picFvFit.Size = New System.Drawing.Size(32, 32)
        Me.picFvFit.TabIndex = 4
        '
        'picBeginner
        '
        Me.picBeginner.ImageIndex = 0
        Me.picBeginner.ImageList = Me.imgLevelIndicator
        Me.picBeginner.Location = New System.Drawing.Point(480, 280)
        Me.picBeginner.Name = "picBeginner"
        Me.picBeginner.Size = New System.Drawing.Size(32, 32)
        Me.picBeginner.TabIndex = 4
        '
        'picWMBeginner
        '
        Me.picWMBeginner.ImageIndex = 0
        Me.picWMBeginner.ImageList = Me.imgLevelIndicator
        Me.picWMBeginner.Location = New System.Drawing.Point(480, 240)
        Me.picWMBeginner.Name = "picWMBeginner"
        Me.picWMBeginner.Size = New System.Drawing.Size(32, 32)
        Me.picWMBeginner.TabIndex = 4
        '
        'lblUserProfileHeader
        '
        Me.lblUserProfileHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.point, CType(0, Byte))
        Me.lblUserProfileHeader.Location = New System.Drawing.Point(24, 24)
        Me.lblUserProfileHeader.Name = "lblUserProfileHeader"
        Me.lblUserProfileHeader.Size = New System.Drawing.Size(360, 32)
        Me.lblUserProfileHeader.TabIndex = 1
        Me.lblUserProfileHeader.Text = "Confirm your User Profile settings"
        '
        'lblMediumActual
        '
        Me.lblMediumActual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle

    End Sub

End Class
