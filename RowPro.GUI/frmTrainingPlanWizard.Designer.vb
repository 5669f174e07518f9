Partial Class frmTrainingPlanWizard
    Inherits RowPro.Controls.Template

    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents pnlWelcome As System.Windows.Forms.Panel
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblWelcomeText As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chkHideWelcome As System.Windows.Forms.CheckBox
    Friend WithEvents pnlKidsIntentions As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents btnKidsFitnessStrength As System.Windows.Forms.RadioButton
    Friend WithEvents btnKidsFitness As System.Windows.Forms.RadioButton
    Friend WithEvents btnKidsTraining As System.Windows.Forms.RadioButton
    Friend WithEvents btnKidsNovice As System.Windows.Forms.RadioButton
    Friend WithEvents lblKidsTrainingPurpose As System.Windows.Forms.Label
    Friend WithEvents lblKidsFitnessStrengthPurpose As System.Windows.Forms.Label
    Friend WithEvents lblKidsFitnessPurpose As System.Windows.Forms.Label
    Friend WithEvents lblKidsNovicePurpose As System.Windows.Forms.Label
    Friend WithEvents pnlStop As System.Windows.Forms.Panel
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents pnlKidsLevel As System.Windows.Forms.Panel
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnKidsLevelNormal As System.Windows.Forms.RadioButton
    Friend WithEvents btnKidsLevelLite As System.Windows.Forms.RadioButton
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents lblKidsLevelNormal As System.Windows.Forms.Label
    Friend WithEvents lblKidsLevelLite As System.Windows.Forms.Label
    Friend WithEvents pnlKidsFocus As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents btnKids2000 As System.Windows.Forms.RadioButton
    Friend WithEvents lblKids4Min As System.Windows.Forms.Label
    Friend WithEvents lblKids2000 As System.Windows.Forms.Label
    Friend WithEvents btnKids4Min As System.Windows.Forms.RadioButton
    Friend WithEvents lblKids1000 As System.Windows.Forms.Label
    Friend WithEvents btnKids5000 As System.Windows.Forms.RadioButton
    Friend WithEvents btnKids500 As System.Windows.Forms.RadioButton
    Friend WithEvents lblKids5000 As System.Windows.Forms.Label
    Friend WithEvents lblKids500 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents pnlKidsHistory As System.Windows.Forms.Panel
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents btnKidsYes As System.Windows.Forms.RadioButton
    Friend WithEvents btnKidsNo As System.Windows.Forms.RadioButton
    Friend WithEvents btnKids1000 As System.Windows.Forms.RadioButton
    Friend WithEvents lblKidsTrainingPlanHistory As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents datBirthday As System.Windows.Forms.DateTimePicker
    Friend WithEvents comTrainingSport As System.Windows.Forms.ComboBox
    Friend WithEvents nudLongestWorkoutEver As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudHoursPerMonthEver As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudHoursPerMonthYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLongestWorkoutYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudHoursPerWeekEver As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudHoursPerWeekYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents comBestResult As System.Windows.Forms.ComboBox
    Friend WithEvents nudYearsRacing As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCompetitions As System.Windows.Forms.NumericUpDown
    Friend WithEvents comEventDistance As System.Windows.Forms.ComboBox
    Friend WithEvents txtEndDate As System.Windows.Forms.TextBox
    Friend WithEvents nudHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudWeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtTrainingPlanName As System.Windows.Forms.TextBox
    Friend WithEvents pnlAdultLevel As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblAdultFull As System.Windows.Forms.Label
    Friend WithEvents btnAdultFull As System.Windows.Forms.RadioButton
    Friend WithEvents lblAdultShort As System.Windows.Forms.Label
    Friend WithEvents btnAdultShort As System.Windows.Forms.RadioButton
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents lblAdultSegment As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents comPlanDuration As System.Windows.Forms.ComboBox
    Friend WithEvents btnAdultSegment As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Creates every control and lays out what InitializeComponentPart2 to Part5 do not (the history
    ''' and adult level panels, and the controls whose settings came before Part2), then runs the
    ''' four parts in order.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.pnlWelcome = New System.Windows.Forms.Panel
        Me.Label31 = New System.Windows.Forms.Label
        Me.lblWelcomeText = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.chkHideWelcome = New System.Windows.Forms.CheckBox
        Me.pnlKidsIntentions = New System.Windows.Forms.Panel
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.btnKidsFitnessStrength = New System.Windows.Forms.RadioButton
        Me.btnKidsFitness = New System.Windows.Forms.RadioButton
        Me.btnKidsTraining = New System.Windows.Forms.RadioButton
        Me.btnKidsNovice = New System.Windows.Forms.RadioButton
        Me.lblKidsTrainingPurpose = New System.Windows.Forms.Label
        Me.lblKidsFitnessStrengthPurpose = New System.Windows.Forms.Label
        Me.lblKidsFitnessPurpose = New System.Windows.Forms.Label
        Me.lblKidsNovicePurpose = New System.Windows.Forms.Label
        Me.pnlStop = New System.Windows.Forms.Panel
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.pnlKidsLevel = New System.Windows.Forms.Panel
        Me.Label29 = New System.Windows.Forms.Label
        Me.btnKidsLevelNormal = New System.Windows.Forms.RadioButton
        Me.btnKidsLevelLite = New System.Windows.Forms.RadioButton
        Me.Label39 = New System.Windows.Forms.Label
        Me.lblKidsLevelNormal = New System.Windows.Forms.Label
        Me.lblKidsLevelLite = New System.Windows.Forms.Label
        Me.pnlKidsFocus = New System.Windows.Forms.Panel
        Me.Label30 = New System.Windows.Forms.Label
        Me.btnKids2000 = New System.Windows.Forms.RadioButton
        Me.lblKids4Min = New System.Windows.Forms.Label
        Me.lblKids2000 = New System.Windows.Forms.Label
        Me.btnKids4Min = New System.Windows.Forms.RadioButton
        Me.lblKids1000 = New System.Windows.Forms.Label
        Me.btnKids5000 = New System.Windows.Forms.RadioButton
        Me.btnKids500 = New System.Windows.Forms.RadioButton
        Me.lblKids5000 = New System.Windows.Forms.Label
        Me.lblKids500 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.pnlKidsHistory = New System.Windows.Forms.Panel
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.btnKidsYes = New System.Windows.Forms.RadioButton
        Me.btnKidsNo = New System.Windows.Forms.RadioButton
        Me.btnKids1000 = New System.Windows.Forms.RadioButton
        Me.lblKidsTrainingPlanHistory = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.datBirthday = New System.Windows.Forms.DateTimePicker
        Me.comTrainingSport = New System.Windows.Forms.ComboBox
        Me.nudLongestWorkoutEver = New System.Windows.Forms.NumericUpDown
        Me.nudHoursPerMonthEver = New System.Windows.Forms.NumericUpDown
        Me.nudHoursPerMonthYear = New System.Windows.Forms.NumericUpDown
        Me.nudLongestWorkoutYear = New System.Windows.Forms.NumericUpDown
        Me.nudHoursPerWeekEver = New System.Windows.Forms.NumericUpDown
        Me.nudHoursPerWeekYear = New System.Windows.Forms.NumericUpDown
        Me.comBestResult = New System.Windows.Forms.ComboBox
        Me.nudYearsRacing = New System.Windows.Forms.NumericUpDown
        Me.nudCompetitions = New System.Windows.Forms.NumericUpDown
        Me.comEventDistance = New System.Windows.Forms.ComboBox
        Me.txtEndDate = New System.Windows.Forms.TextBox
        Me.nudHeight = New System.Windows.Forms.NumericUpDown
        Me.nudWeight = New System.Windows.Forms.NumericUpDown
        Me.txtTrainingPlanName = New System.Windows.Forms.TextBox
        Me.pnlAdultLevel = New System.Windows.Forms.Panel
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblAdultFull = New System.Windows.Forms.Label
        Me.btnAdultFull = New System.Windows.Forms.RadioButton
        Me.lblAdultShort = New System.Windows.Forms.Label
        Me.btnAdultShort = New System.Windows.Forms.RadioButton
        Me.Label42 = New System.Windows.Forms.Label
        Me.lblAdultSegment = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.comPlanDuration = New System.Windows.Forms.ComboBox
        Me.btnAdultSegment = New System.Windows.Forms.RadioButton
        Me.btnFitness = New System.Windows.Forms.RadioButton
        Me.lblIntentions = New System.Windows.Forms.Label
        Me.btnTraining = New System.Windows.Forms.RadioButton
        Me.pnlIntentions = New System.Windows.Forms.Panel
        Me.btnWeightControl = New System.Windows.Forms.RadioButton
        Me.lblIntentionsHeader = New System.Windows.Forms.Label
        Me.pnlUserProfile = New System.Windows.Forms.Panel
        Me.lblUserProfileHeader = New System.Windows.Forms.Label
        Me.pnlGender = New System.Windows.Forms.Panel
        Me.rdbMale = New System.Windows.Forms.RadioButton
        Me.rdbFemale = New System.Windows.Forms.RadioButton
        Me.lblHeight = New System.Windows.Forms.Label
        Me.lblWeight = New System.Windows.Forms.Label
        Me.lblGender = New System.Windows.Forms.Label
        Me.pnlWeightUnits = New System.Windows.Forms.Panel
        Me.rdbKg = New System.Windows.Forms.RadioButton
        Me.rdbLbs = New System.Windows.Forms.RadioButton
        Me.lblUserProfile = New System.Windows.Forms.Label
        Me.lblBirthday = New System.Windows.Forms.Label
        Me.pnlHeightUnits = New System.Windows.Forms.Panel
        Me.rdbCm = New System.Windows.Forms.RadioButton
        Me.rdbIn = New System.Windows.Forms.RadioButton
        Me.pnlHistory = New System.Windows.Forms.Panel
        Me.lblHistoryHeader = New System.Windows.Forms.Label
        Me.pnlWeightControl = New System.Windows.Forms.Panel
        Me.lblWeightControlHeader = New System.Windows.Forms.Label
        Me.lblWeightControl = New System.Windows.Forms.Label
        Me.lblMarathonActual = New System.Windows.Forms.Label
        Me.lblVeryLongSession = New System.Windows.Forms.Label
        Me.btnShort = New System.Windows.Forms.RadioButton
        Me.btnVeryLong = New System.Windows.Forms.RadioButton
        Me.lblLongActual = New System.Windows.Forms.Label
        Me.lblShortActual = New System.Windows.Forms.Label
        Me.lblMediumSession = New System.Windows.Forms.Label
        Me.lblMarathonSession = New System.Windows.Forms.Label
        Me.lblFocus = New System.Windows.Forms.Label
        Me.btnLong = New System.Windows.Forms.RadioButton
        Me.lblVeryLongActual = New System.Windows.Forms.Label
        Me.lblMediumLongSession = New System.Windows.Forms.Label
        Me.btnMedium = New System.Windows.Forms.RadioButton
        Me.lblLongSession = New System.Windows.Forms.Label
        Me.btnMediumLong = New System.Windows.Forms.RadioButton
        Me.btnMarathon = New System.Windows.Forms.RadioButton
        Me.lblMediumLongActual = New System.Windows.Forms.Label
        Me.lblMediumActual = New System.Windows.Forms.Label
        Me.lblShortSession = New System.Windows.Forms.Label
        Me.lblFocusHeader = New System.Windows.Forms.Label
        Me.pnlTraining = New System.Windows.Forms.Panel
        Me.btnCompetitive = New System.Windows.Forms.RadioButton
        Me.btnBeginner = New System.Windows.Forms.RadioButton
        Me.lblElite = New System.Windows.Forms.Label
        Me.lblBeginner = New System.Windows.Forms.Label
        Me.lblCompetitive = New System.Windows.Forms.Label
        Me.lblLiteCompetitive = New System.Windows.Forms.Label
        Me.btnSemiCompetitive = New System.Windows.Forms.RadioButton
        Me.lblSemiCompetitive = New System.Windows.Forms.Label
        Me.btnElite = New System.Windows.Forms.RadioButton
        Me.btnLiteCompetitive = New System.Windows.Forms.RadioButton
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.pnlFocus = New System.Windows.Forms.Panel
        Me.Label21 = New System.Windows.Forms.Label
        Me.pnlCreatePlan = New System.Windows.Forms.Panel
        Me.btnCardio = New System.Windows.Forms.RadioButton
        Me.lblCardio = New System.Windows.Forms.Label
        Me.btnToneUp = New System.Windows.Forms.RadioButton
        Me.lblToneUp = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.comStartDate = New System.Windows.Forms.ComboBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblCreatePlan = New System.Windows.Forms.Label
        Me.lblCreatePlanHeading = New System.Windows.Forms.Label
        Me.lblStartDate = New System.Windows.Forms.Label
        Me.rtbSelections = New System.Windows.Forms.RichTextBox
        Me.lblWMLight = New System.Windows.Forms.Label
        Me.lblWMBurn = New System.Windows.Forms.Label
        Me.lblWMMedium = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblWMBeginner = New System.Windows.Forms.Label
        Me.pnlFitnessType = New System.Windows.Forms.Panel
        Me.lblFitnessTypeHeading = New System.Windows.Forms.Label
        Me.pnlFitness = New System.Windows.Forms.Panel
        Me.lblFitnessHeader = New System.Windows.Forms.Label
        Me.lblFCasual = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblFmFit = New System.Windows.Forms.Label
        Me.lblFFit = New System.Windows.Forms.Label
        Me.lblFvFit = New System.Windows.Forms.Label
        Me.lblFBeginner = New System.Windows.Forms.Label
        Me.lblConfirmSelections = New System.Windows.Forms.Label
        Me.lblSelections = New System.Windows.Forms.Label
        Me.lblFitnessEstimate = New System.Windows.Forms.Label
        Me.lblWeightControlEsitmate = New System.Windows.Forms.Label
        Me.lblEndDate = New System.Windows.Forms.Label
        Me.picFitnessNote = New System.Windows.Forms.PictureBox
        Me.picWeightControlNote = New System.Windows.Forms.PictureBox
        Me.lblStep = New System.Windows.Forms.Label
        Me.pnlRacingHistory = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblRacingHistoryHeader = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblYearsRecing = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblRacingCompetitions = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblBestResult = New System.Windows.Forms.Label
        Me.lblRacing = New System.Windows.Forms.Label
        Me.lblRowing = New System.Windows.Forms.Label
        Me.lblTraining = New System.Windows.Forms.Label
        Me.lblYearsRowing = New System.Windows.Forms.Label
        Me.lblHoursPerMonth = New System.Windows.Forms.Label
        Me.lblEver = New System.Windows.Forms.Label
        Me.lblLongestWorkout = New System.Windows.Forms.Label
        Me.lblYear = New System.Windows.Forms.Label
        Me.btnDatePicker = New System.Windows.Forms.Button
        Me.lblHoursPerWeek = New System.Windows.Forms.Label
        Me.txtDateOfBirth = New System.Windows.Forms.TextBox
        Me.imgLevelIndicator = New System.Windows.Forms.ImageList
        Me.imgLevelIndicator.ImageStream = CType(New System.ComponentModel.ComponentResourceManager(GetType(frmTrainingPlanWizard)).GetObject("imgLevelIndicator.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.lblEventDistance = New System.Windows.Forms.Label
        Me.lblTrainingPurpose = New System.Windows.Forms.Label
        Me.lblFitnessPurpose = New System.Windows.Forms.Label
        Me.lblWeightControlPurpose = New System.Windows.Forms.Label
        Me.lblCare1 = New System.Windows.Forms.Label
        Me.lblFitness = New System.Windows.Forms.Label
        Me.lblSport = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlSelections = New System.Windows.Forms.Panel
        Me.rdbDecline = New System.Windows.Forms.RadioButton
        Me.rdbAccept = New System.Windows.Forms.RadioButton
        Me.rtbMedicalWarning = New System.Windows.Forms.RichTextBox
        Me.lblIaccept = New System.Windows.Forms.Label
        Me.lblMedicalWarning = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.btnWMBurn = New System.Windows.Forms.RadioButton
        Me.btnWMMedium = New System.Windows.Forms.RadioButton
        Me.btnWMLight = New System.Windows.Forms.RadioButton
        Me.btnWMBeginner = New System.Windows.Forms.RadioButton
        Me.btnFCasual = New System.Windows.Forms.RadioButton
        Me.btnFFit = New System.Windows.Forms.RadioButton
        Me.btnFmFit = New System.Windows.Forms.RadioButton
        Me.btnFvFit = New System.Windows.Forms.RadioButton
        Me.btnFBeginner = New System.Windows.Forms.RadioButton
        Me.lblTrainingEstimate = New System.Windows.Forms.Label
        Me.picTrainingNote = New System.Windows.Forms.PictureBox
        Me.nudYearsRowing = New System.Windows.Forms.NumericUpDown
        Me.picWMBurn = New System.Windows.Forms.Label
        Me.picWMMedium = New System.Windows.Forms.Label
        Me.picWMLight = New System.Windows.Forms.Label
        Me.picWMBeginner = New System.Windows.Forms.Label
        Me.picFFit = New System.Windows.Forms.Label
        Me.picFvFit = New System.Windows.Forms.Label
        Me.picFmFit = New System.Windows.Forms.Label
        Me.picFCasual = New System.Windows.Forms.Label
        Me.picFBeginner = New System.Windows.Forms.Label
        Me.picBeginner = New System.Windows.Forms.Label
        Me.picLiteCompetitive = New System.Windows.Forms.Label
        Me.picSemiCompetitive = New System.Windows.Forms.Label
        Me.picElite = New System.Windows.Forms.Label
        Me.picCompetitive = New System.Windows.Forms.Label
        Me.pnlHistory.SuspendLayout()
        Me.pnlHeightUnits.SuspendLayout()
        Me.pnlFitnessType.SuspendLayout()
        Me.pnlRacingHistory.SuspendLayout()
        Me.pnlFitness.SuspendLayout()
        Me.pnlFocus.SuspendLayout()
        Me.pnlGender.SuspendLayout()
        Me.pnlTraining.SuspendLayout()
        Me.pnlIntentions.SuspendLayout()
        Me.pnlWeightControl.SuspendLayout()
        Me.pnlSelections.SuspendLayout()
        Me.pnlCreatePlan.SuspendLayout()
        Me.pnlUserProfile.SuspendLayout()
        Me.pnlWeightUnits.SuspendLayout()
        Me.pnlWelcome.SuspendLayout()
        Me.pnlKidsIntentions.SuspendLayout()
        Me.pnlStop.SuspendLayout()
        Me.pnlKidsLevel.SuspendLayout()
        Me.pnlKidsFocus.SuspendLayout()
        Me.pnlKidsHistory.SuspendLayout()
        Me.pnlAdultLevel.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHistory
        '
        Me.pnlHistory.Controls.Add(Me.lblHistoryHeader)
        Me.pnlHistory.Controls.Add(Me.lblRowing)
        Me.pnlHistory.Controls.Add(Me.lblYearsRowing)
        Me.pnlHistory.Controls.Add(Me.nudYearsRowing)
        Me.pnlHistory.Controls.Add(Me.lblTraining)
        Me.pnlHistory.Controls.Add(Me.lblSport)
        Me.pnlHistory.Controls.Add(Me.comTrainingSport)
        Me.pnlHistory.Controls.Add(Me.lblEver)
        Me.pnlHistory.Controls.Add(Me.lblYear)
        Me.pnlHistory.Controls.Add(Me.lblLongestWorkout)
        Me.pnlHistory.Controls.Add(Me.nudLongestWorkoutEver)
        Me.pnlHistory.Controls.Add(Me.nudLongestWorkoutYear)
        Me.pnlHistory.Controls.Add(Me.lblHoursPerWeek)
        Me.pnlHistory.Controls.Add(Me.nudHoursPerWeekEver)
        Me.pnlHistory.Controls.Add(Me.nudHoursPerWeekYear)
        Me.pnlHistory.Controls.Add(Me.lblHoursPerMonth)
        Me.pnlHistory.Controls.Add(Me.nudHoursPerMonthEver)
        Me.pnlHistory.Controls.Add(Me.nudHoursPerMonthYear)
        Me.pnlHistory.Location = New System.Drawing.Point(8, 168)
        Me.pnlHistory.Name = "pnlHistory"
        Me.pnlHistory.Size = New System.Drawing.Size(200, 48)
        Me.pnlHistory.TabIndex = 17
        '
        'lblHistoryHeader
        '
        Me.lblHistoryHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHistoryHeader.Location = New System.Drawing.Point(24, 24)
        Me.lblHistoryHeader.Name = "lblHistoryHeader"
        Me.lblHistoryHeader.Size = New System.Drawing.Size(448, 32)
        Me.lblHistoryHeader.TabIndex = 1
        Me.lblHistoryHeader.Text = "Your Rowing and Training History"
        '
        'lblRowing
        '
        Me.lblRowing.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRowing.Location = New System.Drawing.Point(104, 96)
        Me.lblRowing.Name = "lblRowing"
        Me.lblRowing.Size = New System.Drawing.Size(224, 24)
        Me.lblRowing.TabIndex = 2
        Me.lblRowing.Text = "Rowing"
        '
        'lblYearsRowing
        '
        Me.lblYearsRowing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYearsRowing.Location = New System.Drawing.Point(128, 120)
        Me.lblYearsRowing.Name = "lblYearsRowing"
        Me.lblYearsRowing.Size = New System.Drawing.Size(168, 16)
        Me.lblYearsRowing.TabIndex = 1
        Me.lblYearsRowing.Text = "Number of years rowing:"
        Me.lblYearsRowing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudYearsRowing
        '
        Me.nudYearsRowing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudYearsRowing.Location = New System.Drawing.Point(304, 120)
        Me.nudYearsRowing.Name = "nudYearsRowing"
        Me.nudYearsRowing.Size = New System.Drawing.Size(56, 20)
        Me.nudYearsRowing.TabIndex = 2
        '
        'lblTraining
        '
        Me.lblTraining.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTraining.Location = New System.Drawing.Point(104, 152)
        Me.lblTraining.Name = "lblTraining"
        Me.lblTraining.Size = New System.Drawing.Size(224, 24)
        Me.lblTraining.TabIndex = 3
        Me.lblTraining.Text = "Training"
        '
        'lblSport
        '
        Me.lblSport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSport.Location = New System.Drawing.Point(128, 176)
        Me.lblSport.Name = "lblSport"
        Me.lblSport.Size = New System.Drawing.Size(168, 16)
        Me.lblSport.TabIndex = 1
        Me.lblSport.Text = "Main training sport:"
        Me.lblSport.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'comTrainingSport
        '
        Me.comTrainingSport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comTrainingSport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comTrainingSport.Location = New System.Drawing.Point(304, 176)
        Me.comTrainingSport.Name = "comTrainingSport"
        Me.comTrainingSport.Size = New System.Drawing.Size(176, 21)
        Me.comTrainingSport.TabIndex = 3
        '
        'lblEver
        '
        Me.lblEver.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEver.Location = New System.Drawing.Point(280, 212)
        Me.lblEver.Name = "lblEver"
        Me.lblEver.Size = New System.Drawing.Size(104, 16)
        Me.lblEver.TabIndex = 1
        Me.lblEver.Text = "Ever"
        Me.lblEver.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblLongestWorkout
        '
        Me.lblLongestWorkout.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLongestWorkout.Location = New System.Drawing.Point(128, 232)
        Me.lblLongestWorkout.Name = "lblLongestWorkout"
        Me.lblLongestWorkout.Size = New System.Drawing.Size(168, 16)
        Me.lblLongestWorkout.TabIndex = 1
        Me.lblLongestWorkout.Text = "Longest workout (minutes):"
        Me.lblLongestWorkout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudLongestWorkoutYear
        '
        Me.nudLongestWorkoutYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLongestWorkoutYear.Location = New System.Drawing.Point(424, 232)
        Me.nudLongestWorkoutYear.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudLongestWorkoutYear.Name = "nudLongestWorkoutYear"
        Me.nudLongestWorkoutYear.Size = New System.Drawing.Size(56, 20)
        Me.nudLongestWorkoutYear.TabIndex = 2
        '
        'nudHoursPerWeekEver
        '
        Me.nudHoursPerWeekEver.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudHoursPerWeekEver.Location = New System.Drawing.Point(304, 256)
        Me.nudHoursPerWeekEver.Name = "nudHoursPerWeekEver"
        Me.nudHoursPerWeekEver.Size = New System.Drawing.Size(56, 20)
        Me.nudHoursPerWeekEver.TabIndex = 3
        '
        'lblHoursPerMonth
        '
        Me.lblHoursPerMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoursPerMonth.Location = New System.Drawing.Point(128, 280)
        Me.lblHoursPerMonth.Name = "lblHoursPerMonth"
        Me.lblHoursPerMonth.Size = New System.Drawing.Size(168, 16)
        Me.lblHoursPerMonth.TabIndex = 1
        Me.lblHoursPerMonth.Text = "Most training per month:"
        Me.lblHoursPerMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudHoursPerMonthEver
        '
        Me.nudHoursPerMonthEver.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudHoursPerMonthEver.Location = New System.Drawing.Point(304, 280)
        Me.nudHoursPerMonthEver.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudHoursPerMonthEver.Name = "nudHoursPerMonthEver"
        Me.nudHoursPerMonthEver.Size = New System.Drawing.Size(56, 20)
        Me.nudHoursPerMonthEver.TabIndex = 5
        '
        'pnlAdultLevel
        '
        Me.pnlAdultLevel.Controls.Add(Me.Label32)
        Me.pnlAdultLevel.Controls.Add(Me.lblAdultFull)
        Me.pnlAdultLevel.Controls.Add(Me.btnAdultFull)
        Me.pnlAdultLevel.Controls.Add(Me.lblAdultShort)
        Me.pnlAdultLevel.Controls.Add(Me.btnAdultShort)
        Me.pnlAdultLevel.Controls.Add(Me.lblAdultSegment)
        Me.pnlAdultLevel.Controls.Add(Me.btnAdultSegment)
        Me.pnlAdultLevel.Controls.Add(Me.Label42)
        Me.pnlAdultLevel.Location = New System.Drawing.Point(216, 280)
        Me.pnlAdultLevel.Name = "pnlAdultLevel"
        Me.pnlAdultLevel.Size = New System.Drawing.Size(200, 48)
        Me.pnlAdultLevel.TabIndex = 27
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(24, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(448, 32)
        Me.Label32.TabIndex = 1
        Me.Label32.Text = "What length of training plan do you want?"
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(40, 72)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(568, 48)
        Me.Label42.TabIndex = 1
        Me.Label42.Text = "Click the button for the training plan that fits the distances you train for."
        '
        'btnAdultFull
        '
        Me.btnAdultFull.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnAdultFull.BackColor = System.Drawing.Color.Red
        Me.btnAdultFull.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdultFull.Location = New System.Drawing.Point(112, 120)
        Me.btnAdultFull.Name = "btnAdultFull"
        Me.btnAdultFull.Size = New System.Drawing.Size(104, 32)
        Me.btnAdultFull.TabIndex = 2
        Me.btnAdultFull.Text = "Full"
        Me.btnAdultFull.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnAdultFull.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        '
        'lblAdultFull
        '
        Me.lblAdultFull.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAdultFull.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdultFull.Location = New System.Drawing.Point(232, 120)
        Me.lblAdultFull.Name = "lblAdultFull"
        Me.lblAdultFull.Size = New System.Drawing.Size(240, 33)
        Me.lblAdultFull.TabIndex = 3
        Me.lblAdultFull.Text = "Plans for every distance focus, from short races to the marathon."
        Me.lblAdultFull.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAdultShort
        '
        Me.btnAdultShort.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnAdultShort.BackColor = System.Drawing.Color.DarkOrange
        Me.btnAdultShort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdultShort.Location = New System.Drawing.Point(112, 160)
        Me.btnAdultShort.Name = "btnAdultShort"
        Me.btnAdultShort.Size = New System.Drawing.Size(104, 32)
        Me.btnAdultShort.TabIndex = 4
        Me.btnAdultShort.Text = "Short"
        Me.btnAdultShort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnAdultShort.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        '
        'lblAdultShort
        '
        Me.lblAdultShort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAdultShort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdultShort.Location = New System.Drawing.Point(232, 160)
        Me.lblAdultShort.Name = "lblAdultShort"
        Me.lblAdultShort.Size = New System.Drawing.Size(240, 33)
        Me.lblAdultShort.TabIndex = 5
        Me.lblAdultShort.Text = "Plans for distance focuses up to medium long (5000m, 6000m)."
        Me.lblAdultShort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAdultSegment
        '
        Me.btnAdultSegment.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnAdultSegment.BackColor = System.Drawing.Color.Gold
        Me.btnAdultSegment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdultSegment.Location = New System.Drawing.Point(112, 200)
        Me.btnAdultSegment.Name = "btnAdultSegment"
        Me.btnAdultSegment.Size = New System.Drawing.Size(104, 32)
        Me.btnAdultSegment.TabIndex = 6
        Me.btnAdultSegment.Text = "Segment"
        Me.btnAdultSegment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnAdultSegment.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        '
        'lblAdultSegment
        '
        Me.lblAdultSegment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAdultSegment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdultSegment.Location = New System.Drawing.Point(232, 200)
        Me.lblAdultSegment.Name = "lblAdultSegment"
        Me.lblAdultSegment.Size = New System.Drawing.Size(240, 33)
        Me.lblAdultSegment.TabIndex = 7
        Me.lblAdultSegment.Text = "Plans for distance focuses up to medium (2000m)."
        Me.lblAdultSegment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datBirthday, in front of the old date box and its button that pnlUserProfile also holds
        '
        Me.pnlUserProfile.Controls.Add(Me.datBirthday)
        Me.datBirthday.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.datBirthday.Location = New System.Drawing.Point(232, 152)
        Me.datBirthday.Name = "datBirthday"
        Me.datBirthday.Size = New System.Drawing.Size(128, 20)
        Me.datBirthday.TabIndex = 19
        '
        'lblBirthday
        '
        Me.lblBirthday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBirthday.Location = New System.Drawing.Point(152, 152)
        Me.lblBirthday.Name = "lblBirthday"
        Me.lblBirthday.Size = New System.Drawing.Size(80, 20)
        Me.lblBirthday.TabIndex = 1
        Me.lblBirthday.Text = "Date of Birth:"
        Me.lblBirthday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWeight
        '
        Me.lblWeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeight.Location = New System.Drawing.Point(152, 216)
        Me.lblWeight.Name = "lblWeight"
        Me.lblWeight.Size = New System.Drawing.Size(80, 20)
        Me.lblWeight.TabIndex = 1
        Me.lblWeight.Text = "Weight:"
        Me.lblWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHeight
        '
        Me.lblHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeight.Location = New System.Drawing.Point(152, 248)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(80, 20)
        Me.lblHeight.TabIndex = 1
        Me.lblHeight.Text = "Height:"
        Me.lblHeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIntentionsHeader
        '
        Me.lblIntentionsHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntentionsHeader.Location = New System.Drawing.Point(24, 24)
        Me.lblIntentionsHeader.Name = "lblIntentionsHeader"
        Me.lblIntentionsHeader.Size = New System.Drawing.Size(448, 32)
        Me.lblIntentionsHeader.TabIndex = 1
        Me.lblIntentionsHeader.Text = "What is your reason for training?"
        '
        'btnTraining
        '
        Me.btnTraining.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnTraining.BackColor = System.Drawing.Color.Red
        Me.btnTraining.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTraining.Location = New System.Drawing.Point(112, 144)
        Me.btnTraining.Name = "btnTraining"
        Me.btnTraining.Size = New System.Drawing.Size(104, 32)
        Me.btnTraining.TabIndex = 2
        Me.btnTraining.Text = "Training"
        Me.btnTraining.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnTraining.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        '
        'lblRacingHistoryHeader
        '
        Me.lblRacingHistoryHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRacingHistoryHeader.Location = New System.Drawing.Point(24, 24)
        Me.lblRacingHistoryHeader.Name = "lblRacingHistoryHeader"
        Me.lblRacingHistoryHeader.Size = New System.Drawing.Size(448, 32)
        Me.lblRacingHistoryHeader.TabIndex = 1
        Me.lblRacingHistoryHeader.Text = "Your Racing History"
        '
        'lblFitnessTypeHeading
        '
        Me.lblFitnessTypeHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFitnessTypeHeading.Location = New System.Drawing.Point(24, 24)
        Me.lblFitnessTypeHeading.Name = "lblFitnessTypeHeading"
        Me.lblFitnessTypeHeading.Size = New System.Drawing.Size(448, 32)
        Me.lblFitnessTypeHeading.TabIndex = 1
        Me.lblFitnessTypeHeading.Text = "What type of fitness training do you want?"
        '
        'lblToneUp
        '
        Me.lblToneUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblToneUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToneUp.Location = New System.Drawing.Point(232, 160)
        Me.lblToneUp.Name = "lblToneUp"
        Me.lblToneUp.Size = New System.Drawing.Size(240, 33)
        Me.lblToneUp.TabIndex = 2
        Me.lblToneUp.Text = ""
        Me.lblToneUp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCompetitive
        '
        Me.btnCompetitive.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnCompetitive.BackColor = System.Drawing.Color.DarkOrange
        Me.btnCompetitive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCompetitive.Location = New System.Drawing.Point(136, 160)
        Me.btnCompetitive.Name = "btnCompetitive"
        Me.btnCompetitive.Size = New System.Drawing.Size(80, 32)
        Me.btnCompetitive.TabIndex = 1
        Me.btnCompetitive.Tag = "4"
        Me.btnCompetitive.Text = "Competitive"
        Me.btnCompetitive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCompetitive.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        '
        'lblCompetitive
        '
        Me.lblCompetitive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCompetitive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompetitive.Location = New System.Drawing.Point(232, 160)
        Me.lblCompetitive.Name = "lblCompetitive"
        Me.lblCompetitive.Size = New System.Drawing.Size(240, 33)
        Me.lblCompetitive.TabIndex = 2
        Me.lblCompetitive.Text = ""
        Me.lblCompetitive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSemiCompetitive
        '
        Me.lblSemiCompetitive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSemiCompetitive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSemiCompetitive.Location = New System.Drawing.Point(232, 200)
        Me.lblSemiCompetitive.Name = "lblSemiCompetitive"
        Me.lblSemiCompetitive.Size = New System.Drawing.Size(240, 33)
        Me.lblSemiCompetitive.TabIndex = 2
        Me.lblSemiCompetitive.Text = ""
        Me.lblSemiCompetitive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLiteCompetitive
        '
        Me.lblLiteCompetitive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLiteCompetitive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLiteCompetitive.Location = New System.Drawing.Point(232, 240)
        Me.lblLiteCompetitive.Name = "lblLiteCompetitive"
        Me.lblLiteCompetitive.Size = New System.Drawing.Size(240, 33)
        Me.lblLiteCompetitive.TabIndex = 2
        Me.lblLiteCompetitive.Text = ""
        Me.lblLiteCompetitive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picCompetitive
        '
        Me.picCompetitive.Location = New System.Drawing.Point(480, 160)
        Me.picCompetitive.Name = "picCompetitive"
        Me.picCompetitive.Size = New System.Drawing.Size(32, 32)
        Me.picCompetitive.TabIndex = 3
        '
        'btnFFit
        '
        Me.btnFFit.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnFFit.BackColor = System.Drawing.Color.OrangeRed
        Me.btnFFit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFFit.Location = New System.Drawing.Point(136, 160)
        Me.btnFFit.Name = "btnFFit"
        Me.btnFFit.Size = New System.Drawing.Size(80, 32)
        Me.btnFFit.TabIndex = 1
        Me.btnFFit.Tag = "4"
        Me.btnFFit.Text = "Fit"
        Me.btnFFit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnFFit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        '
        'picFitnessNote
        '
        Me.picFitnessNote.Location = New System.Drawing.Point(136, 328)
        Me.picFitnessNote.Name = "picFitnessNote"
        Me.picFitnessNote.Size = New System.Drawing.Size(26, 26)
        Me.picFitnessNote.TabIndex = 3
        '
        'btnWMBeginner
        '
        Me.btnWMBeginner.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnWMBeginner.BackColor = System.Drawing.Color.Green
        Me.btnWMBeginner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWMBeginner.Location = New System.Drawing.Point(136, 240)
        Me.btnWMBeginner.Name = "btnWMBeginner"
        Me.btnWMBeginner.Size = New System.Drawing.Size(80, 32)
        Me.btnWMBeginner.TabIndex = 1
        Me.btnWMBeginner.Tag = "1"
        Me.btnWMBeginner.Text = "Beginner"
        Me.btnWMBeginner.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnWMBeginner.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        '
        'lblWeightControlEsitmate
        '
        Me.lblWeightControlEsitmate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeightControlEsitmate.Location = New System.Drawing.Point(168, 312)
        Me.lblWeightControlEsitmate.Name = "lblWeightControlEsitmate"
        Me.lblWeightControlEsitmate.Size = New System.Drawing.Size(344, 32)
        Me.lblWeightControlEsitmate.TabIndex = 4
        '
        'lblLongActual
        '
        Me.lblLongActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLongActual.Location = New System.Drawing.Point(232, 200)
        Me.lblLongActual.Name = "lblLongActual"
        Me.lblLongActual.Size = New System.Drawing.Size(96, 32)
        Me.lblLongActual.TabIndex = 2
        Me.lblLongActual.Text = "30min"
        Me.lblLongActual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLongSession
        '
        Me.lblLongSession.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLongSession.Location = New System.Drawing.Point(328, 200)
        Me.lblLongSession.Name = "lblLongSession"
        Me.lblLongSession.Size = New System.Drawing.Size(168, 32)
        Me.lblLongSession.TabIndex = 2
        Me.lblLongSession.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMediumLongActual
        '
        Me.lblMediumLongActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMediumLongActual.Location = New System.Drawing.Point(232, 240)
        Me.lblMediumLongActual.Name = "lblMediumLongActual"
        Me.lblMediumLongActual.Size = New System.Drawing.Size(96, 32)
        Me.lblMediumLongActual.TabIndex = 2
        Me.lblMediumLongActual.Text = "5000m, 6000m"
        Me.lblMediumLongActual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 0)
        Me.Label3.TabIndex = 0
        '
        'btnPrevious
        '
        Me.btnPrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.Location = New System.Drawing.Point(24, 376)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(96, 24)
        Me.btnPrevious.TabIndex = 12
        Me.btnPrevious.Text = "Previous"
        Me.btnPrevious.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(664, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "BMI"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(664, 296)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Focus"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(664, 320)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Level"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(664, 344)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = ""
        Me.Controls.Add(Me.pnlHistory)
        Me.Controls.Add(Me.pnlAdultLevel)
        Me.pnlAdultLevel.ResumeLayout(False)

        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
