Partial Public Class frmCustomSessionStudio
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCustomSessionStudio))
        Me.OptEasy = New System.Windows.Forms.RadioButton
        Me.Label44 = New System.Windows.Forms.Label
        Me.ChkPaceTrgt = New System.Windows.Forms.CheckBox
        Me.DGrIntervals = New System.Windows.Forms.DataGrid
        Me.LabPace2 = New System.Windows.Forms.Label
        Me.BtnAdd = New System.Windows.Forms.Button
        Me.OptModern = New System.Windows.Forms.RadioButton
        Me.PanStyle = New System.Windows.Forms.Panel
        Me.chkChallengeMode = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.OptFreestyle = New System.Windows.Forms.RadioButton
        Me.OptClassic = New System.Windows.Forms.RadioButton
        Me.PanIntervals = New System.Windows.Forms.Panel
        Me.LblRecTarget = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.LblActive = New System.Windows.Forms.Label
        Me.LblRecovery = New System.Windows.Forms.Label
        Me.PanTotals = New System.Windows.Forms.Panel
        Me.LblActiveTotal = New System.Windows.Forms.Label
        Me.LblRecoveryTotal = New System.Windows.Forms.Label
        Me.LabIntervals = New System.Windows.Forms.Label
        Me.BtnFill = New System.Windows.Forms.Button
        Me.BtnDown = New System.Windows.Forms.Button
        Me.BtnUp = New System.Windows.Forms.Button
        Me.BtnRemove = New System.Windows.Forms.Button
        Me.TxtSplits = New System.Windows.Forms.TextBox
        Me.OptDistance = New System.Windows.Forms.RadioButton
        Me.OptTime = New System.Windows.Forms.RadioButton
        Me.ChkSPMTrgt = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.LblDuration = New System.Windows.Forms.Label
        Me.OptMeter2 = New System.Windows.Forms.RadioButton
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.PanWorkLevels = New System.Windows.Forms.Panel
        Me.lblPace0 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.LabHR = New System.Windows.Forms.Label
        Me.LabPace = New System.Windows.Forms.Label
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.lblPace6 = New System.Windows.Forms.Label
        Me.TxtLevel6 = New System.Windows.Forms.TextBox
        Me.TxtSPM6 = New System.Windows.Forms.TextBox
        Me.TxtPace6 = New System.Windows.Forms.TextBox
        Me.LblLevel6 = New System.Windows.Forms.Label
        Me.TxtHR6 = New System.Windows.Forms.TextBox
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.lblPace7 = New System.Windows.Forms.Label
        Me.TxtLevel7 = New System.Windows.Forms.TextBox
        Me.TxtSPM7 = New System.Windows.Forms.TextBox
        Me.TxtPace7 = New System.Windows.Forms.TextBox
        Me.LblLevel7 = New System.Windows.Forms.Label
        Me.TxtHR7 = New System.Windows.Forms.TextBox
        Me.OptWatts2 = New System.Windows.Forms.RadioButton
        Me.OptCals2 = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.ChkSPM = New System.Windows.Forms.CheckBox
        Me.ChkHR = New System.Windows.Forms.CheckBox
        Me.ChkPace = New System.Windows.Forms.CheckBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TxtLevel0 = New System.Windows.Forms.TextBox
        Me.TxtLevel1 = New System.Windows.Forms.TextBox
        Me.TxtLevel2 = New System.Windows.Forms.TextBox
        Me.TxtLevel3 = New System.Windows.Forms.TextBox
        Me.TxtLevel4 = New System.Windows.Forms.TextBox
        Me.TxtLevel5 = New System.Windows.Forms.TextBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.lblPace5 = New System.Windows.Forms.Label
        Me.TxtSPM5 = New System.Windows.Forms.TextBox
        Me.TxtPace5 = New System.Windows.Forms.TextBox
        Me.LblLevel5 = New System.Windows.Forms.Label
        Me.TxtHR5 = New System.Windows.Forms.TextBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.lblPace4 = New System.Windows.Forms.Label
        Me.TxtSPM4 = New System.Windows.Forms.TextBox
        Me.LblLevel4 = New System.Windows.Forms.Label
        Me.TxtHR4 = New System.Windows.Forms.TextBox
        Me.TxtPace4 = New System.Windows.Forms.TextBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.lblPace3 = New System.Windows.Forms.Label
        Me.TxtSPM3 = New System.Windows.Forms.TextBox
        Me.TxtHR3 = New System.Windows.Forms.TextBox
        Me.LblLevel3 = New System.Windows.Forms.Label
        Me.TxtPace3 = New System.Windows.Forms.TextBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.lblPace2 = New System.Windows.Forms.Label
        Me.TxtSPM2 = New System.Windows.Forms.TextBox
        Me.TxtHR2 = New System.Windows.Forms.TextBox
        Me.LblLevel2 = New System.Windows.Forms.Label
        Me.TxtPace2 = New System.Windows.Forms.TextBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.lblPace1 = New System.Windows.Forms.Label
        Me.TxtPace1 = New System.Windows.Forms.TextBox
        Me.TxtHR1 = New System.Windows.Forms.TextBox
        Me.LblLevel1 = New System.Windows.Forms.Label
        Me.TxtSPM1 = New System.Windows.Forms.TextBox
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.LblLevel0 = New System.Windows.Forms.Label
        Me.TxtPace0 = New System.Windows.Forms.TextBox
        Me.TxtHR0 = New System.Windows.Forms.TextBox
        Me.TxtSPM0 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.TabPage0 = New System.Windows.Forms.TabPage
        Me.lblActiveX = New System.Windows.Forms.Label
        Me.LabSplitDuration = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.TxtActive = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TxtName = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.OptWatts = New System.Windows.Forms.RadioButton
        Me.OptCals = New System.Windows.Forms.RadioButton
        Me.ChkHRTrgt = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.TxtReps = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TxtHR8 = New System.Windows.Forms.TextBox
        Me.TxtPace9 = New System.Windows.Forms.TextBox
        Me.TxtPace8 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.TabSessionType = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lblRecoveryX = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtRecovery = New System.Windows.Forms.TextBox
        Me.OptRest = New System.Windows.Forms.RadioButton
        Me.DateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.PanTargets = New System.Windows.Forms.Panel
        Me.lblPace8 = New System.Windows.Forms.Label
        Me.lblPace9 = New System.Windows.Forms.Label
        Me.TxtSPM8 = New System.Windows.Forms.TextBox
        Me.TxtSPM9 = New System.Windows.Forms.TextBox
        Me.TxtHR9 = New System.Windows.Forms.TextBox
        Me.OptMeter = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.LblRecoveryDuration = New System.Windows.Forms.Label
        Me.NumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.CmbLevel = New System.Windows.Forms.ComboBox
        CType(Me.DGrIntervals, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanStyle.SuspendLayout()
        Me.PanIntervals.SuspendLayout()
        Me.PanTotals.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.PanWorkLevels.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.TabPage0.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabSessionType.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PanTargets.SuspendLayout()
        CType(Me.NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OptEasy
        '
        Me.OptEasy.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptEasy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptEasy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptEasy.Location = New System.Drawing.Point(542, 132)
        Me.OptEasy.Name = "OptEasy"
        Me.OptEasy.Size = New System.Drawing.Size(40, 21)
        Me.OptEasy.TabIndex = 0
        Me.OptEasy.Text = "Easy"
        Me.OptEasy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(12, 2)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(80, 16)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "Totals"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkPaceTrgt
        '
        Me.ChkPaceTrgt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkPaceTrgt.Location = New System.Drawing.Point(88, 96)
        Me.ChkPaceTrgt.Name = "ChkPaceTrgt"
        Me.ChkPaceTrgt.Size = New System.Drawing.Size(58, 20)
        Me.ChkPaceTrgt.TabIndex = 6
        Me.ChkPaceTrgt.Text = "Pace"
        '
        'DGrIntervals
        '
        Me.DGrIntervals.AllowSorting = False
        Me.DGrIntervals.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGrIntervals.CaptionFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGrIntervals.CaptionVisible = False
        Me.DGrIntervals.CausesValidation = False
        Me.DGrIntervals.ColumnHeadersVisible = False
        Me.DGrIntervals.DataMember = ""
        Me.DGrIntervals.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGrIntervals.HeaderBackColor = System.Drawing.Color.LightSteelBlue
        Me.DGrIntervals.HeaderFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGrIntervals.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DGrIntervals.Location = New System.Drawing.Point(2, 44)
        Me.DGrIntervals.Name = "DGrIntervals"
        Me.DGrIntervals.PreferredRowHeight = 10
        Me.DGrIntervals.ReadOnly = True
        Me.DGrIntervals.RowHeaderWidth = 10
        Me.DGrIntervals.Size = New System.Drawing.Size(290, 344)
        Me.DGrIntervals.TabIndex = 8
        '
        'LabPace2
        '
        Me.LabPace2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPace2.Location = New System.Drawing.Point(88, 192)
        Me.LabPace2.Name = "LabPace2"
        Me.LabPace2.Size = New System.Drawing.Size(56, 20)
        Me.LabPace2.TabIndex = 10
        Me.LabPace2.Text = "/500m"
        Me.LabPace2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BtnAdd
        '
        Me.BtnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdd.Location = New System.Drawing.Point(306, 146)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(64, 24)
        Me.BtnAdd.TabIndex = 0
        Me.BtnAdd.Text = "Insert"
        '
        'OptModern
        '
        Me.OptModern.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptModern.Checked = True
        Me.OptModern.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptModern.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptModern.Location = New System.Drawing.Point(116, 6)
        Me.OptModern.Name = "OptModern"
        Me.OptModern.Size = New System.Drawing.Size(58, 20)
        Me.OptModern.TabIndex = 0
        Me.OptModern.TabStop = True
        Me.OptModern.Text = "Easy"
        Me.OptModern.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanStyle
        '
        Me.PanStyle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PanStyle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanStyle.Controls.Add(Me.chkChallengeMode)
        Me.PanStyle.Controls.Add(Me.Label2)
        Me.PanStyle.Controls.Add(Me.OptFreestyle)
        Me.PanStyle.Controls.Add(Me.OptClassic)
        Me.PanStyle.Controls.Add(Me.OptModern)
        Me.PanStyle.Location = New System.Drawing.Point(24, 32)
        Me.PanStyle.Name = "PanStyle"
        Me.PanStyle.Size = New System.Drawing.Size(256, 48)
        Me.PanStyle.TabIndex = 13
        '
        'chkChallengeMode
        '
        Me.chkChallengeMode.Enabled = False
        Me.chkChallengeMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChallengeMode.Location = New System.Drawing.Point(120, 28)
        Me.chkChallengeMode.Name = "chkChallengeMode"
        Me.chkChallengeMode.Size = New System.Drawing.Size(112, 16)
        Me.chkChallengeMode.TabIndex = 4
        Me.chkChallengeMode.Text = "Challenge Mode"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Rests:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptFreestyle
        '
        Me.OptFreestyle.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptFreestyle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptFreestyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptFreestyle.Location = New System.Drawing.Point(174, 6)
        Me.OptFreestyle.Name = "OptFreestyle"
        Me.OptFreestyle.Size = New System.Drawing.Size(60, 20)
        Me.OptFreestyle.TabIndex = 0
        Me.OptFreestyle.Text = "None"
        Me.OptFreestyle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptClassic
        '
        Me.OptClassic.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptClassic.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptClassic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptClassic.Location = New System.Drawing.Point(56, 6)
        Me.OptClassic.Name = "OptClassic"
        Me.OptClassic.Size = New System.Drawing.Size(60, 20)
        Me.OptClassic.TabIndex = 0
        Me.OptClassic.Text = "Stop"
        Me.OptClassic.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanIntervals
        '
        Me.PanIntervals.BackColor = System.Drawing.SystemColors.Control
        Me.PanIntervals.Controls.Add(Me.LblRecTarget)
        Me.PanIntervals.Controls.Add(Me.Label10)
        Me.PanIntervals.Controls.Add(Me.Label9)
        Me.PanIntervals.Controls.Add(Me.LblActive)
        Me.PanIntervals.Controls.Add(Me.LblRecovery)
        Me.PanIntervals.Controls.Add(Me.PanTotals)
        Me.PanIntervals.Controls.Add(Me.DGrIntervals)
        Me.PanIntervals.Controls.Add(Me.LabIntervals)
        Me.PanIntervals.Controls.Add(Me.BtnFill)
        Me.PanIntervals.Controls.Add(Me.BtnDown)
        Me.PanIntervals.Controls.Add(Me.BtnUp)
        Me.PanIntervals.Controls.Add(Me.BtnAdd)
        Me.PanIntervals.Controls.Add(Me.BtnRemove)
        Me.PanIntervals.Location = New System.Drawing.Point(312, 30)
        Me.PanIntervals.Name = "PanIntervals"
        Me.PanIntervals.Size = New System.Drawing.Size(380, 424)
        Me.PanIntervals.TabIndex = 7
        '
        'LblRecTarget
        '
        Me.LblRecTarget.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblRecTarget.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRecTarget.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRecTarget.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblRecTarget.Location = New System.Drawing.Point(169, 24)
        Me.LblRecTarget.Name = "LblRecTarget"
        Me.LblRecTarget.Size = New System.Drawing.Size(60, 20)
        Me.LblRecTarget.TabIndex = 9
        Me.LblRecTarget.Text = "Target"
        Me.LblRecTarget.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(2, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 20)
        Me.Label10.TabIndex = 9
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(49, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 20)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Target"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblActive
        '
        Me.LblActive.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblActive.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblActive.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblActive.Location = New System.Drawing.Point(109, 24)
        Me.LblActive.Name = "LblActive"
        Me.LblActive.Size = New System.Drawing.Size(60, 20)
        Me.LblActive.TabIndex = 9
        Me.LblActive.Text = "Active"
        Me.LblActive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblRecovery
        '
        Me.LblRecovery.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblRecovery.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRecovery.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRecovery.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblRecovery.Location = New System.Drawing.Point(229, 24)
        Me.LblRecovery.Name = "LblRecovery"
        Me.LblRecovery.Size = New System.Drawing.Size(63, 20)
        Me.LblRecovery.TabIndex = 9
        Me.LblRecovery.Text = "Rest"
        Me.LblRecovery.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanTotals
        '
        Me.PanTotals.BackColor = System.Drawing.SystemColors.Window
        Me.PanTotals.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanTotals.Controls.Add(Me.Label44)
        Me.PanTotals.Controls.Add(Me.LblActiveTotal)
        Me.PanTotals.Controls.Add(Me.LblRecoveryTotal)
        Me.PanTotals.Location = New System.Drawing.Point(2, 386)
        Me.PanTotals.Name = "PanTotals"
        Me.PanTotals.Size = New System.Drawing.Size(290, 22)
        Me.PanTotals.TabIndex = 10
        '
        'LblActiveTotal
        '
        Me.LblActiveTotal.BackColor = System.Drawing.Color.Transparent
        Me.LblActiveTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblActiveTotal.Location = New System.Drawing.Point(102, 2)
        Me.LblActiveTotal.Name = "LblActiveTotal"
        Me.LblActiveTotal.Size = New System.Drawing.Size(60, 16)
        Me.LblActiveTotal.TabIndex = 2
        Me.LblActiveTotal.Text = "60:00"
        Me.LblActiveTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblRecoveryTotal
        '
        Me.LblRecoveryTotal.BackColor = System.Drawing.Color.Transparent
        Me.LblRecoveryTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRecoveryTotal.Location = New System.Drawing.Point(232, 2)
        Me.LblRecoveryTotal.Name = "LblRecoveryTotal"
        Me.LblRecoveryTotal.Size = New System.Drawing.Size(50, 16)
        Me.LblRecoveryTotal.TabIndex = 2
        Me.LblRecoveryTotal.Text = "60:00"
        Me.LblRecoveryTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabIntervals
        '
        Me.LabIntervals.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LabIntervals.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabIntervals.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabIntervals.Location = New System.Drawing.Point(2, 2)
        Me.LabIntervals.Name = "LabIntervals"
        Me.LabIntervals.Size = New System.Drawing.Size(290, 22)
        Me.LabIntervals.TabIndex = 9
        Me.LabIntervals.Text = "Intervals"
        Me.LabIntervals.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnFill
        '
        Me.BtnFill.Enabled = False
        Me.BtnFill.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnFill.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFill.Location = New System.Drawing.Point(306, 210)
        Me.BtnFill.Name = "BtnFill"
        Me.BtnFill.Size = New System.Drawing.Size(64, 24)
        Me.BtnFill.TabIndex = 0
        Me.BtnFill.Text = "Fill Down"
        '
        'BtnDown
        '
        Me.BtnDown.Enabled = False
        Me.BtnDown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDown.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDown.Location = New System.Drawing.Point(306, 114)
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.Size = New System.Drawing.Size(64, 24)
        Me.BtnDown.TabIndex = 0
        Me.BtnDown.Text = "Down"
        '
        'BtnUp
        '
        Me.BtnUp.Enabled = False
        Me.BtnUp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnUp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUp.Location = New System.Drawing.Point(306, 82)
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Size = New System.Drawing.Size(64, 24)
        Me.BtnUp.TabIndex = 0
        Me.BtnUp.Text = "Up"
        '
        'BtnRemove
        '
        Me.BtnRemove.Enabled = False
        Me.BtnRemove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnRemove.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRemove.Location = New System.Drawing.Point(306, 178)
        Me.BtnRemove.Name = "BtnRemove"
        Me.BtnRemove.Size = New System.Drawing.Size(64, 24)
        Me.BtnRemove.TabIndex = 0
        Me.BtnRemove.Text = "Remove"
        '
        'TxtSplits
        '
        Me.TxtSplits.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSplits.Location = New System.Drawing.Point(540, 132)
        Me.TxtSplits.Name = "TxtSplits"
        Me.TxtSplits.TabIndex = 9
        Me.TxtSplits.Tag = "0"
        Me.TxtSplits.Text = "0"
        Me.TxtSplits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtSplits.Visible = False
        '
        'OptDistance
        '
        Me.OptDistance.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptDistance.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptDistance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptDistance.Location = New System.Drawing.Point(122, 6)
        Me.OptDistance.Name = "OptDistance"
        Me.OptDistance.Size = New System.Drawing.Size(64, 24)
        Me.OptDistance.TabIndex = 1
        Me.OptDistance.Text = "Distance"
        Me.OptDistance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptTime
        '
        Me.OptTime.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptTime.Checked = True
        Me.OptTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTime.Location = New System.Drawing.Point(58, 6)
        Me.OptTime.Name = "OptTime"
        Me.OptTime.Size = New System.Drawing.Size(64, 24)
        Me.OptTime.TabIndex = 0
        Me.OptTime.TabStop = True
        Me.OptTime.Text = "Time"
        Me.OptTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChkSPMTrgt
        '
        Me.ChkSPMTrgt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSPMTrgt.Location = New System.Drawing.Point(206, 96)
        Me.ChkSPMTrgt.Name = "ChkSPMTrgt"
        Me.ChkSPMTrgt.Size = New System.Drawing.Size(50, 20)
        Me.ChkSPMTrgt.TabIndex = 6
        Me.ChkSPMTrgt.Text = "SPM"
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOK.Location = New System.Drawing.Point(508, 22)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 24)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Save"
        '
        'LblDuration
        '
        Me.LblDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDuration.Location = New System.Drawing.Point(444, 156)
        Me.LblDuration.Name = "LblDuration"
        Me.LblDuration.Size = New System.Drawing.Size(56, 16)
        Me.LblDuration.TabIndex = 8
        Me.LblDuration.Text = "Minutes"
        Me.LblDuration.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OptMeter2
        '
        Me.OptMeter2.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptMeter2.Checked = True
        Me.OptMeter2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptMeter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMeter2.Location = New System.Drawing.Point(48, 38)
        Me.OptMeter2.Name = "OptMeter2"
        Me.OptMeter2.Size = New System.Drawing.Size(48, 20)
        Me.OptMeter2.TabIndex = 0
        Me.OptMeter2.TabStop = True
        Me.OptMeter2.Text = "/500m"
        Me.OptMeter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PanStyle)
        Me.TabPage2.Controls.Add(Me.PanWorkLevels)
        Me.TabPage2.Controls.Add(Me.PanIntervals)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 54)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(694, 456)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "Variable Intervals"
        '
        'PanWorkLevels
        '
        Me.PanWorkLevels.BackColor = System.Drawing.Color.Transparent
        Me.PanWorkLevels.Controls.Add(Me.lblPace0)
        Me.PanWorkLevels.Controls.Add(Me.Label3)
        Me.PanWorkLevels.Controls.Add(Me.Label17)
        Me.PanWorkLevels.Controls.Add(Me.LabHR)
        Me.PanWorkLevels.Controls.Add(Me.LabPace)
        Me.PanWorkLevels.Controls.Add(Me.Panel16)
        Me.PanWorkLevels.Controls.Add(Me.Panel14)
        Me.PanWorkLevels.Controls.Add(Me.OptWatts2)
        Me.PanWorkLevels.Controls.Add(Me.OptMeter2)
        Me.PanWorkLevels.Controls.Add(Me.OptCals2)
        Me.PanWorkLevels.Controls.Add(Me.Label1)
        Me.PanWorkLevels.Controls.Add(Me.Panel11)
        Me.PanWorkLevels.Controls.Add(Me.Label14)
        Me.PanWorkLevels.Controls.Add(Me.TxtLevel0)
        Me.PanWorkLevels.Controls.Add(Me.TxtLevel1)
        Me.PanWorkLevels.Controls.Add(Me.TxtLevel2)
        Me.PanWorkLevels.Controls.Add(Me.TxtLevel3)
        Me.PanWorkLevels.Controls.Add(Me.TxtLevel4)
        Me.PanWorkLevels.Controls.Add(Me.TxtLevel5)
        Me.PanWorkLevels.Controls.Add(Me.Panel10)
        Me.PanWorkLevels.Controls.Add(Me.Panel9)
        Me.PanWorkLevels.Controls.Add(Me.Panel8)
        Me.PanWorkLevels.Controls.Add(Me.Panel7)
        Me.PanWorkLevels.Controls.Add(Me.Panel6)
        Me.PanWorkLevels.Controls.Add(Me.Panel15)
        Me.PanWorkLevels.Controls.Add(Me.TxtPace0)
        Me.PanWorkLevels.Controls.Add(Me.TxtHR0)
        Me.PanWorkLevels.Controls.Add(Me.TxtSPM0)
        Me.PanWorkLevels.Location = New System.Drawing.Point(24, 88)
        Me.PanWorkLevels.Name = "PanWorkLevels"
        Me.PanWorkLevels.Size = New System.Drawing.Size(254, 360)
        Me.PanWorkLevels.TabIndex = 7
        '
        'lblPace0
        '
        Me.lblPace0.BackColor = System.Drawing.SystemColors.Window
        Me.lblPace0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPace0.Location = New System.Drawing.Point(90, 322)
        Me.lblPace0.Name = "lblPace0"
        Me.lblPace0.Size = New System.Drawing.Size(52, 16)
        Me.lblPace0.TabIndex = 16
        Me.lblPace0.Tag = ""
        Me.lblPace0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(240, 32)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "To use Pacesetter, you will need to set Pace and SPM targets."
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(206, 344)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 20)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "SPM"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabHR
        '
        Me.LabHR.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHR.Location = New System.Drawing.Point(152, 344)
        Me.LabHR.Name = "LabHR"
        Me.LabHR.Size = New System.Drawing.Size(46, 20)
        Me.LabHR.TabIndex = 10
        Me.LabHR.Text = "BPM"
        Me.LabHR.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabPace
        '
        Me.LabPace.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPace.Location = New System.Drawing.Point(88, 344)
        Me.LabPace.Name = "LabPace"
        Me.LabPace.Size = New System.Drawing.Size(56, 20)
        Me.LabPace.TabIndex = 10
        Me.LabPace.Text = "/500m"
        Me.LabPace.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.SystemColors.Control
        Me.Panel16.Controls.Add(Me.lblPace6)
        Me.Panel16.Controls.Add(Me.TxtLevel6)
        Me.Panel16.Controls.Add(Me.TxtSPM6)
        Me.Panel16.Controls.Add(Me.TxtPace6)
        Me.Panel16.Controls.Add(Me.LblLevel6)
        Me.Panel16.Controls.Add(Me.TxtHR6)
        Me.Panel16.Location = New System.Drawing.Point(0, 144)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(252, 24)
        Me.Panel16.TabIndex = 8
        '
        'lblPace6
        '
        Me.lblPace6.BackColor = System.Drawing.SystemColors.Window
        Me.lblPace6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPace6.Location = New System.Drawing.Point(90, 4)
        Me.lblPace6.Name = "lblPace6"
        Me.lblPace6.Size = New System.Drawing.Size(52, 16)
        Me.lblPace6.TabIndex = 16
        Me.lblPace6.Tag = ""
        Me.lblPace6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLevel6
        '
        Me.TxtLevel6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLevel6.Location = New System.Drawing.Point(32, 2)
        Me.TxtLevel6.MaxLength = 7
        Me.TxtLevel6.Name = "TxtLevel6"
        Me.TxtLevel6.Size = New System.Drawing.Size(48, 20)
        Me.TxtLevel6.TabIndex = 0
        Me.TxtLevel6.Tag = "1"
        Me.TxtLevel6.Text = "Hard"
        Me.TxtLevel6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtSPM6
        '
        Me.TxtSPM6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSPM6.Location = New System.Drawing.Point(206, 2)
        Me.TxtSPM6.Name = "TxtSPM6"
        Me.TxtSPM6.Size = New System.Drawing.Size(40, 20)
        Me.TxtSPM6.TabIndex = 6
        Me.TxtSPM6.Text = ""
        Me.TxtSPM6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtPace6
        '
        Me.TxtPace6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPace6.Location = New System.Drawing.Point(88, 2)
        Me.TxtPace6.Name = "TxtPace6"
        Me.TxtPace6.Size = New System.Drawing.Size(56, 20)
        Me.TxtPace6.TabIndex = 6
        Me.TxtPace6.Text = ""
        Me.TxtPace6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblLevel6
        '
        Me.LblLevel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LblLevel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLevel6.Location = New System.Drawing.Point(4, 6)
        Me.LblLevel6.Name = "LblLevel6"
        Me.LblLevel6.Size = New System.Drawing.Size(20, 16)
        Me.LblLevel6.TabIndex = 2
        Me.LblLevel6.Text = "6"
        Me.LblLevel6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtHR6
        '
        Me.TxtHR6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHR6.Location = New System.Drawing.Point(152, 2)
        Me.TxtHR6.Name = "TxtHR6"
        Me.TxtHR6.Size = New System.Drawing.Size(46, 20)
        Me.TxtHR6.TabIndex = 6
        Me.TxtHR6.Text = ""
        Me.TxtHR6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.SystemColors.Control
        Me.Panel14.Controls.Add(Me.lblPace7)
        Me.Panel14.Controls.Add(Me.TxtLevel7)
        Me.Panel14.Controls.Add(Me.TxtSPM7)
        Me.Panel14.Controls.Add(Me.TxtPace7)
        Me.Panel14.Controls.Add(Me.LblLevel7)
        Me.Panel14.Controls.Add(Me.TxtHR7)
        Me.Panel14.Location = New System.Drawing.Point(0, 120)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(252, 24)
        Me.Panel14.TabIndex = 8
        '
        'lblPace7
        '
        Me.lblPace7.BackColor = System.Drawing.SystemColors.Window
        Me.lblPace7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPace7.Location = New System.Drawing.Point(90, 4)
        Me.lblPace7.Name = "lblPace7"
        Me.lblPace7.Size = New System.Drawing.Size(52, 16)
        Me.lblPace7.TabIndex = 15
        Me.lblPace7.Tag = ""
        Me.lblPace7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLevel7
        '
        Me.TxtLevel7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLevel7.Location = New System.Drawing.Point(32, 2)
        Me.TxtLevel7.MaxLength = 7
        Me.TxtLevel7.Name = "TxtLevel7"
        Me.TxtLevel7.Size = New System.Drawing.Size(48, 20)
        Me.TxtLevel7.TabIndex = 0
        Me.TxtLevel7.Tag = "0"
        Me.TxtLevel7.Text = "V.Hard"
        Me.TxtLevel7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtSPM7
        '
        Me.TxtSPM7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSPM7.Location = New System.Drawing.Point(206, 2)
        Me.TxtSPM7.Name = "TxtSPM7"
        Me.TxtSPM7.Size = New System.Drawing.Size(40, 20)
        Me.TxtSPM7.TabIndex = 6
        Me.TxtSPM7.Text = ""
        Me.TxtSPM7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtPace7
        '
        Me.TxtPace7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPace7.Location = New System.Drawing.Point(88, 2)
        Me.TxtPace7.Name = "TxtPace7"
        Me.TxtPace7.Size = New System.Drawing.Size(56, 20)
        Me.TxtPace7.TabIndex = 6
        Me.TxtPace7.Text = ""
        Me.TxtPace7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblLevel7
        '
        Me.LblLevel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(185, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LblLevel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLevel7.Location = New System.Drawing.Point(4, 6)
        Me.LblLevel7.Name = "LblLevel7"
        Me.LblLevel7.Size = New System.Drawing.Size(20, 16)
        Me.LblLevel7.TabIndex = 2
        Me.LblLevel7.Text = "7"
        Me.LblLevel7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtHR7
        '
        Me.TxtHR7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHR7.Location = New System.Drawing.Point(152, 2)
        Me.TxtHR7.Name = "TxtHR7"
        Me.TxtHR7.Size = New System.Drawing.Size(46, 20)
        Me.TxtHR7.TabIndex = 6
        Me.TxtHR7.Text = ""
        Me.TxtHR7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OptWatts2
        '
        Me.OptWatts2.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptWatts2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptWatts2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptWatts2.Location = New System.Drawing.Point(96, 38)
        Me.OptWatts2.Name = "OptWatts2"
        Me.OptWatts2.Size = New System.Drawing.Size(48, 20)
        Me.OptWatts2.TabIndex = 0
        Me.OptWatts2.Text = "Watts"
        Me.OptWatts2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptCals2
        '
        Me.OptCals2.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptCals2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptCals2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCals2.Location = New System.Drawing.Point(144, 38)
        Me.OptCals2.Name = "OptCals2"
        Me.OptCals2.Size = New System.Drawing.Size(52, 20)
        Me.OptCals2.TabIndex = 0
        Me.OptCals2.Text = "Cals/hr"
        Me.OptCals2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(2, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 24)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Pre-settable Targets"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.SystemColors.Control
        Me.Panel11.Controls.Add(Me.ChkSPM)
        Me.Panel11.Controls.Add(Me.ChkHR)
        Me.Panel11.Controls.Add(Me.ChkPace)
        Me.Panel11.Controls.Add(Me.Label33)
        Me.Panel11.Controls.Add(Me.Label26)
        Me.Panel11.Location = New System.Drawing.Point(-8, 96)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(296, 24)
        Me.Panel11.TabIndex = 7
        '
        'ChkSPM
        '
        Me.ChkSPM.Checked = True
        Me.ChkSPM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSPM.Location = New System.Drawing.Point(214, 2)
        Me.ChkSPM.Name = "ChkSPM"
        Me.ChkSPM.Size = New System.Drawing.Size(50, 20)
        Me.ChkSPM.TabIndex = 3
        Me.ChkSPM.Text = "SPM"
        '
        'ChkHR
        '
        Me.ChkHR.Checked = True
        Me.ChkHR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkHR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkHR.Location = New System.Drawing.Point(162, 2)
        Me.ChkHR.Name = "ChkHR"
        Me.ChkHR.Size = New System.Drawing.Size(44, 20)
        Me.ChkHR.TabIndex = 3
        Me.ChkHR.Text = "HR"
        '
        'ChkPace
        '
        Me.ChkPace.Checked = True
        Me.ChkPace.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkPace.Location = New System.Drawing.Point(96, 2)
        Me.ChkPace.Name = "ChkPace"
        Me.ChkPace.Size = New System.Drawing.Size(58, 20)
        Me.ChkPace.TabIndex = 3
        Me.ChkPace.Text = "Pace"
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label33.Location = New System.Drawing.Point(6, 4)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(30, 16)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "#"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(44, 4)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(40, 16)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Name"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(-12, 320)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(92, 16)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Range +/-"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLevel0
        '
        Me.TxtLevel0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLevel0.Location = New System.Drawing.Point(32, 288)
        Me.TxtLevel0.MaxLength = 7
        Me.TxtLevel0.Name = "TxtLevel0"
        Me.TxtLevel0.Size = New System.Drawing.Size(48, 20)
        Me.TxtLevel0.TabIndex = 0
        Me.TxtLevel0.Tag = "7"
        Me.TxtLevel0.Text = "Stop"
        Me.TxtLevel0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtLevel1
        '
        Me.TxtLevel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLevel1.Location = New System.Drawing.Point(32, 264)
        Me.TxtLevel1.MaxLength = 7
        Me.TxtLevel1.Name = "TxtLevel1"
        Me.TxtLevel1.Size = New System.Drawing.Size(48, 20)
        Me.TxtLevel1.TabIndex = 0
        Me.TxtLevel1.Tag = "6"
        Me.TxtLevel1.Text = "Rest"
        Me.TxtLevel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtLevel2
        '
        Me.TxtLevel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLevel2.Location = New System.Drawing.Point(32, 240)
        Me.TxtLevel2.MaxLength = 7
        Me.TxtLevel2.Name = "TxtLevel2"
        Me.TxtLevel2.Size = New System.Drawing.Size(48, 20)
        Me.TxtLevel2.TabIndex = 0
        Me.TxtLevel2.Tag = "5"
        Me.TxtLevel2.Text = "Lite"
        Me.TxtLevel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtLevel3
        '
        Me.TxtLevel3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLevel3.Location = New System.Drawing.Point(32, 216)
        Me.TxtLevel3.MaxLength = 7
        Me.TxtLevel3.Name = "TxtLevel3"
        Me.TxtLevel3.Size = New System.Drawing.Size(48, 20)
        Me.TxtLevel3.TabIndex = 0
        Me.TxtLevel3.Tag = "4"
        Me.TxtLevel3.Text = "Mid"
        Me.TxtLevel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtLevel4
        '
        Me.TxtLevel4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLevel4.Location = New System.Drawing.Point(32, 192)
        Me.TxtLevel4.MaxLength = 7
        Me.TxtLevel4.Name = "TxtLevel4"
        Me.TxtLevel4.Size = New System.Drawing.Size(48, 20)
        Me.TxtLevel4.TabIndex = 0
        Me.TxtLevel4.Tag = "3"
        Me.TxtLevel4.Text = "Firm"
        Me.TxtLevel4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtLevel5
        '
        Me.TxtLevel5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLevel5.Location = New System.Drawing.Point(32, 168)
        Me.TxtLevel5.MaxLength = 7
        Me.TxtLevel5.Name = "TxtLevel5"
        Me.TxtLevel5.Size = New System.Drawing.Size(48, 20)
        Me.TxtLevel5.TabIndex = 0
        Me.TxtLevel5.Tag = "2"
        Me.TxtLevel5.Text = "Strong"
        Me.TxtLevel5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.SystemColors.Control
        Me.Panel10.Controls.Add(Me.lblPace5)
        Me.Panel10.Controls.Add(Me.TxtSPM5)
        Me.Panel10.Controls.Add(Me.TxtPace5)
        Me.Panel10.Controls.Add(Me.LblLevel5)
        Me.Panel10.Controls.Add(Me.TxtHR5)
        Me.Panel10.Location = New System.Drawing.Point(0, 168)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(252, 24)
        Me.Panel10.TabIndex = 8
        '
        'lblPace5
        '
        Me.lblPace5.BackColor = System.Drawing.SystemColors.Window
        Me.lblPace5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPace5.Location = New System.Drawing.Point(90, 4)
        Me.lblPace5.Name = "lblPace5"
        Me.lblPace5.Size = New System.Drawing.Size(52, 16)
        Me.lblPace5.TabIndex = 16
        Me.lblPace5.Tag = ""
        Me.lblPace5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSPM5
        '
        Me.TxtSPM5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSPM5.Location = New System.Drawing.Point(206, 2)
        Me.TxtSPM5.Name = "TxtSPM5"
        Me.TxtSPM5.Size = New System.Drawing.Size(40, 20)
        Me.TxtSPM5.TabIndex = 6
        Me.TxtSPM5.Text = ""
        Me.TxtSPM5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtPace5
        '
        Me.TxtPace5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPace5.Location = New System.Drawing.Point(88, 2)
        Me.TxtPace5.Name = "TxtPace5"
        Me.TxtPace5.Size = New System.Drawing.Size(56, 20)
        Me.TxtPace5.TabIndex = 6
        Me.TxtPace5.Text = ""
        Me.TxtPace5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblLevel5
        '
        Me.LblLevel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LblLevel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLevel5.Location = New System.Drawing.Point(4, 6)
        Me.LblLevel5.Name = "LblLevel5"
        Me.LblLevel5.Size = New System.Drawing.Size(20, 16)
        Me.LblLevel5.TabIndex = 2
        Me.LblLevel5.Text = "5"
        Me.LblLevel5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtHR5
        '
        Me.TxtHR5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHR5.Location = New System.Drawing.Point(152, 2)
        Me.TxtHR5.Name = "TxtHR5"
        Me.TxtHR5.Size = New System.Drawing.Size(46, 20)
        Me.TxtHR5.TabIndex = 6
        Me.TxtHR5.Text = ""
        Me.TxtHR5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Control
        Me.Panel9.Controls.Add(Me.lblPace4)
        Me.Panel9.Controls.Add(Me.TxtSPM4)
        Me.Panel9.Controls.Add(Me.LblLevel4)
        Me.Panel9.Controls.Add(Me.TxtHR4)
        Me.Panel9.Controls.Add(Me.TxtPace4)
        Me.Panel9.Location = New System.Drawing.Point(0, 192)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(252, 24)
        Me.Panel9.TabIndex = 8
        '
        'lblPace4
        '
        Me.lblPace4.BackColor = System.Drawing.SystemColors.Window
        Me.lblPace4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPace4.Location = New System.Drawing.Point(90, 4)
        Me.lblPace4.Name = "lblPace4"
        Me.lblPace4.Size = New System.Drawing.Size(52, 16)
        Me.lblPace4.TabIndex = 16
        Me.lblPace4.Tag = ""
        Me.lblPace4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSPM4
        '
        Me.TxtSPM4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSPM4.Location = New System.Drawing.Point(206, 2)
        Me.TxtSPM4.Name = "TxtSPM4"
        Me.TxtSPM4.Size = New System.Drawing.Size(40, 20)
        Me.TxtSPM4.TabIndex = 6
        Me.TxtSPM4.Text = ""
        Me.TxtSPM4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblLevel4
        '
        Me.LblLevel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.LblLevel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLevel4.Location = New System.Drawing.Point(4, 4)
        Me.LblLevel4.Name = "LblLevel4"
        Me.LblLevel4.Size = New System.Drawing.Size(20, 16)
        Me.LblLevel4.TabIndex = 2
        Me.LblLevel4.Text = "4"
        Me.LblLevel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtHR4
        '
        Me.TxtHR4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHR4.Location = New System.Drawing.Point(152, 2)
        Me.TxtHR4.Name = "TxtHR4"
        Me.TxtHR4.Size = New System.Drawing.Size(46, 20)
        Me.TxtHR4.TabIndex = 6
        Me.TxtHR4.Text = ""
        Me.TxtHR4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtPace4
        '
        Me.TxtPace4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPace4.Location = New System.Drawing.Point(88, 2)
        Me.TxtPace4.Name = "TxtPace4"
        Me.TxtPace4.Size = New System.Drawing.Size(56, 20)
        Me.TxtPace4.TabIndex = 6
        Me.TxtPace4.Text = ""
        Me.TxtPace4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.SystemColors.Control
        Me.Panel8.Controls.Add(Me.lblPace3)
        Me.Panel8.Controls.Add(Me.TxtSPM3)
        Me.Panel8.Controls.Add(Me.TxtHR3)
        Me.Panel8.Controls.Add(Me.LblLevel3)
        Me.Panel8.Controls.Add(Me.TxtPace3)
        Me.Panel8.Location = New System.Drawing.Point(0, 216)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(252, 24)
        Me.Panel8.TabIndex = 8
        '
        'lblPace3
        '
        Me.lblPace3.BackColor = System.Drawing.SystemColors.Window
        Me.lblPace3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPace3.Location = New System.Drawing.Point(90, 4)
        Me.lblPace3.Name = "lblPace3"
        Me.lblPace3.Size = New System.Drawing.Size(52, 16)
        Me.lblPace3.TabIndex = 16
        Me.lblPace3.Tag = ""
        Me.lblPace3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSPM3
        '
        Me.TxtSPM3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSPM3.Location = New System.Drawing.Point(206, 2)
        Me.TxtSPM3.Name = "TxtSPM3"
        Me.TxtSPM3.Size = New System.Drawing.Size(40, 20)
        Me.TxtSPM3.TabIndex = 6
        Me.TxtSPM3.Text = ""
        Me.TxtSPM3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtHR3
        '
        Me.TxtHR3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHR3.Location = New System.Drawing.Point(152, 2)
        Me.TxtHR3.Name = "TxtHR3"
        Me.TxtHR3.Size = New System.Drawing.Size(46, 20)
        Me.TxtHR3.TabIndex = 6
        Me.TxtHR3.Text = ""
        Me.TxtHR3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblLevel3
        '
        Me.LblLevel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.LblLevel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLevel3.Location = New System.Drawing.Point(4, 4)
        Me.LblLevel3.Name = "LblLevel3"
        Me.LblLevel3.Size = New System.Drawing.Size(20, 16)
        Me.LblLevel3.TabIndex = 2
        Me.LblLevel3.Text = "3"
        Me.LblLevel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtPace3
        '
        Me.TxtPace3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPace3.Location = New System.Drawing.Point(88, 2)
        Me.TxtPace3.Name = "TxtPace3"
        Me.TxtPace3.Size = New System.Drawing.Size(56, 20)
        Me.TxtPace3.TabIndex = 6
        Me.TxtPace3.Text = ""
        Me.TxtPace3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.Control
        Me.Panel7.Controls.Add(Me.lblPace2)
        Me.Panel7.Controls.Add(Me.TxtSPM2)
        Me.Panel7.Controls.Add(Me.TxtHR2)
        Me.Panel7.Controls.Add(Me.LblLevel2)
        Me.Panel7.Controls.Add(Me.TxtPace2)
        Me.Panel7.Location = New System.Drawing.Point(0, 240)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(252, 24)
        Me.Panel7.TabIndex = 8
        '
        'lblPace2
        '
        Me.lblPace2.BackColor = System.Drawing.SystemColors.Window
        Me.lblPace2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPace2.Location = New System.Drawing.Point(90, 4)
        Me.lblPace2.Name = "lblPace2"
        Me.lblPace2.Size = New System.Drawing.Size(52, 16)
        Me.lblPace2.TabIndex = 16
        Me.lblPace2.Tag = ""
        Me.lblPace2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSPM2
        '
        Me.TxtSPM2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSPM2.Location = New System.Drawing.Point(206, 2)
        Me.TxtSPM2.Name = "TxtSPM2"
        Me.TxtSPM2.Size = New System.Drawing.Size(40, 20)
        Me.TxtSPM2.TabIndex = 6
        Me.TxtSPM2.Text = ""
        Me.TxtSPM2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtHR2
        '
        Me.TxtHR2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHR2.Location = New System.Drawing.Point(152, 2)
        Me.TxtHR2.Name = "TxtHR2"
        Me.TxtHR2.Size = New System.Drawing.Size(46, 20)
        Me.TxtHR2.TabIndex = 6
        Me.TxtHR2.Text = ""
        Me.TxtHR2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblLevel2
        '
        Me.LblLevel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.LblLevel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLevel2.Location = New System.Drawing.Point(4, 4)
        Me.LblLevel2.Name = "LblLevel2"
        Me.LblLevel2.Size = New System.Drawing.Size(20, 16)
        Me.LblLevel2.TabIndex = 2
        Me.LblLevel2.Text = "2"
        Me.LblLevel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtPace2
        '
        Me.TxtPace2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPace2.Location = New System.Drawing.Point(88, 2)
        Me.TxtPace2.Name = "TxtPace2"
        Me.TxtPace2.Size = New System.Drawing.Size(56, 20)
        Me.TxtPace2.TabIndex = 6
        Me.TxtPace2.Text = ""
        Me.TxtPace2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Control
        Me.Panel6.Controls.Add(Me.lblPace1)
        Me.Panel6.Controls.Add(Me.TxtPace1)
        Me.Panel6.Controls.Add(Me.TxtHR1)
        Me.Panel6.Controls.Add(Me.LblLevel1)
        Me.Panel6.Controls.Add(Me.TxtSPM1)
        Me.Panel6.Location = New System.Drawing.Point(0, 264)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(252, 24)
        Me.Panel6.TabIndex = 8
        '
        'lblPace1
        '
        Me.lblPace1.BackColor = System.Drawing.SystemColors.Window
        Me.lblPace1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPace1.Location = New System.Drawing.Point(90, 4)
        Me.lblPace1.Name = "lblPace1"
        Me.lblPace1.Size = New System.Drawing.Size(52, 16)
        Me.lblPace1.TabIndex = 16
        Me.lblPace1.Tag = ""
        Me.lblPace1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPace1
        '
        Me.TxtPace1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPace1.Location = New System.Drawing.Point(88, 2)
        Me.TxtPace1.Name = "TxtPace1"
        Me.TxtPace1.Size = New System.Drawing.Size(56, 20)
        Me.TxtPace1.TabIndex = 6
        Me.TxtPace1.Text = ""
        Me.TxtPace1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtHR1
        '
        Me.TxtHR1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHR1.Location = New System.Drawing.Point(152, 2)
        Me.TxtHR1.Name = "TxtHR1"
        Me.TxtHR1.Size = New System.Drawing.Size(46, 20)
        Me.TxtHR1.TabIndex = 6
        Me.TxtHR1.Text = ""
        Me.TxtHR1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblLevel1
        '
        Me.LblLevel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.LblLevel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLevel1.Location = New System.Drawing.Point(4, 4)
        Me.LblLevel1.Name = "LblLevel1"
        Me.LblLevel1.Size = New System.Drawing.Size(20, 16)
        Me.LblLevel1.TabIndex = 2
        Me.LblLevel1.Text = "1"
        Me.LblLevel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtSPM1
        '
        Me.TxtSPM1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSPM1.Location = New System.Drawing.Point(206, 2)
        Me.TxtSPM1.Name = "TxtSPM1"
        Me.TxtSPM1.Size = New System.Drawing.Size(40, 20)
        Me.TxtSPM1.TabIndex = 6
        Me.TxtSPM1.Text = ""
        Me.TxtSPM1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.SystemColors.Control
        Me.Panel15.Controls.Add(Me.LblLevel0)
        Me.Panel15.Location = New System.Drawing.Point(0, 288)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(252, 24)
        Me.Panel15.TabIndex = 8
        '
        'LblLevel0
        '
        Me.LblLevel0.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.LblLevel0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLevel0.Location = New System.Drawing.Point(4, 4)
        Me.LblLevel0.Name = "LblLevel0"
        Me.LblLevel0.Size = New System.Drawing.Size(20, 16)
        Me.LblLevel0.TabIndex = 2
        Me.LblLevel0.Text = "0"
        Me.LblLevel0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtPace0
        '
        Me.TxtPace0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPace0.Location = New System.Drawing.Point(88, 320)
        Me.TxtPace0.Name = "TxtPace0"
        Me.TxtPace0.Size = New System.Drawing.Size(56, 20)
        Me.TxtPace0.TabIndex = 6
        Me.TxtPace0.Text = ""
        Me.TxtPace0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtHR0
        '
        Me.TxtHR0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHR0.Location = New System.Drawing.Point(152, 320)
        Me.TxtHR0.Name = "TxtHR0"
        Me.TxtHR0.Size = New System.Drawing.Size(46, 20)
        Me.TxtHR0.TabIndex = 6
        Me.TxtHR0.Text = ""
        Me.TxtHR0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtSPM0
        '
        Me.TxtSPM0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSPM0.Location = New System.Drawing.Point(206, 320)
        Me.TxtSPM0.Name = "TxtSPM0"
        Me.TxtSPM0.Size = New System.Drawing.Size(40, 20)
        Me.TxtSPM0.TabIndex = 6
        Me.TxtSPM0.Text = ""
        Me.TxtSPM0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(320, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(280, 24)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "To use Pacesetter, you cannot use Stop segments."
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabPage0
        '
        Me.TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage0.Controls.Add(Me.lblActiveX)
        Me.TabPage0.Controls.Add(Me.LabSplitDuration)
        Me.TabPage0.Controls.Add(Me.Label19)
        Me.TabPage0.Controls.Add(Me.TxtSplits)
        Me.TabPage0.Controls.Add(Me.TxtActive)
        Me.TabPage0.Controls.Add(Me.Label7)
        Me.TabPage0.Controls.Add(Me.LblDuration)
        Me.TabPage0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage0.Location = New System.Drawing.Point(4, 54)
        Me.TabPage0.Name = "TabPage0"
        Me.TabPage0.Size = New System.Drawing.Size(694, 456)
        Me.TabPage0.TabIndex = 0
        Me.TabPage0.Text = "Continuous Row"
        '
        'lblActiveX
        '
        Me.lblActiveX.BackColor = System.Drawing.SystemColors.Window
        Me.lblActiveX.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActiveX.Location = New System.Drawing.Point(402, 134)
        Me.lblActiveX.Name = "lblActiveX"
        Me.lblActiveX.Size = New System.Drawing.Size(96, 16)
        Me.lblActiveX.TabIndex = 15
        Me.lblActiveX.Tag = "300"
        Me.lblActiveX.Text = "3:00"
        Me.lblActiveX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabSplitDuration
        '
        Me.LabSplitDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSplitDuration.Location = New System.Drawing.Point(584, 156)
        Me.LabSplitDuration.Name = "LabSplitDuration"
        Me.LabSplitDuration.Size = New System.Drawing.Size(56, 16)
        Me.LabSplitDuration.TabIndex = 8
        Me.LabSplitDuration.Text = "Minutes"
        Me.LabSplitDuration.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabSplitDuration.Visible = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(540, 106)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 24)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "Splits at"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label19.Visible = False
        '
        'TxtActive
        '
        Me.TxtActive.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtActive.Location = New System.Drawing.Point(400, 132)
        Me.TxtActive.Name = "TxtActive"
        Me.TxtActive.TabIndex = 9
        Me.TxtActive.Tag = "300"
        Me.TxtActive.Text = "3:00"
        Me.TxtActive.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(400, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 24)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Row for"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 24)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Units"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(500, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 24)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Rest Part"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Desktop
        Me.Panel4.Location = New System.Drawing.Point(12, 66)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(706, 4)
        Me.Panel4.TabIndex = 9
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Desktop
        Me.Panel5.Location = New System.Drawing.Point(0, 6)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(776, 4)
        Me.Panel5.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(400, 106)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 24)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Active Part"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.OptTime)
        Me.Panel1.Controls.Add(Me.OptDistance)
        Me.Panel1.Location = New System.Drawing.Point(14, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 40)
        Me.Panel1.TabIndex = 10
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.TxtName)
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Controls.Add(Me.btnOK)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Location = New System.Drawing.Point(14, 516)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(702, 54)
        Me.Panel2.TabIndex = 9
        '
        'TxtName
        '
        Me.TxtName.Location = New System.Drawing.Point(316, 24)
        Me.TxtName.MaxLength = 30
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(176, 20)
        Me.TxtName.TabIndex = 6
        Me.TxtName.Text = ""
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Location = New System.Drawing.Point(612, 22)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 24)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(254, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 24)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Save as"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Location = New System.Drawing.Point(502, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(216, 54)
        Me.Panel3.TabIndex = 10
        '
        'OptWatts
        '
        Me.OptWatts.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptWatts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptWatts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptWatts.Location = New System.Drawing.Point(96, 38)
        Me.OptWatts.Name = "OptWatts"
        Me.OptWatts.Size = New System.Drawing.Size(48, 20)
        Me.OptWatts.TabIndex = 0
        Me.OptWatts.Text = "Watts"
        Me.OptWatts.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptCals
        '
        Me.OptCals.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptCals.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptCals.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCals.Location = New System.Drawing.Point(144, 38)
        Me.OptCals.Name = "OptCals"
        Me.OptCals.Size = New System.Drawing.Size(52, 20)
        Me.OptCals.TabIndex = 0
        Me.OptCals.Text = "Cals/hr"
        Me.OptCals.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChkHRTrgt
        '
        Me.ChkHRTrgt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkHRTrgt.Location = New System.Drawing.Point(154, 96)
        Me.ChkHRTrgt.Name = "ChkHRTrgt"
        Me.ChkHRTrgt.Size = New System.Drawing.Size(44, 20)
        Me.ChkHRTrgt.TabIndex = 6
        Me.ChkHRTrgt.Text = "HR"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(20, 128)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(62, 21)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "Targets"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(152, 192)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(46, 20)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "BPM"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(2, 2)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(250, 24)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Optional Targets"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(20, 168)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(62, 21)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "Range +/-"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(348, 106)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 24)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Reps"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtReps
        '
        Me.TxtReps.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtReps.Location = New System.Drawing.Point(348, 132)
        Me.TxtReps.Name = "TxtReps"
        Me.TxtReps.Size = New System.Drawing.Size(50, 20)
        Me.TxtReps.TabIndex = 11
        Me.TxtReps.Text = "1"
        Me.TxtReps.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(206, 192)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 20)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "SPM"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtHR8
        '
        Me.TxtHR8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHR8.Location = New System.Drawing.Point(152, 168)
        Me.TxtHR8.Name = "TxtHR8"
        Me.TxtHR8.Size = New System.Drawing.Size(46, 20)
        Me.TxtHR8.TabIndex = 9
        Me.TxtHR8.Text = "5"
        Me.TxtHR8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtPace9
        '
        Me.TxtPace9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPace9.Location = New System.Drawing.Point(88, 128)
        Me.TxtPace9.Name = "TxtPace9"
        Me.TxtPace9.Size = New System.Drawing.Size(56, 20)
        Me.TxtPace9.TabIndex = 9
        Me.TxtPace9.Tag = "135"
        Me.TxtPace9.Text = "2:15"
        Me.TxtPace9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtPace8
        '
        Me.TxtPace8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPace8.Location = New System.Drawing.Point(88, 168)
        Me.TxtPace8.Name = "TxtPace8"
        Me.TxtPace8.Size = New System.Drawing.Size(56, 20)
        Me.TxtPace8.TabIndex = 9
        Me.TxtPace8.Tag = "3"
        Me.TxtPace8.Text = "0:03"
        Me.TxtPace8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(592, 408)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 24)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Save"
        '
        'TabSessionType
        '
        Me.TabSessionType.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabSessionType.Controls.Add(Me.TabPage0)
        Me.TabSessionType.Controls.Add(Me.TabPage1)
        Me.TabSessionType.Controls.Add(Me.TabPage2)
        Me.TabSessionType.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabSessionType.ItemSize = New System.Drawing.Size(150, 50)
        Me.TabSessionType.Location = New System.Drawing.Point(12, 8)
        Me.TabSessionType.Multiline = True
        Me.TabSessionType.Name = "TabSessionType"
        Me.TabSessionType.Padding = New System.Drawing.Point(7, 3)
        Me.TabSessionType.SelectedIndex = 0
        Me.TabSessionType.Size = New System.Drawing.Size(702, 514)
        Me.TabSessionType.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabSessionType.TabIndex = 11
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lblRecoveryX)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.TxtRecovery)
        Me.TabPage1.Controls.Add(Me.TxtReps)
        Me.TabPage1.Controls.Add(Me.OptRest)
        Me.TabPage1.Controls.Add(Me.OptEasy)
        Me.TabPage1.Controls.Add(Me.DateTimePicker)
        Me.TabPage1.Controls.Add(Me.PanTargets)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.LblRecoveryDuration)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.NumericUpDown)
        Me.TabPage1.Controls.Add(Me.CmbLevel)
        Me.TabPage1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 54)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(694, 456)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "Fixed Intervals"
        '
        'lblRecoveryX
        '
        Me.lblRecoveryX.BackColor = System.Drawing.SystemColors.Window
        Me.lblRecoveryX.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecoveryX.Location = New System.Drawing.Point(586, 134)
        Me.lblRecoveryX.Name = "lblRecoveryX"
        Me.lblRecoveryX.Size = New System.Drawing.Size(52, 16)
        Me.lblRecoveryX.TabIndex = 15
        Me.lblRecoveryX.Tag = "135"
        Me.lblRecoveryX.Text = "1"
        Me.lblRecoveryX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(352, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(280, 24)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "To use Pacesetter, you cannot use Stop segments."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtRecovery
        '
        Me.TxtRecovery.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRecovery.Location = New System.Drawing.Point(584, 132)
        Me.TxtRecovery.Name = "TxtRecovery"
        Me.TxtRecovery.Size = New System.Drawing.Size(56, 20)
        Me.TxtRecovery.TabIndex = 11
        Me.TxtRecovery.Tag = "135"
        Me.TxtRecovery.Text = "1"
        Me.TxtRecovery.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OptRest
        '
        Me.OptRest.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptRest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptRest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptRest.Location = New System.Drawing.Point(502, 132)
        Me.OptRest.Name = "OptRest"
        Me.OptRest.Size = New System.Drawing.Size(40, 21)
        Me.OptRest.TabIndex = 0
        Me.OptRest.Text = "Stop"
        Me.OptRest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DateTimePicker
        '
        Me.DateTimePicker.CustomFormat = "m:ss"
        Me.DateTimePicker.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DateTimePicker.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker.Location = New System.Drawing.Point(478, 422)
        Me.DateTimePicker.Name = "DateTimePicker"
        Me.DateTimePicker.ShowUpDown = True
        Me.DateTimePicker.Size = New System.Drawing.Size(56, 21)
        Me.DateTimePicker.TabIndex = 10
        Me.DateTimePicker.Value = New Date(2001, 11, 15, 19, 20, 18, 732)
        Me.DateTimePicker.Visible = False
        '
        'PanTargets
        '
        Me.PanTargets.Controls.Add(Me.lblPace8)
        Me.PanTargets.Controls.Add(Me.lblPace9)
        Me.PanTargets.Controls.Add(Me.LabPace2)
        Me.PanTargets.Controls.Add(Me.Label15)
        Me.PanTargets.Controls.Add(Me.Label16)
        Me.PanTargets.Controls.Add(Me.Label13)
        Me.PanTargets.Controls.Add(Me.Label18)
        Me.PanTargets.Controls.Add(Me.TxtPace8)
        Me.PanTargets.Controls.Add(Me.TxtHR8)
        Me.PanTargets.Controls.Add(Me.TxtSPM8)
        Me.PanTargets.Controls.Add(Me.TxtSPM9)
        Me.PanTargets.Controls.Add(Me.TxtHR9)
        Me.PanTargets.Controls.Add(Me.TxtPace9)
        Me.PanTargets.Controls.Add(Me.Label20)
        Me.PanTargets.Controls.Add(Me.ChkHRTrgt)
        Me.PanTargets.Controls.Add(Me.ChkPaceTrgt)
        Me.PanTargets.Controls.Add(Me.ChkSPMTrgt)
        Me.PanTargets.Controls.Add(Me.OptCals)
        Me.PanTargets.Controls.Add(Me.OptWatts)
        Me.PanTargets.Controls.Add(Me.OptMeter)
        Me.PanTargets.Controls.Add(Me.Label4)
        Me.PanTargets.Location = New System.Drawing.Point(24, 104)
        Me.PanTargets.Name = "PanTargets"
        Me.PanTargets.Size = New System.Drawing.Size(254, 224)
        Me.PanTargets.TabIndex = 9
        '
        'lblPace8
        '
        Me.lblPace8.BackColor = System.Drawing.SystemColors.Window
        Me.lblPace8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPace8.Location = New System.Drawing.Point(90, 170)
        Me.lblPace8.Name = "lblPace8"
        Me.lblPace8.Size = New System.Drawing.Size(52, 16)
        Me.lblPace8.TabIndex = 15
        Me.lblPace8.Tag = "3"
        Me.lblPace8.Text = "0:03"
        Me.lblPace8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPace9
        '
        Me.lblPace9.BackColor = System.Drawing.SystemColors.Window
        Me.lblPace9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPace9.Location = New System.Drawing.Point(90, 130)
        Me.lblPace9.Name = "lblPace9"
        Me.lblPace9.Size = New System.Drawing.Size(52, 16)
        Me.lblPace9.TabIndex = 14
        Me.lblPace9.Tag = "135"
        Me.lblPace9.Text = "2:15"
        Me.lblPace9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSPM8
        '
        Me.TxtSPM8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSPM8.Location = New System.Drawing.Point(206, 168)
        Me.TxtSPM8.Name = "TxtSPM8"
        Me.TxtSPM8.Size = New System.Drawing.Size(40, 20)
        Me.TxtSPM8.TabIndex = 9
        Me.TxtSPM8.Text = "2"
        Me.TxtSPM8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtSPM9
        '
        Me.TxtSPM9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSPM9.Location = New System.Drawing.Point(206, 128)
        Me.TxtSPM9.Name = "TxtSPM9"
        Me.TxtSPM9.Size = New System.Drawing.Size(40, 20)
        Me.TxtSPM9.TabIndex = 9
        Me.TxtSPM9.Text = "25"
        Me.TxtSPM9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtHR9
        '
        Me.TxtHR9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHR9.Location = New System.Drawing.Point(152, 128)
        Me.TxtHR9.Name = "TxtHR9"
        Me.TxtHR9.Size = New System.Drawing.Size(46, 20)
        Me.TxtHR9.TabIndex = 9
        Me.TxtHR9.Text = "150"
        Me.TxtHR9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OptMeter
        '
        Me.OptMeter.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptMeter.Checked = True
        Me.OptMeter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptMeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMeter.Location = New System.Drawing.Point(48, 38)
        Me.OptMeter.Name = "OptMeter"
        Me.OptMeter.Size = New System.Drawing.Size(48, 20)
        Me.OptMeter.TabIndex = 0
        Me.OptMeter.TabStop = True
        Me.OptMeter.Text = "/500m"
        Me.OptMeter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(232, 32)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "To use Pacesetter, you will need to set Pace and SPM targets."
        '
        'LblRecoveryDuration
        '
        Me.LblRecoveryDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRecoveryDuration.Location = New System.Drawing.Point(586, 158)
        Me.LblRecoveryDuration.Name = "LblRecoveryDuration"
        Me.LblRecoveryDuration.Size = New System.Drawing.Size(54, 16)
        Me.LblRecoveryDuration.TabIndex = 8
        Me.LblRecoveryDuration.Text = "Minutes"
        Me.LblRecoveryDuration.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NumericUpDown
        '
        Me.NumericUpDown.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown.Location = New System.Drawing.Point(536, 422)
        Me.NumericUpDown.Name = "NumericUpDown"
        Me.NumericUpDown.Size = New System.Drawing.Size(48, 21)
        Me.NumericUpDown.TabIndex = 8
        Me.NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        Me.NumericUpDown.Visible = False
        '
        'CmbLevel
        '
        Me.CmbLevel.DropDownWidth = 121
        Me.CmbLevel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbLevel.Location = New System.Drawing.Point(586, 420)
        Me.CmbLevel.MaxDropDownItems = 5
        Me.CmbLevel.Name = "CmbLevel"
        Me.CmbLevel.Size = New System.Drawing.Size(88, 23)
        Me.CmbLevel.TabIndex = 0
        Me.CmbLevel.Tag = "ALV0"
        Me.CmbLevel.Visible = False
        '
        'frmCustomSessionStudio
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(744, 587)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.TabSessionType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustomSessionStudio"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Custom Row"
        CType(Me.DGrIntervals, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanStyle.ResumeLayout(False)
        Me.PanIntervals.ResumeLayout(False)
        Me.PanTotals.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.PanWorkLevels.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.TabPage0.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TabSessionType.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.PanTargets.ResumeLayout(False)
        CType(Me.NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
