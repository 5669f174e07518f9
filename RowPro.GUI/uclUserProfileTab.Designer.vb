<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uclUserProfileTab
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlUserTechnical As System.Windows.Forms.Panel
    Friend WithEvents lblARRangeData As System.Windows.Forms.Label
    Friend WithEvents lblARRangeUpper As System.Windows.Forms.Label
    Friend WithEvents lblARRangeLower As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblATRangeLower As System.Windows.Forms.Label
    Friend WithEvents lblATHRData As System.Windows.Forms.Label
    Friend WithEvents lblUTRangeUpper As System.Windows.Forms.Label
    Friend WithEvents lblBMI As System.Windows.Forms.Label
    Friend WithEvents lblLSRangeLower As System.Windows.Forms.Label
    Friend WithEvents lblMaxHR As System.Windows.Forms.Label
    Friend WithEvents lblUTRangeLower As System.Windows.Forms.Label
    Friend WithEvents lblClass As System.Windows.Forms.Label
    Friend WithEvents lblLSRangeUpper As System.Windows.Forms.Label
    Friend WithEvents lblClassData As System.Windows.Forms.Label
    Friend WithEvents lblHRRanges As System.Windows.Forms.Label
    Friend WithEvents lblATHR As System.Windows.Forms.Label
    Friend WithEvents lblATRangeUpper As System.Windows.Forms.Label
    Friend WithEvents lblBMIData As System.Windows.Forms.Label
    Friend WithEvents lblUTRangeData As System.Windows.Forms.Label
    Friend WithEvents lblLSRangeData As System.Windows.Forms.Label
    Friend WithEvents lblLSRange As System.Windows.Forms.Label
    Friend WithEvents lblATRangeData As System.Windows.Forms.Label
    Friend WithEvents lblMaxHRData As System.Windows.Forms.Label
    Friend WithEvents lblATRange As System.Windows.Forms.Label
    Friend WithEvents lblUTRange As System.Windows.Forms.Label
    Friend WithEvents pnlWeightUnits As System.Windows.Forms.Panel
    Friend WithEvents rdbKg As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLbs As System.Windows.Forms.RadioButton
    Friend WithEvents pnlGender As System.Windows.Forms.Panel
    Friend WithEvents rdbMale As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFemale As System.Windows.Forms.RadioButton
    Friend WithEvents pnlHeightUnits As System.Windows.Forms.Panel
    Friend WithEvents rdbCm As System.Windows.Forms.RadioButton
    Friend WithEvents rdbIn As System.Windows.Forms.RadioButton
    Friend WithEvents lblUserProfile As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblCityState As System.Windows.Forms.Label
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents lblFirstNames As System.Windows.Forms.Label
    Friend WithEvents lblGender As System.Windows.Forms.Label
    Friend WithEvents lblSurname As System.Windows.Forms.Label
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents lblWeight As System.Windows.Forms.Label
    Friend WithEvents lblBirthday As System.Windows.Forms.Label
    Friend WithEvents btnColorStudio As System.Windows.Forms.Button
    Friend WithEvents btnAdvancedHRSettings As System.Windows.Forms.Button
    Friend WithEvents nudHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudWeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents datBirthday As DataGridDateTimePicker
    Friend WithEvents txtSurname As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstNames As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents StateLookup As RowPro.GUI.StateLookup
    Friend WithEvents CountryLookup As RowPro.GUI.CountryLookup


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uclUserProfileTab))
        Me.pnlUserTechnical = New System.Windows.Forms.Panel
        Me.lblARRangeData = New System.Windows.Forms.Label
        Me.lblARRangeUpper = New System.Windows.Forms.Label
        Me.lblARRangeLower = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.lblATRangeLower = New System.Windows.Forms.Label
        Me.lblATHRData = New System.Windows.Forms.Label
        Me.lblUTRangeUpper = New System.Windows.Forms.Label
        Me.lblBMI = New System.Windows.Forms.Label
        Me.lblLSRangeLower = New System.Windows.Forms.Label
        Me.lblMaxHR = New System.Windows.Forms.Label
        Me.lblUTRangeLower = New System.Windows.Forms.Label
        Me.lblClass = New System.Windows.Forms.Label
        Me.lblLSRangeUpper = New System.Windows.Forms.Label
        Me.lblClassData = New System.Windows.Forms.Label
        Me.lblHRRanges = New System.Windows.Forms.Label
        Me.lblATHR = New System.Windows.Forms.Label
        Me.lblATRangeUpper = New System.Windows.Forms.Label
        Me.lblBMIData = New System.Windows.Forms.Label
        Me.lblUTRangeData = New System.Windows.Forms.Label
        Me.lblLSRangeData = New System.Windows.Forms.Label
        Me.lblLSRange = New System.Windows.Forms.Label
        Me.lblATRangeData = New System.Windows.Forms.Label
        Me.lblMaxHRData = New System.Windows.Forms.Label
        Me.lblATRange = New System.Windows.Forms.Label
        Me.lblUTRange = New System.Windows.Forms.Label
        Me.pnlWeightUnits = New System.Windows.Forms.Panel
        Me.rdbKg = New System.Windows.Forms.RadioButton
        Me.rdbLbs = New System.Windows.Forms.RadioButton
        Me.pnlGender = New System.Windows.Forms.Panel
        Me.rdbMale = New System.Windows.Forms.RadioButton
        Me.rdbFemale = New System.Windows.Forms.RadioButton
        Me.pnlHeightUnits = New System.Windows.Forms.Panel
        Me.rdbCm = New System.Windows.Forms.RadioButton
        Me.rdbIn = New System.Windows.Forms.RadioButton
        Me.lblUserProfile = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblCityState = New System.Windows.Forms.Label
        Me.lblCountry = New System.Windows.Forms.Label
        Me.lblFirstNames = New System.Windows.Forms.Label
        Me.lblGender = New System.Windows.Forms.Label
        Me.lblSurname = New System.Windows.Forms.Label
        Me.lblHeight = New System.Windows.Forms.Label
        Me.lblWeight = New System.Windows.Forms.Label
        Me.lblBirthday = New System.Windows.Forms.Label
        Me.btnColorStudio = New System.Windows.Forms.Button
        Me.btnAdvancedHRSettings = New System.Windows.Forms.Button
        Me.nudHeight = New System.Windows.Forms.NumericUpDown
        Me.nudWeight = New System.Windows.Forms.NumericUpDown
        Me.datBirthday = New DataGridDateTimePicker
        Me.txtSurname = New System.Windows.Forms.TextBox
        Me.txtFirstNames = New System.Windows.Forms.TextBox
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.CountryLookup = New RowPro.GUI.CountryLookup
        Me.StateLookup = New RowPro.GUI.StateLookup
        Me.pnlUserTechnical.SuspendLayout()
        Me.pnlWeightUnits.SuspendLayout()
        Me.pnlGender.SuspendLayout()
        Me.pnlHeightUnits.SuspendLayout()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlUserTechnical
        '
        Me.pnlUserTechnical.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlUserTechnical.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlUserTechnical.Controls.Add(Me.lblARRangeData)
        Me.pnlUserTechnical.Controls.Add(Me.lblARRangeUpper)
        Me.pnlUserTechnical.Controls.Add(Me.lblARRangeLower)
        Me.pnlUserTechnical.Controls.Add(Me.Label33)
        Me.pnlUserTechnical.Controls.Add(Me.lblATRangeLower)
        Me.pnlUserTechnical.Controls.Add(Me.lblATHRData)
        Me.pnlUserTechnical.Controls.Add(Me.lblUTRangeUpper)
        Me.pnlUserTechnical.Controls.Add(Me.lblBMI)
        Me.pnlUserTechnical.Controls.Add(Me.lblLSRangeLower)
        Me.pnlUserTechnical.Controls.Add(Me.lblMaxHR)
        Me.pnlUserTechnical.Controls.Add(Me.lblUTRangeLower)
        Me.pnlUserTechnical.Controls.Add(Me.lblClass)
        Me.pnlUserTechnical.Controls.Add(Me.lblLSRangeUpper)
        Me.pnlUserTechnical.Controls.Add(Me.lblClassData)
        Me.pnlUserTechnical.Controls.Add(Me.lblHRRanges)
        Me.pnlUserTechnical.Controls.Add(Me.lblATHR)
        Me.pnlUserTechnical.Controls.Add(Me.lblATRangeUpper)
        Me.pnlUserTechnical.Controls.Add(Me.lblBMIData)
        Me.pnlUserTechnical.Controls.Add(Me.lblUTRangeData)
        Me.pnlUserTechnical.Controls.Add(Me.lblLSRangeData)
        Me.pnlUserTechnical.Controls.Add(Me.lblLSRange)
        Me.pnlUserTechnical.Controls.Add(Me.lblATRangeData)
        Me.pnlUserTechnical.Controls.Add(Me.lblMaxHRData)
        Me.pnlUserTechnical.Controls.Add(Me.lblATRange)
        Me.pnlUserTechnical.Controls.Add(Me.lblUTRange)
        resources.ApplyResources(Me.pnlUserTechnical, "pnlUserTechnical")
        Me.pnlUserTechnical.Name = "pnlUserTechnical"
        '
        'lblARRangeData
        '
        resources.ApplyResources(Me.lblARRangeData, "lblARRangeData")
        Me.lblARRangeData.Name = "lblARRangeData"
        '
        'lblARRangeUpper
        '
        Me.lblARRangeUpper.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lblARRangeUpper, "lblARRangeUpper")
        Me.lblARRangeUpper.Name = "lblARRangeUpper"
        '
        'lblARRangeLower
        '
        Me.lblARRangeLower.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lblARRangeLower, "lblARRangeLower")
        Me.lblARRangeLower.Name = "lblARRangeLower"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'lblATRangeLower
        '
        Me.lblATRangeLower.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lblATRangeLower, "lblATRangeLower")
        Me.lblATRangeLower.Name = "lblATRangeLower"
        '
        'lblATHRData
        '
        resources.ApplyResources(Me.lblATHRData, "lblATHRData")
        Me.lblATHRData.Name = "lblATHRData"
        '
        'lblUTRangeUpper
        '
        Me.lblUTRangeUpper.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lblUTRangeUpper, "lblUTRangeUpper")
        Me.lblUTRangeUpper.Name = "lblUTRangeUpper"
        '
        'lblBMI
        '
        resources.ApplyResources(Me.lblBMI, "lblBMI")
        Me.lblBMI.Name = "lblBMI"
        '
        'lblLSRangeLower
        '
        Me.lblLSRangeLower.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lblLSRangeLower, "lblLSRangeLower")
        Me.lblLSRangeLower.Name = "lblLSRangeLower"
        '
        'lblMaxHR
        '
        resources.ApplyResources(Me.lblMaxHR, "lblMaxHR")
        Me.lblMaxHR.Name = "lblMaxHR"
        '
        'lblUTRangeLower
        '
        Me.lblUTRangeLower.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lblUTRangeLower, "lblUTRangeLower")
        Me.lblUTRangeLower.Name = "lblUTRangeLower"
        '
        'lblClass
        '
        resources.ApplyResources(Me.lblClass, "lblClass")
        Me.lblClass.Name = "lblClass"
        '
        'lblLSRangeUpper
        '
        Me.lblLSRangeUpper.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lblLSRangeUpper, "lblLSRangeUpper")
        Me.lblLSRangeUpper.Name = "lblLSRangeUpper"
        '
        'lblClassData
        '
        resources.ApplyResources(Me.lblClassData, "lblClassData")
        Me.lblClassData.Name = "lblClassData"
        '
        'lblHRRanges
        '
        resources.ApplyResources(Me.lblHRRanges, "lblHRRanges")
        Me.lblHRRanges.Name = "lblHRRanges"
        '
        'lblATHR
        '
        resources.ApplyResources(Me.lblATHR, "lblATHR")
        Me.lblATHR.Name = "lblATHR"
        '
        'lblATRangeUpper
        '
        Me.lblATRangeUpper.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lblATRangeUpper, "lblATRangeUpper")
        Me.lblATRangeUpper.Name = "lblATRangeUpper"
        '
        'lblBMIData
        '
        resources.ApplyResources(Me.lblBMIData, "lblBMIData")
        Me.lblBMIData.Name = "lblBMIData"
        '
        'lblUTRangeData
        '
        resources.ApplyResources(Me.lblUTRangeData, "lblUTRangeData")
        Me.lblUTRangeData.Name = "lblUTRangeData"
        '
        'lblLSRangeData
        '
        resources.ApplyResources(Me.lblLSRangeData, "lblLSRangeData")
        Me.lblLSRangeData.Name = "lblLSRangeData"
        '
        'lblLSRange
        '
        resources.ApplyResources(Me.lblLSRange, "lblLSRange")
        Me.lblLSRange.Name = "lblLSRange"
        '
        'lblATRangeData
        '
        resources.ApplyResources(Me.lblATRangeData, "lblATRangeData")
        Me.lblATRangeData.Name = "lblATRangeData"
        '
        'lblMaxHRData
        '
        resources.ApplyResources(Me.lblMaxHRData, "lblMaxHRData")
        Me.lblMaxHRData.Name = "lblMaxHRData"
        '
        'lblATRange
        '
        resources.ApplyResources(Me.lblATRange, "lblATRange")
        Me.lblATRange.Name = "lblATRange"
        '
        'lblUTRange
        '
        resources.ApplyResources(Me.lblUTRange, "lblUTRange")
        Me.lblUTRange.Name = "lblUTRange"
        '
        'pnlWeightUnits
        '
        Me.pnlWeightUnits.Controls.Add(Me.rdbKg)
        Me.pnlWeightUnits.Controls.Add(Me.rdbLbs)
        resources.ApplyResources(Me.pnlWeightUnits, "pnlWeightUnits")
        Me.pnlWeightUnits.Name = "pnlWeightUnits"
        '
        'rdbKg
        '
        Me.rdbKg.Checked = True
        resources.ApplyResources(Me.rdbKg, "rdbKg")
        Me.rdbKg.Name = "rdbKg"
        Me.rdbKg.TabStop = True
        Me.rdbKg.Tag = "KG"
        '
        'rdbLbs
        '
        resources.ApplyResources(Me.rdbLbs, "rdbLbs")
        Me.rdbLbs.Name = "rdbLbs"
        Me.rdbLbs.Tag = "LB"
        '
        'pnlGender
        '
        Me.pnlGender.Controls.Add(Me.rdbMale)
        Me.pnlGender.Controls.Add(Me.rdbFemale)
        resources.ApplyResources(Me.pnlGender, "pnlGender")
        Me.pnlGender.Name = "pnlGender"
        '
        'rdbMale
        '
        resources.ApplyResources(Me.rdbMale, "rdbMale")
        Me.rdbMale.Name = "rdbMale"
        Me.rdbMale.Tag = "M"
        '
        'rdbFemale
        '
        resources.ApplyResources(Me.rdbFemale, "rdbFemale")
        Me.rdbFemale.Name = "rdbFemale"
        Me.rdbFemale.Tag = "F"
        '
        'pnlHeightUnits
        '
        Me.pnlHeightUnits.Controls.Add(Me.rdbCm)
        Me.pnlHeightUnits.Controls.Add(Me.rdbIn)
        resources.ApplyResources(Me.pnlHeightUnits, "pnlHeightUnits")
        Me.pnlHeightUnits.Name = "pnlHeightUnits"
        '
        'rdbCm
        '
        Me.rdbCm.Checked = True
        resources.ApplyResources(Me.rdbCm, "rdbCm")
        Me.rdbCm.Name = "rdbCm"
        Me.rdbCm.TabStop = True
        Me.rdbCm.Tag = "CM"
        '
        'rdbIn
        '
        resources.ApplyResources(Me.rdbIn, "rdbIn")
        Me.rdbIn.Name = "rdbIn"
        Me.rdbIn.Tag = "IN"
        '
        'lblUserProfile
        '
        resources.ApplyResources(Me.lblUserProfile, "lblUserProfile")
        Me.lblUserProfile.Name = "lblUserProfile"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'lblCityState
        '
        resources.ApplyResources(Me.lblCityState, "lblCityState")
        Me.lblCityState.Name = "lblCityState"
        '
        'lblCountry
        '
        resources.ApplyResources(Me.lblCountry, "lblCountry")
        Me.lblCountry.Name = "lblCountry"
        '
        'lblFirstNames
        '
        resources.ApplyResources(Me.lblFirstNames, "lblFirstNames")
        Me.lblFirstNames.Name = "lblFirstNames"
        '
        'lblGender
        '
        resources.ApplyResources(Me.lblGender, "lblGender")
        Me.lblGender.Name = "lblGender"
        '
        'lblSurname
        '
        resources.ApplyResources(Me.lblSurname, "lblSurname")
        Me.lblSurname.Name = "lblSurname"
        '
        'lblHeight
        '
        resources.ApplyResources(Me.lblHeight, "lblHeight")
        Me.lblHeight.Name = "lblHeight"
        '
        'lblWeight
        '
        resources.ApplyResources(Me.lblWeight, "lblWeight")
        Me.lblWeight.Name = "lblWeight"
        '
        'lblBirthday
        '
        resources.ApplyResources(Me.lblBirthday, "lblBirthday")
        Me.lblBirthday.Name = "lblBirthday"
        '
        'btnColorStudio
        '
        Me.btnColorStudio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.btnColorStudio, "btnColorStudio")
        Me.btnColorStudio.Name = "btnColorStudio"
        Me.btnColorStudio.UseVisualStyleBackColor = False
        '
        'btnAdvancedHRSettings
        '
        resources.ApplyResources(Me.btnAdvancedHRSettings, "btnAdvancedHRSettings")
        Me.btnAdvancedHRSettings.Name = "btnAdvancedHRSettings"
        Me.btnAdvancedHRSettings.UseVisualStyleBackColor = True
        '
        'nudHeight
        '
        resources.ApplyResources(Me.nudHeight, "nudHeight")
        Me.nudHeight.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudHeight.Name = "nudHeight"
        '
        'nudWeight
        '
        resources.ApplyResources(Me.nudWeight, "nudWeight")
        Me.nudWeight.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudWeight.Name = "nudWeight"
        '
        'datBirthday
        '
        Me.datBirthday.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.datBirthday, "datBirthday")
        Me.datBirthday.Name = "datBirthday"
        '
        'txtSurname
        '
        resources.ApplyResources(Me.txtSurname, "txtSurname")
        Me.txtSurname.Name = "txtSurname"
        '
        'txtFirstNames
        '
        resources.ApplyResources(Me.txtFirstNames, "txtFirstNames")
        Me.txtFirstNames.Name = "txtFirstNames"
        '
        'txtCity
        '
        resources.ApplyResources(Me.txtCity, "txtCity")
        Me.txtCity.Name = "txtCity"
        '
        'CountryLookup
        '
        Me.CountryLookup.FormattingEnabled = True
        Me.CountryLookup.Items.AddRange(New Object() {resources.GetString("CountryLookup.Items"), resources.GetString("CountryLookup.Items1"), resources.GetString("CountryLookup.Items2"), resources.GetString("CountryLookup.Items3"), resources.GetString("CountryLookup.Items4"), resources.GetString("CountryLookup.Items5"), resources.GetString("CountryLookup.Items6"), resources.GetString("CountryLookup.Items7"), resources.GetString("CountryLookup.Items8"), resources.GetString("CountryLookup.Items9"), resources.GetString("CountryLookup.Items10"), resources.GetString("CountryLookup.Items11"), resources.GetString("CountryLookup.Items12"), resources.GetString("CountryLookup.Items13"), resources.GetString("CountryLookup.Items14"), resources.GetString("CountryLookup.Items15"), resources.GetString("CountryLookup.Items16"), resources.GetString("CountryLookup.Items17"), resources.GetString("CountryLookup.Items18"), resources.GetString("CountryLookup.Items19"), resources.GetString("CountryLookup.Items20"), resources.GetString("CountryLookup.Items21"), resources.GetString("CountryLookup.Items22"), resources.GetString("CountryLookup.Items23"), resources.GetString("CountryLookup.Items24"), resources.GetString("CountryLookup.Items25"), resources.GetString("CountryLookup.Items26"), resources.GetString("CountryLookup.Items27"), resources.GetString("CountryLookup.Items28"), resources.GetString("CountryLookup.Items29"), resources.GetString("CountryLookup.Items30"), resources.GetString("CountryLookup.Items31"), resources.GetString("CountryLookup.Items32"), resources.GetString("CountryLookup.Items33"), resources.GetString("CountryLookup.Items34"), resources.GetString("CountryLookup.Items35"), resources.GetString("CountryLookup.Items36"), resources.GetString("CountryLookup.Items37"), resources.GetString("CountryLookup.Items38"), resources.GetString("CountryLookup.Items39"), resources.GetString("CountryLookup.Items40"), resources.GetString("CountryLookup.Items41"), resources.GetString("CountryLookup.Items42"), resources.GetString("CountryLookup.Items43"), resources.GetString("CountryLookup.Items44"), resources.GetString("CountryLookup.Items45"), resources.GetString("CountryLookup.Items46"), resources.GetString("CountryLookup.Items47"), resources.GetString("CountryLookup.Items48"), resources.GetString("CountryLookup.Items49"), resources.GetString("CountryLookup.Items50"), resources.GetString("CountryLookup.Items51"), resources.GetString("CountryLookup.Items52"), resources.GetString("CountryLookup.Items53"), resources.GetString("CountryLookup.Items54"), resources.GetString("CountryLookup.Items55"), resources.GetString("CountryLookup.Items56"), resources.GetString("CountryLookup.Items57"), resources.GetString("CountryLookup.Items58"), resources.GetString("CountryLookup.Items59"), resources.GetString("CountryLookup.Items60"), resources.GetString("CountryLookup.Items61"), resources.GetString("CountryLookup.Items62"), resources.GetString("CountryLookup.Items63"), resources.GetString("CountryLookup.Items64"), resources.GetString("CountryLookup.Items65"), resources.GetString("CountryLookup.Items66"), resources.GetString("CountryLookup.Items67"), resources.GetString("CountryLookup.Items68"), resources.GetString("CountryLookup.Items69"), resources.GetString("CountryLookup.Items70"), resources.GetString("CountryLookup.Items71"), resources.GetString("CountryLookup.Items72"), resources.GetString("CountryLookup.Items73"), resources.GetString("CountryLookup.Items74"), resources.GetString("CountryLookup.Items75"), resources.GetString("CountryLookup.Items76"), resources.GetString("CountryLookup.Items77"), resources.GetString("CountryLookup.Items78"), resources.GetString("CountryLookup.Items79"), resources.GetString("CountryLookup.Items80"), resources.GetString("CountryLookup.Items81"), resources.GetString("CountryLookup.Items82"), resources.GetString("CountryLookup.Items83"), resources.GetString("CountryLookup.Items84"), resources.GetString("CountryLookup.Items85"), resources.GetString("CountryLookup.Items86"), resources.GetString("CountryLookup.Items87"), resources.GetString("CountryLookup.Items88"), resources.GetString("CountryLookup.Items89"), resources.GetString("CountryLookup.Items90"), resources.GetString("CountryLookup.Items91"), resources.GetString("CountryLookup.Items92"), resources.GetString("CountryLookup.Items93"), resources.GetString("CountryLookup.Items94"), resources.GetString("CountryLookup.Items95"), resources.GetString("CountryLookup.Items96"), resources.GetString("CountryLookup.Items97"), resources.GetString("CountryLookup.Items98"), resources.GetString("CountryLookup.Items99")})
        resources.ApplyResources(Me.CountryLookup, "CountryLookup")
        Me.CountryLookup.Name = "CountryLookup"
        '
        'StateLookup
        '
        Me.StateLookup.FormattingEnabled = True
        Me.StateLookup.Items.AddRange(New Object() {resources.GetString("StateLookup.Items"), resources.GetString("StateLookup.Items1"), resources.GetString("StateLookup.Items2"), resources.GetString("StateLookup.Items3"), resources.GetString("StateLookup.Items4"), resources.GetString("StateLookup.Items5"), resources.GetString("StateLookup.Items6"), resources.GetString("StateLookup.Items7"), resources.GetString("StateLookup.Items8"), resources.GetString("StateLookup.Items9"), resources.GetString("StateLookup.Items10"), resources.GetString("StateLookup.Items11"), resources.GetString("StateLookup.Items12"), resources.GetString("StateLookup.Items13"), resources.GetString("StateLookup.Items14"), resources.GetString("StateLookup.Items15"), resources.GetString("StateLookup.Items16"), resources.GetString("StateLookup.Items17"), resources.GetString("StateLookup.Items18"), resources.GetString("StateLookup.Items19"), resources.GetString("StateLookup.Items20"), resources.GetString("StateLookup.Items21"), resources.GetString("StateLookup.Items22"), resources.GetString("StateLookup.Items23"), resources.GetString("StateLookup.Items24"), resources.GetString("StateLookup.Items25"), resources.GetString("StateLookup.Items26"), resources.GetString("StateLookup.Items27"), resources.GetString("StateLookup.Items28"), resources.GetString("StateLookup.Items29"), resources.GetString("StateLookup.Items30"), resources.GetString("StateLookup.Items31"), resources.GetString("StateLookup.Items32"), resources.GetString("StateLookup.Items33"), resources.GetString("StateLookup.Items34"), resources.GetString("StateLookup.Items35"), resources.GetString("StateLookup.Items36"), resources.GetString("StateLookup.Items37"), resources.GetString("StateLookup.Items38"), resources.GetString("StateLookup.Items39"), resources.GetString("StateLookup.Items40"), resources.GetString("StateLookup.Items41"), resources.GetString("StateLookup.Items42"), resources.GetString("StateLookup.Items43"), resources.GetString("StateLookup.Items44"), resources.GetString("StateLookup.Items45"), resources.GetString("StateLookup.Items46"), resources.GetString("StateLookup.Items47"), resources.GetString("StateLookup.Items48"), resources.GetString("StateLookup.Items49"), resources.GetString("StateLookup.Items50"), resources.GetString("StateLookup.Items51"), resources.GetString("StateLookup.Items52"), resources.GetString("StateLookup.Items53"), resources.GetString("StateLookup.Items54"), resources.GetString("StateLookup.Items55"), resources.GetString("StateLookup.Items56"), resources.GetString("StateLookup.Items57"), resources.GetString("StateLookup.Items58")})
        resources.ApplyResources(Me.StateLookup, "StateLookup")
        Me.StateLookup.Name = "StateLookup"
        '
        'uclUserProfileTab
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.StateLookup)
        Me.Controls.Add(Me.CountryLookup)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.txtFirstNames)
        Me.Controls.Add(Me.txtSurname)
        Me.Controls.Add(Me.datBirthday)
        Me.Controls.Add(Me.nudWeight)
        Me.Controls.Add(Me.nudHeight)
        Me.Controls.Add(Me.pnlUserTechnical)
        Me.Controls.Add(Me.pnlWeightUnits)
        Me.Controls.Add(Me.pnlGender)
        Me.Controls.Add(Me.pnlHeightUnits)
        Me.Controls.Add(Me.lblUserProfile)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.lblCityState)
        Me.Controls.Add(Me.lblCountry)
        Me.Controls.Add(Me.lblFirstNames)
        Me.Controls.Add(Me.lblGender)
        Me.Controls.Add(Me.lblSurname)
        Me.Controls.Add(Me.lblHeight)
        Me.Controls.Add(Me.lblWeight)
        Me.Controls.Add(Me.lblBirthday)
        Me.Controls.Add(Me.btnColorStudio)
        Me.Controls.Add(Me.btnAdvancedHRSettings)
        Me.Name = "uclUserProfileTab"
        Me.pnlUserTechnical.ResumeLayout(False)
        Me.pnlWeightUnits.ResumeLayout(False)
        Me.pnlGender.ResumeLayout(False)
        Me.pnlHeightUnits.ResumeLayout(False)
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
