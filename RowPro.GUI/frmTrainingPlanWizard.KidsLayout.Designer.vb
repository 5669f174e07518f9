Partial Class frmTrainingPlanWizard

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTrainingPlanWizard))

        '
        'rdbDecline
        '
        Me.rdbDecline.Name = "rdbDecline"
        Me.rdbDecline.Size = New System.Drawing.Size(304, 24)
        Me.rdbDecline.TabIndex = 7
        Me.rdbDecline.TabStop = True
        Me.rdbDecline.Text = "I do not accept the conditions above."
        '
        'rdbAccept
        '
        Me.rdbAccept.Location = New System.Drawing.Point(165, 312)
        Me.rdbAccept.Name = "rdbAccept"
        Me.rdbAccept.Size = New System.Drawing.Size(296, 24)
        Me.rdbAccept.TabIndex = 6
        Me.rdbAccept.Text = "I have read and accept the conditions above."
        '
        'rtbMedicalWarning
        '
        Me.rtbMedicalWarning.BackColor = System.Drawing.SystemColors.Info
        Me.rtbMedicalWarning.DetectUrls = False
        Me.rtbMedicalWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbMedicalWarning.HideSelection = False
        Me.rtbMedicalWarning.Location = New System.Drawing.Point(24, 64)
        Me.rtbMedicalWarning.Name = "rtbMedicalWarning"
        Me.rtbMedicalWarning.ReadOnly = True
        Me.rtbMedicalWarning.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbMedicalWarning.Size = New System.Drawing.Size(584, 240)
        Me.rtbMedicalWarning.TabIndex = 5
        Me.rtbMedicalWarning.TabStop = False
        Me.rtbMedicalWarning.Text = ""
        '
        'lblIaccept
        '
        Me.lblIaccept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIaccept.Location = New System.Drawing.Point(40, 72)
        Me.lblIaccept.Name = "lblIaccept"
        Me.lblIaccept.Size = New System.Drawing.Size(432, 40)
        Me.lblIaccept.TabIndex = 4
        '
        'lblMedicalWarning
        '
        Me.lblMedicalWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedicalWarning.Location = New System.Drawing.Point(24, 24)
        Me.lblMedicalWarning.Name = "lblMedicalWarning"
        Me.lblMedicalWarning.Size = New System.Drawing.Size(272, 32)
        Me.lblMedicalWarning.TabIndex = 3
        Me.lblMedicalWarning.Text = "Important Medical Warning!"
        '
        'rtbSelections
        '
        Me.rtbSelections.BackColor = System.Drawing.SystemColors.Info
        Me.rtbSelections.DetectUrls = False
        Me.rtbSelections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbSelections.HideSelection = False
        Me.rtbSelections.Location = New System.Drawing.Point(128, 96)
        Me.rtbSelections.Name = "rtbSelections"
        Me.rtbSelections.ReadOnly = True
        Me.rtbSelections.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbSelections.Size = New System.Drawing.Size(360, 256)
        Me.rtbSelections.TabIndex = 2
        Me.rtbSelections.TabStop = False
        Me.rtbSelections.Text = ""
        Me.rtbSelections.Visible = False
        '
        'pnlCreatePlan
        '
        Me.pnlCreatePlan.Controls.Add(Me.txtEndDate)
        Me.pnlCreatePlan.Controls.Add(Me.lblEndDate)
        Me.pnlCreatePlan.Controls.Add(Me.Label3)
        Me.pnlCreatePlan.Controls.Add(Me.comStartDate)
        Me.pnlCreatePlan.Controls.Add(Me.lblStartDate)
        Me.pnlCreatePlan.Controls.Add(Me.lblCreatePlan)
        Me.pnlCreatePlan.Controls.Add(Me.lblCreatePlanHeading)
        Me.pnlCreatePlan.Controls.Add(Me.txtTrainingPlanName)
        Me.pnlCreatePlan.Controls.Add(Me.Label21)
        Me.pnlCreatePlan.Location = New System.Drawing.Point(424, 280)
        Me.pnlCreatePlan.Name = "pnlCreatePlan"
        Me.pnlCreatePlan.Size = New System.Drawing.Size(224, 48)
        Me.pnlCreatePlan.TabIndex = 20
        '
        'lblStartDate
        '
        Me.lblStartDate.Location = New System.Drawing.Point(104, 168)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(112, 21)
        Me.lblStartDate.TabIndex = 1
        Me.lblStartDate.Text = "Start Date:"
        Me.lblStartDate.TextAlign = CType(System.Drawing.ContentAlignment.MiddleLeft, System.Drawing.ContentAlignment)
        '
        'txtTrainingPlanName
        '
        Me.txtTrainingPlanName.Location = New System.Drawing.Point(224, 136)
        Me.txtTrainingPlanName.MaxLength = 50
        Me.txtTrainingPlanName.Name = "txtTrainingPlanName"
        Me.txtTrainingPlanName.Size = New System.Drawing.Size(256, 20)
        Me.txtTrainingPlanName.TabIndex = 15
        Me.txtTrainingPlanName.Text = ""
        '
        'pnlUserProfile
        '
        Me.pnlUserProfile.Controls.Add(Me.lblCare1)
        Me.pnlUserProfile.Controls.Add(Me.btnDatePicker)
        Me.pnlUserProfile.Controls.Add(Me.txtDateOfBirth)
        Me.pnlUserProfile.Controls.Add(Me.pnlGender)
        Me.pnlUserProfile.Controls.Add(Me.pnlWeightUnits)
        Me.pnlUserProfile.Controls.Add(Me.lblUserProfile)
        Me.pnlUserProfile.Controls.Add(Me.nudHeight)
        Me.pnlUserProfile.Controls.Add(Me.nudWeight)
        Me.pnlUserProfile.Controls.Add(Me.pnlHeightUnits)
        Me.pnlUserProfile.Controls.Add(Me.lblUserProfileHeader)
        Me.pnlUserProfile.Controls.Add(Me.lblHeight)
        Me.pnlUserProfile.Controls.Add(Me.lblWeight)
        Me.pnlUserProfile.Controls.Add(Me.lblGender)
        Me.pnlUserProfile.Controls.Add(Me.lblBirthday)
        Me.pnlUserProfile.Location = New System.Drawing.Point(8, 56)
        Me.pnlUserProfile.Name = "pnlUserProfile"
        Me.pnlUserProfile.Size = New System.Drawing.Size(200, 48)
        Me.pnlUserProfile.TabIndex = 15
        '
        'lblCare1
        '
        Me.lblCare1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCare1.Location = New System.Drawing.Point(36, 312)
        Me.lblCare1.Name = "lblCare1"
        Me.lblCare1.Size = New System.Drawing.Size(572, 24)
        Me.lblCare1.TabIndex = 21
        Me.lblCare1.Text = "Please take care - your training plan depends on the accuracy of the information y" & _
        "ou provide."
        '
        'btnDatePicker
        '
        Me.btnDatePicker.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDatePicker.Location = New System.Drawing.Point(336, 152)
        Me.btnDatePicker.Name = "btnDatePicker"
        Me.btnDatePicker.Size = New System.Drawing.Size(24, 20)
        Me.btnDatePicker.TabIndex = 20
        Me.btnDatePicker.Text = "...  "
        Me.btnDatePicker.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtDateOfBirth
        '
        Me.txtDateOfBirth.Location = New System.Drawing.Point(232, 152)
        Me.txtDateOfBirth.Name = "txtDateOfBirth"
        Me.txtDateOfBirth.ReadOnly = True
        Me.txtDateOfBirth.Size = New System.Drawing.Size(96, 20)
        Me.txtDateOfBirth.TabIndex = 19
        Me.txtDateOfBirth.Text = ""
        '
        'pnlWeightUnits
        '
        Me.pnlWeightUnits.Controls.Add(Me.rdbKg)
        Me.pnlWeightUnits.Controls.Add(Me.rdbLbs)
        Me.pnlWeightUnits.Location = New System.Drawing.Point(304, 216)
        Me.pnlWeightUnits.Name = "pnlWeightUnits"
        Me.pnlWeightUnits.Size = New System.Drawing.Size(128, 24)
        Me.pnlWeightUnits.TabIndex = 5
        '
        'rdbKg
        '
        Me.rdbKg.Checked = True
        Me.rdbKg.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbKg.Location = New System.Drawing.Point(8, 0)
        Me.rdbKg.Name = "rdbKg"
        Me.rdbKg.Size = New System.Drawing.Size(48, 24)
        Me.rdbKg.TabIndex = 5
        Me.rdbKg.TabStop = True
        Me.rdbKg.Text = "kg"
        '
        'lblGender
        '
        Me.lblGender.Location = New System.Drawing.Point(152, 184)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.Size = New System.Drawing.Size(88, 20)
        Me.lblGender.TabIndex = 1
        Me.lblGender.Text = "Gender:"
        Me.lblGender.TextAlign = CType(System.Drawing.ContentAlignment.MiddleLeft, System.Drawing.ContentAlignment)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(664, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 16)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Rowing"
        Me.Label9.TextAlign = CType(System.Drawing.ContentAlignment.MiddleLeft, System.Drawing.ContentAlignment)
        '
        'pnlWelcome
        '
        Me.pnlWelcome.Controls.Add(Me.chkHideWelcome)
        Me.pnlWelcome.Controls.Add(Me.PictureBox1)
        Me.pnlWelcome.Controls.Add(Me.lblWelcomeText)
        Me.pnlWelcome.Controls.Add(Me.Label31)
        Me.pnlWelcome.Location = New System.Drawing.Point(8, 0)
        Me.pnlWelcome.Name = "pnlWelcome"
        Me.pnlWelcome.Size = New System.Drawing.Size(200, 48)
        Me.pnlWelcome.TabIndex = 23
        '
        'chkHideWelcome
        '
        Me.chkHideWelcome.Location = New System.Drawing.Point(96, 304)
        Me.chkHideWelcome.Name = "chkHideWelcome"
        Me.chkHideWelcome.Size = New System.Drawing.Size(216, 24)
        Me.chkHideWelcome.TabIndex = 3
        Me.chkHideWelcome.Text = "Don't show this Welcome page again"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(504, 280)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(80, 50)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'lblWelcomeText
        '
        Me.lblWelcomeText.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWelcomeText.Location = New System.Drawing.Point(40, 72)
        Me.lblWelcomeText.Name = "lblWelcomeText"
        Me.lblWelcomeText.Size = New System.Drawing.Size(560, 216)
        Me.lblWelcomeText.TabIndex = 1
        Me.lblWelcomeText.Text = "The RowPro Training Plan Wizard is designed to take into account a whole bunch of " & _
        "factors."
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(24, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(360, 32)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Welcome to the Training Plan Wizard"
        '
        'pnlKidsIntentions
        '
        Me.pnlKidsIntentions.Controls.Add(Me.Label33)
        Me.pnlKidsIntentions.Controls.Add(Me.lblKidsNovicePurpose)
        Me.pnlKidsIntentions.Controls.Add(Me.btnKidsNovice)
        Me.pnlKidsIntentions.Controls.Add(Me.lblKidsTrainingPurpose)
        Me.pnlKidsIntentions.Controls.Add(Me.lblKidsFitnessStrengthPurpose)
        Me.pnlKidsIntentions.Controls.Add(Me.lblKidsFitnessPurpose)
        Me.pnlKidsIntentions.Controls.Add(Me.btnKidsFitnessStrength)
        Me.pnlKidsIntentions.Controls.Add(Me.Label34)
        Me.pnlKidsIntentions.Controls.Add(Me.btnKidsFitness)
        Me.pnlKidsIntentions.Controls.Add(Me.btnKidsTraining)
        Me.pnlKidsIntentions.Location = New System.Drawing.Point(216, 112)
        Me.pnlKidsIntentions.Name = "pnlKidsIntentions"
        Me.pnlKidsIntentions.Size = New System.Drawing.Size(200, 48)
        Me.pnlKidsIntentions.TabIndex = 24
        Me.pnlKidsIntentions.Tag = ""
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(24, 24)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(360, 32)
        Me.Label33.TabIndex = 1
        Me.Label33.Text = "What is your training purpose?"
        '
        'lblKidsNovicePurpose
        '
        Me.lblKidsNovicePurpose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKidsNovicePurpose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKidsNovicePurpose.Location = New System.Drawing.Point(232, 240)
        Me.lblKidsNovicePurpose.Name = "lblKidsNovicePurpose"
        Me.lblKidsNovicePurpose.Size = New System.Drawing.Size(240, 33)
        Me.lblKidsNovicePurpose.TabIndex = 11
        Me.lblKidsNovicePurpose.Text = "Beginner fitness training"
        Me.lblKidsNovicePurpose.TextAlign = CType(System.Drawing.ContentAlignment.MiddleLeft, System.Drawing.ContentAlignment)
        '
        'btnKidsNovice
        '
        Me.btnKidsNovice.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnKidsNovice.BackColor = System.Drawing.Color.GreenYellow
        Me.btnKidsNovice.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKidsNovice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKidsNovice.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKidsNovice.Location = New System.Drawing.Point(112, 240)
        Me.btnKidsNovice.Name = "btnKidsNovice"
        Me.btnKidsNovice.Size = New System.Drawing.Size(104, 32)
        Me.btnKidsNovice.TabIndex = 10
        Me.btnKidsNovice.Text = "Beginner"
        Me.btnKidsNovice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKidsTrainingPurpose
        '
        Me.lblKidsTrainingPurpose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKidsTrainingPurpose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKidsTrainingPurpose.Location = New System.Drawing.Point(232, 120)
        Me.lblKidsTrainingPurpose.Name = "lblKidsTrainingPurpose"
        Me.lblKidsTrainingPurpose.Size = New System.Drawing.Size(240, 33)
        Me.lblKidsTrainingPurpose.TabIndex = 8
        Me.lblKidsTrainingPurpose.Text = "Training for competitive performance in rowing regattas or the on-line ranking"
        Me.lblKidsTrainingPurpose.TextAlign = CType(System.Drawing.ContentAlignment.MiddleLeft, System.Drawing.ContentAlignment)
        '
        'lblKidsFitnessStrengthPurpose
        '
        Me.lblKidsFitnessStrengthPurpose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKidsFitnessStrengthPurpose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKidsFitnessStrengthPurpose.Location = New System.Drawing.Point(232, 160)
        Me.lblKidsFitnessStrengthPurpose.Name = "lblKidsFitnessStrengthPurpose"
        Me.lblKidsFitnessStrengthPurpose.Size = New System.Drawing.Size(240, 33)
        Me.lblKidsFitnessStrengthPurpose.TabIndex = 9
        Me.lblKidsFitnessStrengthPurpose.Text = "Non-competitive training to increase fitness and strength"
        Me.lblKidsFitnessStrengthPurpose.TextAlign = CType(System.Drawing.ContentAlignment.MiddleLeft, System.Drawing.ContentAlignment)
        '
        'lblKidsFitnessPurpose
        '
        Me.lblKidsFitnessPurpose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKidsFitnessPurpose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKidsFitnessPurpose.Location = New System.Drawing.Point(232, 200)
        Me.lblKidsFitnessPurpose.Name = "lblKidsFitnessPurpose"
        Me.lblKidsFitnessPurpose.Size = New System.Drawing.Size(240, 33)
        Me.lblKidsFitnessPurpose.TabIndex = 7
        Me.lblKidsFitnessPurpose.Text = "Non-competitive training for fitness, cross-training or off-season maintenance"
        Me.lblKidsFitnessPurpose.TextAlign = CType(System.Drawing.ContentAlignment.MiddleLeft, System.Drawing.ContentAlignment)
        '
        'btnKidsFitnessStrength
        '
        Me.btnKidsFitnessStrength.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnKidsFitnessStrength.BackColor = System.Drawing.Color.DarkOrange
        Me.btnKidsFitnessStrength.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKidsFitnessStrength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKidsFitnessStrength.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKidsFitnessStrength.Location = New System.Drawing.Point(112, 160)
        Me.btnKidsFitnessStrength.Name = "btnKidsFitnessStrength"
        Me.btnKidsFitnessStrength.Size = New System.Drawing.Size(104, 32)
        Me.btnKidsFitnessStrength.TabIndex = 2
        Me.btnKidsFitnessStrength.Text = "Fitness/Strength"
        Me.btnKidsFitnessStrength.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(40, 72)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(568, 48)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "Click the button that best describes your reason for training."
        '
        'btnKidsFitness
        '
        Me.btnKidsFitness.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnKidsFitness.BackColor = System.Drawing.Color.Gold
        Me.btnKidsFitness.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKidsFitness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKidsFitness.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKidsFitness.Location = New System.Drawing.Point(112, 200)
        Me.btnKidsFitness.Name = "btnKidsFitness"
        Me.btnKidsFitness.Size = New System.Drawing.Size(104, 32)
        Me.btnKidsFitness.TabIndex = 1
        Me.btnKidsFitness.Text = "Fitness"
        Me.btnKidsFitness.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnKidsTraining
        '
        Me.btnKidsTraining.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnKidsTraining.BackColor = System.Drawing.Color.Red
        Me.btnKidsTraining.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKidsTraining.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKidsTraining.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKidsTraining.Location = New System.Drawing.Point(112, 120)
        Me.btnKidsTraining.Name = "btnKidsTraining"
        Me.btnKidsTraining.Size = New System.Drawing.Size(104, 32)
        Me.btnKidsTraining.TabIndex = 3
        Me.btnKidsTraining.Text = "Competition"
        Me.btnKidsTraining.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlStop
        '
        Me.pnlStop.Controls.Add(Me.Label36)
        Me.pnlStop.Controls.Add(Me.Label37)
        Me.pnlStop.Location = New System.Drawing.Point(216, 0)
        Me.pnlStop.Name = "pnlStop"
        Me.pnlStop.Size = New System.Drawing.Size(200, 48)
        Me.pnlStop.TabIndex = 25
        Me.pnlStop.Tag = ""
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(24, 24)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(360, 32)
        Me.Label36.TabIndex = 1
        Me.Label36.Text = "STOP! You are too young"
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(40, 72)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(568, 48)
        Me.Label37.TabIndex = 1
        Me.Label37.Text = "You are too young to use the RowPro Training Plans.  These have been designed spe" & _
        "cifically for various age groups and your age falls below the minimum requirement" & _
        "s."
        '
        'pnlKidsLevel
        '
        Me.pnlKidsLevel.Controls.Add(Me.Label29)
        Me.pnlKidsLevel.Controls.Add(Me.lblKidsLevelNormal)
        Me.pnlKidsLevel.Controls.Add(Me.btnKidsLevelNormal)
        Me.pnlKidsLevel.Controls.Add(Me.lblKidsLevelLite)
        Me.pnlKidsLevel.Controls.Add(Me.btnKidsLevelLite)
        Me.pnlKidsLevel.Controls.Add(Me.Label39)
        Me.pnlKidsLevel.Location = New System.Drawing.Point(216, 56)
        Me.pnlKidsLevel.Name = "pnlKidsLevel"
        Me.pnlKidsLevel.Size = New System.Drawing.Size(200, 48)
        Me.pnlKidsLevel.TabIndex = 26
        Me.pnlKidsLevel.Tag = ""
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(24, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(448, 32)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "What level of training challenge do you want?"
        '
        'lblKidsLevelNormal
        '
        Me.lblKidsLevelNormal.BackColor = System.Drawing.SystemColors.Control
        Me.lblKidsLevelNormal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKidsLevelNormal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKidsLevelNormal.Location = New System.Drawing.Point(232, 120)
        Me.lblKidsLevelNormal.Name = "lblKidsLevelNormal"
        Me.lblKidsLevelNormal.Size = New System.Drawing.Size(240, 33)
        Me.lblKidsLevelNormal.TabIndex = 11
        Me.lblKidsLevelNormal.Text = "Choose this unless you specifically need lite training, even if you're just a beg" & _
        "inner."
        Me.lblKidsLevelNormal.TextAlign = CType(System.Drawing.ContentAlignment.MiddleLeft, System.Drawing.ContentAlignment)
        '
        'btnKidsLevelNormal
        '
        Me.btnKidsLevelNormal.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnKidsLevelNormal.BackColor = System.Drawing.Color.Gold
        Me.btnKidsLevelNormal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKidsLevelNormal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKidsLevelNormal.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKidsLevelNormal.Location = New System.Drawing.Point(112, 120)
        Me.btnKidsLevelNormal.Name = "btnKidsLevelNormal"
        Me.btnKidsLevelNormal.Size = New System.Drawing.Size(104, 32)
        Me.btnKidsLevelNormal.TabIndex = 10
        Me.btnKidsLevelNormal.Text = "Normal"
        Me.btnKidsLevelNormal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKidsLevelLite
        '
        Me.lblKidsLevelLite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKidsLevelLite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKidsLevelLite.Location = New System.Drawing.Point(232, 160)
        Me.lblKidsLevelLite.Name = "lblKidsLevelLite"
        Me.lblKidsLevelLite.Size = New System.Drawing.Size(240, 33)
        Me.lblKidsLevelLite.TabIndex = 9
        Me.lblKidsLevelLite.Text = "Select this if you are recovering from injury or very unfit, or specifically need" & _
        " lite training."
        Me.lblKidsLevelLite.TextAlign = CType(System.Drawing.ContentAlignment.MiddleLeft, System.Drawing.ContentAlignment)
        '
        'btnKidsLevelLite
        '
        Me.btnKidsLevelLite.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnKidsLevelLite.BackColor = System.Drawing.Color.GreenYellow
        Me.btnKidsLevelLite.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKidsLevelLite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKidsLevelLite.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKidsLevelLite.Location = New System.Drawing.Point(112, 160)
        Me.btnKidsLevelLite.Name = "btnKidsLevelLite"
        Me.btnKidsLevelLite.Size = New System.Drawing.Size(104, 32)
        Me.btnKidsLevelLite.TabIndex = 2
        Me.btnKidsLevelLite.Text = "Lite"
        Me.btnKidsLevelLite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(40, 72)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(568, 48)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = "Click the button that is the best fit to your current physical state."
        '
        'pnlKidsFocus
        '
        Me.pnlKidsFocus.Controls.Add(Me.Label30)
        Me.pnlKidsFocus.Controls.Add(Me.btnKids2000)
        Me.pnlKidsFocus.Controls.Add(Me.lblKids4Min)
        Me.pnlKidsFocus.Controls.Add(Me.btnKids1000)
        Me.pnlKidsFocus.Controls.Add(Me.lblKids2000)
        Me.pnlKidsFocus.Controls.Add(Me.btnKids4Min)
        Me.pnlKidsFocus.Controls.Add(Me.lblKids1000)
        Me.pnlKidsFocus.Controls.Add(Me.btnKids5000)
        Me.pnlKidsFocus.Controls.Add(Me.btnKids500)
        Me.pnlKidsFocus.Controls.Add(Me.lblKids5000)
        Me.pnlKidsFocus.Controls.Add(Me.lblKids500)
        Me.pnlKidsFocus.Controls.Add(Me.Label49)
        Me.pnlKidsFocus.Location = New System.Drawing.Point(216, 168)
        Me.pnlKidsFocus.Name = "pnlKidsFocus"
        Me.pnlKidsFocus.Size = New System.Drawing.Size(200, 48)
        Me.pnlKidsFocus.TabIndex = 27
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(40, 72)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(584, 40)
        Me.Label30.TabIndex = 1
        Me.Label30.Text = "Select the distance focus that suits your training purpose."
        '
        'btnKids2000
        '
        Me.btnKids2000.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnKids2000.BackColor = System.Drawing.Color.DarkOrange
        Me.btnKids2000.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKids2000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKids2000.Location = New System.Drawing.Point(112, 160)
        Me.btnKids2000.Name = "btnKids2000"
        Me.btnKids2000.Size = New System.Drawing.Size(104, 32)
        Me.btnKids2000.TabIndex = 1
        Me.btnKids2000.Text = "2000m"
        Me.btnKids2000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKids4Min
        '
        Me.lblKids4Min.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKids4Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKids4Min.Location = New System.Drawing.Point(232, 200)
        Me.lblKids4Min.Name = "lblKids4Min"
        Me.lblKids4Min.Size = New System.Drawing.Size(240, 32)
        Me.lblKids4Min.TabIndex = 2
        Me.lblKids4Min.Text = "Longest workout is 8 km."
        Me.lblKids4Min.TextAlign = CType(System.Drawing.ContentAlignment.MiddleLeft, System.Drawing.ContentAlignment)
        '
        'btnKids1000
        '
        Me.btnKids1000.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnKids1000.BackColor = System.Drawing.Color.GreenYellow
        Me.btnKids1000.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKids1000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKids1000.Location = New System.Drawing.Point(112, 240)
        Me.btnKids1000.Name = "btnKids1000"
        Me.btnKids1000.Size = New System.Drawing.Size(104, 32)
        Me.btnKids1000.TabIndex = 1
        Me.btnKids1000.Text = "1000m"
        Me.btnKids1000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKids2000
        '
        Me.lblKids2000.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKids2000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKids2000.Location = New System.Drawing.Point(232, 160)
        Me.lblKids2000.Name = "lblKids2000"
        Me.lblKids2000.Size = New System.Drawing.Size(240, 32)
        Me.lblKids2000.TabIndex = 2
        Me.lblKids2000.Text = "Longest workouts is 8 km."
        Me.lblKids2000.TextAlign = CType(System.Drawing.ContentAlignment.MiddleLeft, System.Drawing.ContentAlignment)
        '
        'btnKids4Min
        '
        Me.btnKids4Min.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnKids4Min.BackColor = System.Drawing.Color.Gold
        Me.btnKids4Min.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKids4Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKids4Min.Location = New System.Drawing.Point(112, 200)
        Me.btnKids4Min.Name = "btnKids4Min"
        Me.btnKids4Min.Size = New System.Drawing.Size(104, 32)
        Me.btnKids4Min.TabIndex = 1
        Me.btnKids4Min.Text = "4 Minutes"
        Me.btnKids4Min.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKids1000
        '
        Me.lblKids1000.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKids1000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKids1000.Location = New System.Drawing.Point(232, 240)
        Me.lblKids1000.Name = "lblKids1000"
        Me.lblKids1000.Size = New System.Drawing.Size(240, 32)
        Me.lblKids1000.TabIndex = 2
        Me.lblKids1000.Text = "Longest workout is 8 km."
        Me.lblKids1000.TextAlign = CType(System.Drawing.ContentAlignment.MiddleLeft, System.Drawing.ContentAlignment)
        '
        'btnKids5000
        '
        Me.btnKids5000.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnKids5000.BackColor = System.Drawing.Color.OrangeRed
        Me.btnKids5000.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKids5000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKids5000.Location = New System.Drawing.Point(112, 120)
        Me.btnKids5000.Name = "btnKids5000"
        Me.btnKids5000.Size = New System.Drawing.Size(104, 32)
        Me.btnKids5000.TabIndex = 1
        Me.btnKids5000.Text = "5000m"
        Me.btnKids5000.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnKids500
        '
        Me.btnKids500.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnKids500.BackColor = System.Drawing.Color.Green
        Me.btnKids500.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKids500.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub
End Class
