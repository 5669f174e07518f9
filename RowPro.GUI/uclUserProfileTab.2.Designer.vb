Option Strict Off
Option Explicit On
Partial Class uclUserProfileTab
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnAdvancedHRSettings = New System.Windows.Forms.Button
        Me.btnDatePicker = New System.Windows.Forms.Button
        Me.txtDateOfBirth = New System.Windows.Forms.TextBox
        Me.nudWeight = New System.Windows.Forms.NumericUpDown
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
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.pnlWeightUnits = New System.Windows.Forms.Panel
        Me.rdbKg = New System.Windows.Forms.RadioButton
        Me.rdbLbs = New System.Windows.Forms.RadioButton
        Me.btnRowerStudio = New System.Windows.Forms.Button
        Me.pnlGender = New System.Windows.Forms.Panel
        Me.rdbMale = New System.Windows.Forms.RadioButton
        Me.rdbFemale = New System.Windows.Forms.RadioButton
        Me.comState = New System.Windows.Forms.ComboBox
        Me.comCountry = New System.Windows.Forms.ComboBox
        Me.nudHeight = New System.Windows.Forms.NumericUpDown
        Me.pnlHeightUnits = New System.Windows.Forms.Panel
        Me.rdbCm = New System.Windows.Forms.RadioButton
        Me.rdbIn = New System.Windows.Forms.RadioButton
        Me.txtSurname = New System.Windows.Forms.TextBox
        Me.lblUserProfile = New System.Windows.Forms.Label
        Me.txtFirstNames = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblCityState = New System.Windows.Forms.Label
        Me.lblCountry = New System.Windows.Forms.Label
        Me.lblFirstNames = New System.Windows.Forms.Label
        Me.lblGender = New System.Windows.Forms.Label
        Me.lblSurname = New System.Windows.Forms.Label
        Me.lblHeight = New System.Windows.Forms.Label
        Me.lblWeight = New System.Windows.Forms.Label
        Me.lblBirthday = New System.Windows.Forms.Label
        CType(Me.nudWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUserTechnical.SuspendLayout()
        Me.pnlWeightUnits.SuspendLayout()
        Me.pnlGender.SuspendLayout()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeightUnits.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAdvancedHRSettings
        '
        Me.btnAdvancedHRSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdvancedHRSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdvancedHRSettings.Location = New System.Drawing.Point(484, 244)
        Me.btnAdvancedHRSettings.Name = "btnAdvancedHRSettings"
        Me.btnAdvancedHRSettings.Size = New System.Drawing.Size(168, 24)
        Me.btnAdvancedHRSettings.TabIndex = 11
        Me.btnAdvancedHRSettings.Text = "Advanced HR Settings..."
        '
        'btnDatePicker
        '
        Me.btnDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDatePicker.Location = New System.Drawing.Point(196, 180)
        Me.btnDatePicker.Name = "btnDatePicker"
        Me.btnDatePicker.Size = New System.Drawing.Size(24, 20)
        Me.btnDatePicker.TabIndex = 5
        Me.btnDatePicker.Text = "...  "
        Me.btnDatePicker.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtDateOfBirth
        '
        Me.txtDateOfBirth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateOfBirth.Location = New System.Drawing.Point(92, 180)
        Me.txtDateOfBirth.Name = "txtDateOfBirth"
        Me.txtDateOfBirth.ReadOnly = True
        Me.txtDateOfBirth.Size = New System.Drawing.Size(96, 20)
        Me.txtDateOfBirth.TabIndex = 43
        Me.txtDateOfBirth.TabStop = False
        Me.txtDateOfBirth.Text = ""
        '
        'nudWeight
        '
        Me.nudWeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWeight.Location = New System.Drawing.Point(92, 244)
        Me.nudWeight.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudWeight.Name = "nudWeight"
        Me.nudWeight.Size = New System.Drawing.Size(56, 20)
        Me.nudWeight.TabIndex = 7
        Me.nudWeight.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'pnlUserTechnical
        '
        Me.pnlUserTechnical.BackColor = System.Drawing.SystemColors.ActiveCaptionText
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
        Me.pnlUserTechnical.Location = New System.Drawing.Point(364, 52)
        Me.pnlUserTechnical.Name = "pnlUserTechnical"
        Me.pnlUserTechnical.Size = New System.Drawing.Size(288, 184)
        Me.pnlUserTechnical.TabIndex = 41
        '
        'lblARRangeData
        '
        Me.lblARRangeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblARRangeData.Location = New System.Drawing.Point(144, 160)
        Me.lblARRangeData.Name = "lblARRangeData"
        Me.lblARRangeData.Size = New System.Drawing.Size(72, 16)
        Me.lblARRangeData.TabIndex = 1
        '
        'lblARRangeUpper
        '
        Me.lblARRangeUpper.BackColor = System.Drawing.Color.Red
        Me.lblARRangeUpper.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblARRangeUpper.Location = New System.Drawing.Point(248, 160)
        Me.lblARRangeUpper.Name = "lblARRangeUpper"
        Me.lblARRangeUpper.Size = New System.Drawing.Size(24, 16)
        Me.lblARRangeUpper.TabIndex = 1
        Me.lblARRangeUpper.Visible = False
        '
        'lblARRangeLower
        '
        Me.lblARRangeLower.BackColor = System.Drawing.Color.Red
        Me.lblARRangeLower.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblARRangeLower.Location = New System.Drawing.Point(216, 160)
        Me.lblARRangeLower.Name = "lblARRangeLower"
        Me.lblARRangeLower.Size = New System.Drawing.Size(24, 16)
        Me.lblARRangeLower.TabIndex = 1
        Me.lblARRangeLower.Visible = False
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(72, 160)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(64, 16)
        Me.Label33.TabIndex = 1
        Me.Label33.Text = "AR Range:"
        '
        'lblATRangeLower
        '
        Me.lblATRangeLower.BackColor = System.Drawing.Color.Red
        Me.lblATRangeLower.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblATRangeLower.Location = New System.Drawing.Point(216, 112)
        Me.lblATRangeLower.Name = "lblATRangeLower"
        Me.lblATRangeLower.Size = New System.Drawing.Size(24, 16)
        Me.lblATRangeLower.TabIndex = 1
        Me.lblATRangeLower.Visible = False
        '
        'lblATHRData
        '
        Me.lblATHRData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblATHRData.Location = New System.Drawing.Point(144, 96)
        Me.lblATHRData.Name = "lblATHRData"
        Me.lblATHRData.Size = New System.Drawing.Size(80, 16)
        Me.lblATHRData.TabIndex = 1
        '
        'lblUTRangeUpper
        '
        Me.lblUTRangeUpper.BackColor = System.Drawing.Color.Red
        Me.lblUTRangeUpper.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblUTRangeUpper.Location = New System.Drawing.Point(248, 128)
        Me.lblUTRangeUpper.Name = "lblUTRangeUpper"
        Me.lblUTRangeUpper.Size = New System.Drawing.Size(24, 16)
        Me.lblUTRangeUpper.TabIndex = 1
        Me.lblUTRangeUpper.Visible = False
        '
        'lblBMI
        '
        Me.lblBMI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBMI.Location = New System.Drawing.Point(24, 24)
        Me.lblBMI.Name = "lblBMI"
        Me.lblBMI.Size = New System.Drawing.Size(32, 16)
        Me.lblBMI.TabIndex = 1
        Me.lblBMI.Text = "BMI:"
        '
        'lblLSRangeLower
        '
        Me.lblLSRangeLower.BackColor = System.Drawing.Color.Red
        Me.lblLSRangeLower.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblLSRangeLower.Location = New System.Drawing.Point(216, 144)
        Me.lblLSRangeLower.Name = "lblLSRangeLower"
        Me.lblLSRangeLower.Size = New System.Drawing.Size(24, 16)
        Me.lblLSRangeLower.TabIndex = 1
        Me.lblLSRangeLower.Visible = False
        '
        'lblMaxHR
        '
        Me.lblMaxHR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblMaxHR.Location = New System.Drawing.Point(72, 80)
        Me.lblMaxHR.Name = "lblMaxHR"
        Me.lblMaxHR.Size = New System.Drawing.Size(56, 16)
        Me.lblMaxHR.TabIndex = 1
        Me.lblMaxHR.Text = "Max HR:"
        '
        'lblUTRangeLower
        '
        Me.lblUTRangeLower.BackColor = System.Drawing.Color.Red
        Me.lblUTRangeLower.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblUTRangeLower.Location = New System.Drawing.Point(216, 128)
        Me.lblUTRangeLower.Name = "lblUTRangeLower"
        Me.lblUTRangeLower.Size = New System.Drawing.Size(24, 16)
        Me.lblUTRangeLower.TabIndex = 1
        Me.lblUTRangeLower.Visible = False
        '
        'lblClass
        '
        Me.lblClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblClass.Location = New System.Drawing.Point(24, 8)
        Me.lblClass.Name = "lblClass"
        Me.lblClass.Size = New System.Drawing.Size(40, 16)
        Me.lblClass.TabIndex = 1
        Me.lblClass.Text = "Class:"
        '
        'lblLSRangeUpper
        '
        Me.lblLSRangeUpper.BackColor = System.Drawing.Color.Red
        Me.lblLSRangeUpper.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblLSRangeUpper.Location = New System.Drawing.Point(248, 144)
        Me.lblLSRangeUpper.Name = "lblLSRangeUpper"
        Me.lblLSRangeUpper.Size = New System.Drawing.Size(24, 16)
        Me.lblLSRangeUpper.TabIndex = 1
        Me.lblLSRangeUpper.Visible = False
        '
        'lblClassData
        '
        Me.lblClassData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblClassData.Location = New System.Drawing.Point(80, 8)
        Me.lblClassData.Name = "lblClassData"
        Me.lblClassData.Size = New System.Drawing.Size(192, 16)
        Me.lblClassData.TabIndex = 0
        '
        'lblHRRanges
        '
        Me.lblHRRanges.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHRRanges.Location = New System.Drawing.Point(24, 56)
        Me.lblHRRanges.Name = "lblHRRanges"
        Me.lblHRRanges.Size = New System.Drawing.Size(248, 16)
        Me.lblHRRanges.TabIndex = 1
        Me.lblHRRanges.Text = "Heartrate Ranges"
        '
        'lblATHR
        '
        Me.lblATHR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblATHR.Location = New System.Drawing.Point(72, 96)
        Me.lblATHR.Name = "lblATHR"
        Me.lblATHR.Size = New System.Drawing.Size(56, 16)
        Me.lblATHR.TabIndex = 1
        Me.lblATHR.Text = "AT HR:"
        '
        'lblATRangeUpper
        '
        Me.lblATRangeUpper.BackColor = System.Drawing.Color.Red
        Me.lblATRangeUpper.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblATRangeUpper.Location = New System.Drawing.Point(248, 112)
        Me.lblATRangeUpper.Name = "lblATRangeUpper"
        Me.lblATRangeUpper.Size = New System.Drawing.Size(24, 16)
        Me.lblATRangeUpper.TabIndex = 1
        Me.lblATRangeUpper.Visible = False
        '
        'lblBMIData
        '
        Me.lblBMIData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBMIData.Location = New System.Drawing.Point(80, 24)
        Me.lblBMIData.Name = "lblBMIData"
        Me.lblBMIData.Size = New System.Drawing.Size(192, 16)
        Me.lblBMIData.TabIndex = 0
        '
        'lblUTRangeData
        '
        Me.lblUTRangeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUTRangeData.Location = New System.Drawing.Point(144, 128)
        Me.lblUTRangeData.Name = "lblUTRangeData"
        Me.lblUTRangeData.Size = New System.Drawing.Size(80, 16)
        Me.lblUTRangeData.TabIndex = 1
        '
        'lblLSRangeData
        '
        Me.lblLSRangeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLSRangeData.Location = New System.Drawing.Point(144, 144)
        Me.lblLSRangeData.Name = "lblLSRangeData"
        Me.lblLSRangeData.Size = New System.Drawing.Size(80, 16)
        Me.lblLSRangeData.TabIndex = 1
        '
        'lblLSRange
        '
        Me.lblLSRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLSRange.Location = New System.Drawing.Point(72, 144)
        Me.lblLSRange.Name = "lblLSRange"
        Me.lblLSRange.Size = New System.Drawing.Size(64, 16)
        Me.lblLSRange.TabIndex = 1
        Me.lblLSRange.Text = "LS Range:"
        '
        'lblATRangeData
        '
        Me.lblATRangeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblATRangeData.Location = New System.Drawing.Point(144, 112)
        Me.lblATRangeData.Name = "lblATRangeData"
        Me.lblATRangeData.Size = New System.Drawing.Size(80, 16)
        Me.lblATRangeData.TabIndex = 1
        '
        'lblMaxHRData
        '
        Me.lblMaxHRData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblMaxHRData.Location = New System.Drawing.Point(144, 80)
        Me.lblMaxHRData.Name = "lblMaxHRData"
        Me.lblMaxHRData.Size = New System.Drawing.Size(80, 16)
        Me.lblMaxHRData.TabIndex = 1
        '
        'lblATRange
        '
        Me.lblATRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblATRange.Location = New System.Drawing.Point(72, 112)
        Me.lblATRange.Name = "lblATRange"
        Me.lblATRange.Size = New System.Drawing.Size(56, 16)
        Me.lblATRange.TabIndex = 1
        Me.lblATRange.Text = "AT Range:"
        '
        'lblUTRange
        '
        Me.lblUTRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUTRange.Location = New System.Drawing.Point(72, 128)
        Me.lblUTRange.Name = "lblUTRange"
        Me.lblUTRange.Size = New System.Drawing.Size(64, 16)
        Me.lblUTRange.TabIndex = 1
        Me.lblUTRange.Text = "UT Range:"
        '
        'txtCity
        '
        Me.txtCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(92, 116)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(136, 20)
        Me.txtCity.TabIndex = 2
        Me.txtCity.Text = ""
        '
        'pnlWeightUnits
        '
        Me.pnlWeightUnits.Controls.Add(Me.rdbKg)
        Me.pnlWeightUnits.Controls.Add(Me.rdbLbs)
        Me.pnlWeightUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlWeightUnits.Location = New System.Drawing.Point(164, 244)
        Me.pnlWeightUnits.Name = "pnlWeightUnits"
        Me.pnlWeightUnits.Size = New System.Drawing.Size(128, 24)
        Me.pnlWeightUnits.TabIndex = 8
        '
        'rdbKg
        '
        Me.rdbKg.Checked = True
        Me.rdbKg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbKg.Location = New System.Drawing.Point(8, 0)
        Me.rdbKg.Name = "rdbKg"
        Me.rdbKg.Size = New System.Drawing.Size(48, 24)
        Me.rdbKg.TabIndex = 0
        Me.rdbKg.TabStop = True
        Me.rdbKg.Tag = "KG"
        Me.rdbKg.Text = "kg"
        '
        'rdbLbs
        '
        Me.rdbLbs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbLbs.Location = New System.Drawing.Point(64, 0)
        Me.rdbLbs.Name = "rdbLbs"
        Me.rdbLbs.Size = New System.Drawing.Size(64, 24)
        Me.rdbLbs.TabIndex = 1
        Me.rdbLbs.Tag = "LB"
        Me.rdbLbs.Text = "lbs"
        '
        'btnRowerStudio
        '
        Me.btnRowerStudio.BackColor = System.Drawing.Color.LightCoral
        Me.btnRowerStudio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRowerStudio.Location = New System.Drawing.Point(364, 300)
        Me.btnRowerStudio.Name = "btnRowerStudio"
        Me.btnRowerStudio.Size = New System.Drawing.Size(288, 32)
        Me.btnRowerStudio.TabIndex = 12
        Me.btnRowerStudio.Text = "Color Studio"
        '
        'pnlGender
        '
        Me.pnlGender.Controls.Add(Me.rdbMale)
        Me.pnlGender.Controls.Add(Me.rdbFemale)
        Me.pnlGender.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlGender.Location = New System.Drawing.Point(92, 212)
        Me.pnlGender.Name = "pnlGender"
        Me.pnlGender.Size = New System.Drawing.Size(128, 24)
        Me.pnlGender.TabIndex = 6
        '
        'rdbMale
        '
        Me.rdbMale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbMale.Location = New System.Drawing.Point(8, 0)
        Me.rdbMale.Name = "rdbMale"
        Me.rdbMale.Size = New System.Drawing.Size(48, 24)
        Me.rdbMale.TabIndex = 0
        Me.rdbMale.Tag = "M"
        Me.rdbMale.Text = "Male"
        '
        'rdbFemale
        '
        Me.rdbFemale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbFemale.Location = New System.Drawing.Point(64, 0)
        Me.rdbFemale.Name = "rdbFemale"
        Me.rdbFemale.Size = New System.Drawing.Size(64, 24)
        Me.rdbFemale.TabIndex = 1
        Me.rdbFemale.Tag = "F"
        Me.rdbFemale.Text = "Female"
        '
        'comState
        '
        Me.comState.DropDownWidth = 56
        Me.comState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comState.Items.AddRange(New Object() {"", "AL", "AK", "AS", "AZ", "AR", "CA", "CO", "CT", "DE", "DC", "FM", "FL", "GA", "GU", "HI", "ID", "IL", "IN", "IA", "KS", "KY", "LA", "ME", "MH", "MD", "MA", "MI", "MN", "MS", "MO", "MT", "NE", "NV", "NH", "NJ", "NM", "NY", "NC", "ND", "MP", "OH", "OK", "OR", "PW", "PA", "PR", "RI", "SC", "SD", "TN", "TX", "UT", "VT", "VI", "VA", "WA", "WV", "WI", "WY"})
        Me.comState.Location = New System.Drawing.Point(236, 116)
        Me.comState.MaxLength = 3
        Me.comState.Name = "comState"
        Me.comState.Size = New System.Drawing.Size(72, 21)
        Me.comState.TabIndex = 3
        '
        'comCountry
        '
        Me.comCountry.DropDownWidth = 208
        Me.comCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comCountry.Items.AddRange(New Object() {"", "Afghanistan", "Argentina", "Australia", "Austria", "Bahamas", "Barbados", "Belarus", "Belgium", "Bolivia", "Bosnia and Herzegovina", "Brazil", "Brunei Darussalam", "Bulgaria", "Canada", "Cape Verde", "Chile", "China", "Colombia", "Costa Rica", "Croatia", "Cyprus", "Czech Republic", "Denmark", "Dominican Republic", "Ecuador", "Egypt", "El Salvador", "Estonia", "Finland", "France", "French Polynesia", "Germany", "Ghana", "Greece", "Guadeloupe", "Guatemala", "Honduras", "Hungary", "Iceland", "India", "Indonesia", "Iran", "Ireland", "Israel", "Italy", "Jamaica", "Japan", "Jordan", "Kazakstan", "Kuwait", "Latvia", "Lebanon", "Lithuania", "Luxembourg", "Macedonia", "Malaysia", "Malta", "Mexico", "Moldova", "Namibia", "Netherlands", "Netherlands Antilles", "New Zealand", "North Korea", "Norway", "Oman", "Pakistan", "Panama", "Paraguay", "Peru", "Philippines", "Poland", "Portugal", "Puerto Rico", "Reunion", "Romania", "Russia", "Saudi Arabia", "Singapore", "Slovakia", "Slovenia", "South Africa", "South Korea", "Spain", "Sri Lanka", "Sweden", "Switzerland", "Taiwan", "Thailand", "Trinidad and Tobago", "Turkey", "Ukraine", "United Arab Emirates", "United Kingdom", "United States", "Uruguay", "Venezuela", "Viet Nam", "Yugoslavia", "Zimbabwe"})
        Me.comCountry.Location = New System.Drawing.Point(92, 148)
        Me.comCountry.Name = "comCountry"
        Me.comCountry.Size = New System.Drawing.Size(216, 21)
        Me.comCountry.TabIndex = 4
        '
        'nudHeight
        '
        Me.nudHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudHeight.Location = New System.Drawing.Point(92, 276)
        Me.nudHeight.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudHeight.Name = "nudHeight"
        Me.nudHeight.Size = New System.Drawing.Size(56, 20)
        Me.nudHeight.TabIndex = 9
        Me.nudHeight.Value = New Decimal(New Integer() {170, 0, 0, 0})
        '
        'pnlHeightUnits
        '
        Me.pnlHeightUnits.Controls.Add(Me.rdbCm)
        Me.pnlHeightUnits.Controls.Add(Me.rdbIn)
        Me.pnlHeightUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlHeightUnits.Location = New System.Drawing.Point(164, 276)
        Me.pnlHeightUnits.Name = "pnlHeightUnits"
        Me.pnlHeightUnits.Size = New System.Drawing.Size(128, 24)
        Me.pnlHeightUnits.TabIndex = 10
        '
        'rdbCm
        '
        Me.rdbCm.Checked = True
        Me.rdbCm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbCm.Location = New System.Drawing.Point(8, 0)
        Me.rdbCm.Name = "rdbCm"
        Me.rdbCm.Size = New System.Drawing.Size(48, 24)
        Me.rdbCm.TabIndex = 0
        Me.rdbCm.TabStop = True
        Me.rdbCm.Tag = "CM"
        Me.rdbCm.Text = "cm"
        '
        'rdbIn
        '
        Me.rdbIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbIn.Location = New System.Drawing.Point(64, 0)
        Me.rdbIn.Name = "rdbIn"
        Me.rdbIn.Size = New System.Drawing.Size(64, 24)
        Me.rdbIn.TabIndex = 1
        Me.rdbIn.Tag = "IN"
        Me.rdbIn.Text = "in"
        '
        'txtSurname
        '
        Me.txtSurname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurname.Location = New System.Drawing.Point(92, 52)
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.Size = New System.Drawing.Size(216, 20)
        Me.txtSurname.TabIndex = 0
        Me.txtSurname.Text = ""
        '
        'lblUserProfile
        '
        Me.lblUserProfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserProfile.Location = New System.Drawing.Point(364, 20)
        Me.lblUserProfile.Name = "lblUserProfile"
        Me.lblUserProfile.Size = New System.Drawing.Size(104, 16)
        Me.lblUserProfile.TabIndex = 25
        Me.lblUserProfile.Text = "User Profile"
        '
        'txtFirstNames
        '
        Me.txtFirstNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstNames.Location = New System.Drawing.Point(92, 84)
        Me.txtFirstNames.Name = "txtFirstNames"
        Me.txtFirstNames.Size = New System.Drawing.Size(216, 20)
        Me.txtFirstNames.TabIndex = 1
        Me.txtFirstNames.Text = ""
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(20, 20)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(144, 24)
        Me.Label29.TabIndex = 20
        Me.Label29.Text = "User Information"
        '
        'lblCityState
        '
        Me.lblCityState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCityState.Location = New System.Drawing.Point(20, 116)
        Me.lblCityState.Name = "lblCityState"
        Me.lblCityState.Size = New System.Drawing.Size(88, 16)
        Me.lblCityState.TabIndex = 22
        Me.lblCityState.Text = "City / State:"
        '
        'lblCountry
        '
        Me.lblCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountry.Location = New System.Drawing.Point(20, 148)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(88, 16)
        Me.lblCountry.TabIndex = 28
        Me.lblCountry.Text = "Country:"
        '
        'lblFirstNames
        '
        Me.lblFirstNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstNames.Location = New System.Drawing.Point(20, 84)
        Me.lblFirstNames.Name = "lblFirstNames"
        Me.lblFirstNames.Size = New System.Drawing.Size(88, 16)
        Me.lblFirstNames.TabIndex = 26
        Me.lblFirstNames.Text = "First Name:"
        '
        'lblGender
        '
        Me.lblGender.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGender.Location = New System.Drawing.Point(20, 212)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.Size = New System.Drawing.Size(88, 16)
        Me.lblGender.TabIndex = 23
        Me.lblGender.Text = "Gender:"
        '
        'lblSurname
        '
        Me.lblSurname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSurname.Location = New System.Drawing.Point(20, 52)
        Me.lblSurname.Name = "lblSurname"
        Me.lblSurname.Size = New System.Drawing.Size(88, 16)
        Me.lblSurname.TabIndex = 21
        Me.lblSurname.Text = "Surname:"
        '
        'lblHeight
        '
        Me.lblHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeight.Location = New System.Drawing.Point(20, 276)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(88, 16)
        Me.lblHeight.TabIndex = 30
        Me.lblHeight.Text = "Height:"
        '
        'lblWeight
        '
        Me.lblWeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeight.Location = New System.Drawing.Point(20, 244)
        Me.lblWeight.Name = "lblWeight"
        Me.lblWeight.Size = New System.Drawing.Size(88, 16)
        Me.lblWeight.TabIndex = 27
        Me.lblWeight.Text = "Weight:"
        '
        'lblBirthday
        '
        Me.lblBirthday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBirthday.Location = New System.Drawing.Point(20, 180)
        Me.lblBirthday.Name = "lblBirthday"
        Me.lblBirthday.Size = New System.Drawing.Size(88, 16)
        Me.lblBirthday.TabIndex = 29
        Me.lblBirthday.Text = "Date of Birth:"
        '
        'uclUserProfileTab
        '
        Me.Controls.Add(Me.btnAdvancedHRSettings)
        Me.Controls.Add(Me.btnDatePicker)
        Me.Controls.Add(Me.txtDateOfBirth)
        Me.Controls.Add(Me.nudWeight)
        Me.Controls.Add(Me.pnlUserTechnical)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.pnlWeightUnits)
        Me.Controls.Add(Me.btnRowerStudio)
        Me.Controls.Add(Me.pnlGender)
        Me.Controls.Add(Me.comState)
        Me.Controls.Add(Me.comCountry)
        Me.Controls.Add(Me.nudHeight)
        Me.Controls.Add(Me.pnlHeightUnits)
        Me.Controls.Add(Me.txtSurname)
        Me.Controls.Add(Me.lblUserProfile)
        Me.Controls.Add(Me.txtFirstNames)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.lblCityState)
        Me.Controls.Add(Me.lblCountry)
        Me.Controls.Add(Me.lblFirstNames)
        Me.Controls.Add(Me.lblGender)
        Me.Controls.Add(Me.lblSurname)
        Me.Controls.Add(Me.lblHeight)
        Me.Controls.Add(Me.lblWeight)
        Me.Controls.Add(Me.lblBirthday)
        Me.Name = "uclUserProfileTab"
        Me.Size = New System.Drawing.Size(672, 352)
        CType(Me.nudWeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUserTechnical.ResumeLayout(False)
        Me.pnlWeightUnits.ResumeLayout(False)
        Me.pnlGender.ResumeLayout(False)
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeightUnits.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnDatePicker As System.Windows.Forms.Button
    Friend WithEvents txtDateOfBirth As System.Windows.Forms.TextBox
    Friend WithEvents btnRowerStudio As System.Windows.Forms.Button
    Friend WithEvents comState As System.Windows.Forms.ComboBox
    Friend WithEvents comCountry As System.Windows.Forms.ComboBox

End Class
