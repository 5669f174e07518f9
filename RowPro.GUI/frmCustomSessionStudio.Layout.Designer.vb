Partial Class frmCustomSessionStudio
    Inherits RowPro.Controls.Template

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustomSessionStudio))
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
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TxtName = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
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
        Me.TabSessionType = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.OptNone = New System.Windows.Forms.RadioButton
        Me.lblRecoveryX = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtRecovery = New System.Windows.Forms.TextBox
        Me.OptRest = New System.Windows.Forms.RadioButton
        Me.DateTimePicker = New DataGridDateTimePicker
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
        Me.chkChallengeModeFI = New System.Windows.Forms.CheckBox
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
        'OptEasy
        resources.ApplyResources(Me.OptEasy, "OptEasy")
        Me.OptEasy.Name = "OptEasy"
        'Label44
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        'ChkPaceTrgt
        resources.ApplyResources(Me.ChkPaceTrgt, "ChkPaceTrgt")
        Me.ChkPaceTrgt.Name = "ChkPaceTrgt"
        'DGrIntervals
        Me.DGrIntervals.AllowSorting = False
        Me.DGrIntervals.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGrIntervals.CaptionVisible = False
        Me.DGrIntervals.CausesValidation = False
        Me.DGrIntervals.ColumnHeadersVisible = False
        Me.DGrIntervals.DataMember = ""
        resources.ApplyResources(Me.DGrIntervals, "DGrIntervals")
        Me.DGrIntervals.HeaderFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGrIntervals.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DGrIntervals.Name = "DGrIntervals"
        Me.DGrIntervals.PreferredRowHeight = 10
        Me.DGrIntervals.ReadOnly = True
        Me.DGrIntervals.RowHeaderWidth = 10
        'LabPace2
        resources.ApplyResources(Me.LabPace2, "LabPace2")
        Me.LabPace2.Name = "LabPace2"
        'BtnAdd
        resources.ApplyResources(Me.BtnAdd, "BtnAdd")
        Me.BtnAdd.Name = "BtnAdd"
        'OptModern
        resources.ApplyResources(Me.OptModern, "OptModern")
        Me.OptModern.Checked = True
        Me.OptModern.Name = "OptModern"
        Me.OptModern.TabStop = True
        'PanStyle
        Me.PanStyle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanStyle.Controls.Add(Me.chkChallengeMode)
        Me.PanStyle.Controls.Add(Me.Label2)
        Me.PanStyle.Controls.Add(Me.OptFreestyle)
        Me.PanStyle.Controls.Add(Me.OptClassic)
        Me.PanStyle.Controls.Add(Me.OptModern)
        resources.ApplyResources(Me.PanStyle, "PanStyle")
        Me.PanStyle.Name = "PanStyle"
        'chkChallengeMode
        resources.ApplyResources(Me.chkChallengeMode, "chkChallengeMode")
        Me.chkChallengeMode.Name = "chkChallengeMode"
        'Label2
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        'OptFreestyle
        resources.ApplyResources(Me.OptFreestyle, "OptFreestyle")
        Me.OptFreestyle.Name = "OptFreestyle"
        'OptClassic
        resources.ApplyResources(Me.OptClassic, "OptClassic")
        Me.OptClassic.Name = "OptClassic"
        'PanIntervals
        Me.PanIntervals.BackColor = System.Drawing.Color.Transparent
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
        resources.ApplyResources(Me.PanIntervals, "PanIntervals")
        Me.PanIntervals.Name = "PanIntervals"
        'LblRecTarget
        Me.LblRecTarget.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblRecTarget, "LblRecTarget")
        Me.LblRecTarget.Name = "LblRecTarget"
        'Label10
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        'Label9
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        'LblActive
        Me.LblActive.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblActive, "LblActive")
        Me.LblActive.Name = "LblActive"
        'LblRecovery
        Me.LblRecovery.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblRecovery, "LblRecovery")
        Me.LblRecovery.Name = "LblRecovery"
        'PanTotals
        Me.PanTotals.BackColor = System.Drawing.SystemColors.Window
        Me.PanTotals.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanTotals.Controls.Add(Me.Label44)
        Me.PanTotals.Controls.Add(Me.LblActiveTotal)
        Me.PanTotals.Controls.Add(Me.LblRecoveryTotal)
        resources.ApplyResources(Me.PanTotals, "PanTotals")
        Me.PanTotals.Name = "PanTotals"
        'LblActiveTotal
        Me.LblActiveTotal.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblActiveTotal, "LblActiveTotal")
        Me.LblActiveTotal.Name = "LblActiveTotal"
        'LblRecoveryTotal
        Me.LblRecoveryTotal.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblRecoveryTotal, "LblRecoveryTotal")
        Me.LblRecoveryTotal.Name = "LblRecoveryTotal"
        'LabIntervals
        Me.LabIntervals.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LabIntervals, "LabIntervals")
        Me.LabIntervals.Name = "LabIntervals"
        'BtnFill
        resources.ApplyResources(Me.BtnFill, "BtnFill")
        Me.BtnFill.Name = "BtnFill"
        'BtnDown
        resources.ApplyResources(Me.BtnDown, "BtnDown")
        Me.BtnDown.Name = "BtnDown"
        'BtnUp
        resources.ApplyResources(Me.BtnUp, "BtnUp")
        Me.BtnUp.Name = "BtnUp"
        'BtnRemove
        resources.ApplyResources(Me.BtnRemove, "BtnRemove")
        Me.BtnRemove.Name = "BtnRemove"
        'TxtSplits
        resources.ApplyResources(Me.TxtSplits, "TxtSplits")
        Me.TxtSplits.Name = "TxtSplits"
        Me.TxtSplits.Tag = "0"
        'OptDistance
        resources.ApplyResources(Me.OptDistance, "OptDistance")
        Me.OptDistance.Name = "OptDistance"
        'OptTime
        resources.ApplyResources(Me.OptTime, "OptTime")
        Me.OptTime.Checked = True
        Me.OptTime.Name = "OptTime"
        Me.OptTime.TabStop = True
        'ChkSPMTrgt
        resources.ApplyResources(Me.ChkSPMTrgt, "ChkSPMTrgt")
        Me.ChkSPMTrgt.Name = "ChkSPMTrgt"
        'LblDuration
        resources.ApplyResources(Me.LblDuration, "LblDuration")
        Me.LblDuration.Name = "LblDuration"
        'OptMeter2
        resources.ApplyResources(Me.OptMeter2, "OptMeter2")
        Me.OptMeter2.Checked = True
        Me.OptMeter2.Name = "OptMeter2"
        Me.OptMeter2.TabStop = True
        'TabPage2
        Me.TabPage2.Controls.Add(Me.PanStyle)
        Me.TabPage2.Controls.Add(Me.PanWorkLevels)
        Me.TabPage2.Controls.Add(Me.PanIntervals)
        Me.TabPage2.Controls.Add(Me.Label22)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        'PanWorkLevels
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
        resources.ApplyResources(Me.PanWorkLevels, "PanWorkLevels")
        Me.PanWorkLevels.Name = "PanWorkLevels"
        'lblPace0
        Me.lblPace0.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.lblPace0, "lblPace0")
        Me.lblPace0.Name = "lblPace0"
        Me.lblPace0.Tag = ""
        'Label3
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        'Label17
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        'LabHR
        resources.ApplyResources(Me.LabHR, "LabHR")
        Me.LabHR.Name = "LabHR"
        'LabPace
        resources.ApplyResources(Me.LabPace, "LabPace")
        Me.LabPace.Name = "LabPace"
        'Panel16
        Me.Panel16.BackColor = System.Drawing.Color.Transparent
        Me.Panel16.Controls.Add(Me.lblPace6)
        Me.Panel16.Controls.Add(Me.TxtLevel6)
        Me.Panel16.Controls.Add(Me.TxtSPM6)
        Me.Panel16.Controls.Add(Me.TxtPace6)
        Me.Panel16.Controls.Add(Me.LblLevel6)
        Me.Panel16.Controls.Add(Me.TxtHR6)
        resources.ApplyResources(Me.Panel16, "Panel16")
        Me.Panel16.Name = "Panel16"
        'lblPace6
        Me.lblPace6.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.lblPace6, "lblPace6")
        Me.lblPace6.Name = "lblPace6"
        Me.lblPace6.Tag = ""
        'TxtLevel6
        resources.ApplyResources(Me.TxtLevel6, "TxtLevel6")
        Me.TxtLevel6.Name = "TxtLevel6"
        Me.TxtLevel6.Tag = "1"
        'TxtSPM6
        resources.ApplyResources(Me.TxtSPM6, "TxtSPM6")
        Me.TxtSPM6.Name = "TxtSPM6"
        'TxtPace6
        resources.ApplyResources(Me.TxtPace6, "TxtPace6")
        Me.TxtPace6.Name = "TxtPace6"
        'LblLevel6
        Me.LblLevel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.LblLevel6, "LblLevel6")
        Me.LblLevel6.Name = "LblLevel6"
        'TxtHR6
        resources.ApplyResources(Me.TxtHR6, "TxtHR6")
        Me.TxtHR6.Name = "TxtHR6"
        'Panel14
        Me.Panel14.BackColor = System.Drawing.Color.Transparent
        Me.Panel14.Controls.Add(Me.lblPace7)
        Me.Panel14.Controls.Add(Me.TxtLevel7)
        Me.Panel14.Controls.Add(Me.TxtSPM7)
        Me.Panel14.Controls.Add(Me.TxtPace7)
        Me.Panel14.Controls.Add(Me.LblLevel7)
        Me.Panel14.Controls.Add(Me.TxtHR7)
        resources.ApplyResources(Me.Panel14, "Panel14")
        Me.Panel14.Name = "Panel14"
        'lblPace7
        Me.lblPace7.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.lblPace7, "lblPace7")
        Me.lblPace7.Name = "lblPace7"
        Me.lblPace7.Tag = ""
        'TxtLevel7
        resources.ApplyResources(Me.TxtLevel7, "TxtLevel7")
        Me.TxtLevel7.Name = "TxtLevel7"
        Me.TxtLevel7.Tag = "0"
        'TxtSPM7
        resources.ApplyResources(Me.TxtSPM7, "TxtSPM7")
        Me.TxtSPM7.Name = "TxtSPM7"
        'TxtPace7
        resources.ApplyResources(Me.TxtPace7, "TxtPace7")
        Me.TxtPace7.Name = "TxtPace7"
        'LblLevel7
        Me.LblLevel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(185, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.LblLevel7, "LblLevel7")
        Me.LblLevel7.Name = "LblLevel7"
        'TxtHR7
        resources.ApplyResources(Me.TxtHR7, "TxtHR7")
        Me.TxtHR7.Name = "TxtHR7"
        'OptWatts2
        resources.ApplyResources(Me.OptWatts2, "OptWatts2")
        Me.OptWatts2.Name = "OptWatts2"
        'OptCals2
        resources.ApplyResources(Me.OptCals2, "OptCals2")
        Me.OptCals2.Name = "OptCals2"
        'Label1
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        'Panel11
        Me.Panel11.BackColor = System.Drawing.Color.Transparent
        Me.Panel11.Controls.Add(Me.ChkSPM)
        Me.Panel11.Controls.Add(Me.ChkHR)
        Me.Panel11.Controls.Add(Me.ChkPace)
        Me.Panel11.Controls.Add(Me.Label33)
        Me.Panel11.Controls.Add(Me.Label26)
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.Name = "Panel11"
        'ChkSPM
        Me.ChkSPM.Checked = True
        Me.ChkSPM.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.ChkSPM, "ChkSPM")
        Me.ChkSPM.Name = "ChkSPM"
        'ChkHR
        Me.ChkHR.Checked = True
        Me.ChkHR.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.ChkHR, "ChkHR")
        Me.ChkHR.Name = "ChkHR"
        'ChkPace
        Me.ChkPace.Checked = True
        Me.ChkPace.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.ChkPace, "ChkPace")
        Me.ChkPace.Name = "ChkPace"
        'Label33
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        'Label26
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        'Label14
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        'TxtLevel0
        resources.ApplyResources(Me.TxtLevel0, "TxtLevel0")
        Me.TxtLevel0.Name = "TxtLevel0"
        Me.TxtLevel0.Tag = "7"
        'TxtLevel1
        resources.ApplyResources(Me.TxtLevel1, "TxtLevel1")
        Me.TxtLevel1.Name = "TxtLevel1"
        Me.TxtLevel1.Tag = "6"
        'TxtLevel2
        resources.ApplyResources(Me.TxtLevel2, "TxtLevel2")
        Me.TxtLevel2.Name = "TxtLevel2"
        Me.TxtLevel2.Tag = "5"
        'TxtLevel3
        resources.ApplyResources(Me.TxtLevel3, "TxtLevel3")
        Me.TxtLevel3.Name = "TxtLevel3"
        Me.TxtLevel3.Tag = "4"
        'TxtLevel4
        resources.ApplyResources(Me.TxtLevel4, "TxtLevel4")
        Me.TxtLevel4.Name = "TxtLevel4"
        Me.TxtLevel4.Tag = "3"
        'TxtLevel5
        resources.ApplyResources(Me.TxtLevel5, "TxtLevel5")
        Me.TxtLevel5.Name = "TxtLevel5"
        Me.TxtLevel5.Tag = "2"
        'Panel10
        Me.Panel10.BackColor = System.Drawing.Color.Transparent
        Me.Panel10.Controls.Add(Me.lblPace5)
        Me.Panel10.Controls.Add(Me.TxtSPM5)
        Me.Panel10.Controls.Add(Me.TxtPace5)
        Me.Panel10.Controls.Add(Me.LblLevel5)
        Me.Panel10.Controls.Add(Me.TxtHR5)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        'lblPace5
        Me.lblPace5.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.lblPace5, "lblPace5")
        Me.lblPace5.Name = "lblPace5"
        Me.lblPace5.Tag = ""
        'TxtSPM5
        resources.ApplyResources(Me.TxtSPM5, "TxtSPM5")
        Me.TxtSPM5.Name = "TxtSPM5"
        'TxtPace5
        resources.ApplyResources(Me.TxtPace5, "TxtPace5")
        Me.TxtPace5.Name = "TxtPace5"
        'LblLevel5
        Me.LblLevel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.LblLevel5, "LblLevel5")
        Me.LblLevel5.Name = "LblLevel5"
        'TxtHR5
        resources.ApplyResources(Me.TxtHR5, "TxtHR5")
        Me.TxtHR5.Name = "TxtHR5"
        'Panel9
        Me.Panel9.BackColor = System.Drawing.Color.Transparent
        Me.Panel9.Controls.Add(Me.lblPace4)
        Me.Panel9.Controls.Add(Me.TxtSPM4)
        Me.Panel9.Controls.Add(Me.LblLevel4)
        Me.Panel9.Controls.Add(Me.TxtHR4)
        Me.Panel9.Controls.Add(Me.TxtPace4)
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
        'lblPace4
        Me.lblPace4.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.lblPace4, "lblPace4")
        Me.lblPace4.Name = "lblPace4"
        Me.lblPace4.Tag = ""
        'TxtSPM4
        resources.ApplyResources(Me.TxtSPM4, "TxtSPM4")
        Me.TxtSPM4.Name = "TxtSPM4"
        'LblLevel4
        Me.LblLevel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(210, Byte), Integer))
        resources.ApplyResources(Me.LblLevel4, "LblLevel4")
        Me.LblLevel4.Name = "LblLevel4"
        'TxtHR4
        resources.ApplyResources(Me.TxtHR4, "TxtHR4")
        Me.TxtHR4.Name = "TxtHR4"
        'TxtPace4
        resources.ApplyResources(Me.TxtPace4, "TxtPace4")
        Me.TxtPace4.Name = "TxtPace4"
        'Panel8
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.Controls.Add(Me.lblPace3)
        Me.Panel8.Controls.Add(Me.TxtSPM3)
        Me.Panel8.Controls.Add(Me.TxtHR3)
        Me.Panel8.Controls.Add(Me.LblLevel3)
        Me.Panel8.Controls.Add(Me.TxtPace3)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        'lblPace3
        Me.lblPace3.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.lblPace3, "lblPace3")
        Me.lblPace3.Name = "lblPace3"
        Me.lblPace3.Tag = ""
        'TxtSPM3
        resources.ApplyResources(Me.TxtSPM3, "TxtSPM3")
        Me.TxtSPM3.Name = "TxtSPM3"
        'TxtHR3
        resources.ApplyResources(Me.TxtHR3, "TxtHR3")
        Me.TxtHR3.Name = "TxtHR3"
        'LblLevel3
        Me.LblLevel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(150, Byte), Integer))
        resources.ApplyResources(Me.LblLevel3, "LblLevel3")
        Me.LblLevel3.Name = "LblLevel3"
        'TxtPace3
        resources.ApplyResources(Me.TxtPace3, "TxtPace3")
        Me.TxtPace3.Name = "TxtPace3"
        'Panel7
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Controls.Add(Me.lblPace2)
        Me.Panel7.Controls.Add(Me.TxtSPM2)
        Me.Panel7.Controls.Add(Me.TxtHR2)
        Me.Panel7.Controls.Add(Me.LblLevel2)
        Me.Panel7.Controls.Add(Me.TxtPace2)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        'lblPace2
        Me.lblPace2.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.lblPace2, "lblPace2")
        Me.lblPace2.Name = "lblPace2"
        Me.lblPace2.Tag = ""
        'TxtSPM2
        resources.ApplyResources(Me.TxtSPM2, "TxtSPM2")
        Me.TxtSPM2.Name = "TxtSPM2"
        'TxtHR2
        resources.ApplyResources(Me.TxtHR2, "TxtHR2")
        Me.TxtHR2.Name = "TxtHR2"
        'LblLevel2
        Me.LblLevel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(180, Byte), Integer))
        resources.ApplyResources(Me.LblLevel2, "LblLevel2")
        Me.LblLevel2.Name = "LblLevel2"
        'TxtPace2
        resources.ApplyResources(Me.TxtPace2, "TxtPace2")
        Me.TxtPace2.Name = "TxtPace2"
        'Panel6
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.lblPace1)
        Me.Panel6.Controls.Add(Me.TxtPace1)
        Me.Panel6.Controls.Add(Me.TxtHR1)
        Me.Panel6.Controls.Add(Me.LblLevel1)
        Me.Panel6.Controls.Add(Me.TxtSPM1)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        'lblPace1
        Me.lblPace1.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.lblPace1, "lblPace1")
        Me.lblPace1.Name = "lblPace1"
        Me.lblPace1.Tag = ""
        'TxtPace1
        resources.ApplyResources(Me.TxtPace1, "TxtPace1")
        Me.TxtPace1.Name = "TxtPace1"
        'TxtHR1
        resources.ApplyResources(Me.TxtHR1, "TxtHR1")
        Me.TxtHR1.Name = "TxtHR1"
        'LblLevel1
        Me.LblLevel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(155, Byte), Integer))
        resources.ApplyResources(Me.LblLevel1, "LblLevel1")
        Me.LblLevel1.Name = "LblLevel1"
        'TxtSPM1
        resources.ApplyResources(Me.TxtSPM1, "TxtSPM1")
        Me.TxtSPM1.Name = "TxtSPM1"
        'Panel15
        Me.Panel15.BackColor = System.Drawing.Color.Transparent
        Me.Panel15.Controls.Add(Me.LblLevel0)
        resources.ApplyResources(Me.Panel15, "Panel15")
        Me.Panel15.Name = "Panel15"
        'LblLevel0
        Me.LblLevel0.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(170, Byte), Integer))
        resources.ApplyResources(Me.LblLevel0, "LblLevel0")
        Me.LblLevel0.Name = "LblLevel0"
        'TxtPace0
        resources.ApplyResources(Me.TxtPace0, "TxtPace0")
        Me.TxtPace0.Name = "TxtPace0"
        'TxtHR0
        resources.ApplyResources(Me.TxtHR0, "TxtHR0")
        Me.TxtHR0.Name = "TxtHR0"
        'TxtSPM0
        resources.ApplyResources(Me.TxtSPM0, "TxtSPM0")
        Me.TxtSPM0.Name = "TxtSPM0"
        'Label22
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        'TabPage0
        Me.TabPage0.BackColor = System.Drawing.Color.Transparent
        Me.TabPage0.Controls.Add(Me.lblActiveX)
        Me.TabPage0.Controls.Add(Me.LabSplitDuration)
        Me.TabPage0.Controls.Add(Me.Label19)
        Me.TabPage0.Controls.Add(Me.TxtSplits)
        Me.TabPage0.Controls.Add(Me.TxtActive)
        Me.TabPage0.Controls.Add(Me.Label7)
        Me.TabPage0.Controls.Add(Me.LblDuration)
        resources.ApplyResources(Me.TabPage0, "TabPage0")
        Me.TabPage0.Name = "TabPage0"
        Me.TabPage0.UseVisualStyleBackColor = True
        'lblActiveX
        Me.lblActiveX.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.lblActiveX, "lblActiveX")
        Me.lblActiveX.Name = "lblActiveX"
        Me.lblActiveX.Tag = "300"
        'LabSplitDuration
        resources.ApplyResources(Me.LabSplitDuration, "LabSplitDuration")
        Me.LabSplitDuration.Name = "LabSplitDuration"
        'Label19
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        'TxtActive
        resources.ApplyResources(Me.TxtActive, "TxtActive")
        Me.TxtActive.Name = "TxtActive"
        Me.TxtActive.Tag = "300"
        'Label7
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        'Label8
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        'Label6
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        'Label12
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        'Panel1
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.OptTime)
        Me.Panel1.Controls.Add(Me.OptDistance)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        'Panel2
        Me.Panel2.Controls.Add(Me.TxtName)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.btnCancel)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        'TxtName
        resources.ApplyResources(Me.TxtName, "TxtName")
        Me.TxtName.Name = "TxtName"
        'Label11
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        'btnSave
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        'btnCancel
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        'Panel3
        Me.Panel3.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        'OptWatts
        resources.ApplyResources(Me.OptWatts, "OptWatts")
        Me.OptWatts.Name = "OptWatts"
        'OptCals
        resources.ApplyResources(Me.OptCals, "OptCals")
        Me.OptCals.Name = "OptCals"
        'ChkHRTrgt
        resources.ApplyResources(Me.ChkHRTrgt, "ChkHRTrgt")
        Me.ChkHRTrgt.Name = "ChkHRTrgt"
        'Label18
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        'Label16
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        'Label13
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        'Label20
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        'Label21
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        'TxtReps
        resources.ApplyResources(Me.TxtReps, "TxtReps")
        Me.TxtReps.Name = "TxtReps"
        'Label15
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        'TxtHR8
        resources.ApplyResources(Me.TxtHR8, "TxtHR8")
        Me.TxtHR8.Name = "TxtHR8"
        'TxtPace9
        resources.ApplyResources(Me.TxtPace9, "TxtPace9")
        Me.TxtPace9.Name = "TxtPace9"
        Me.TxtPace9.Tag = "135"
        'TxtPace8
        resources.ApplyResources(Me.TxtPace8, "TxtPace8")
        Me.TxtPace8.Name = "TxtPace8"
        Me.TxtPace8.Tag = "3"
        'TabSessionType
        Me.TabSessionType.Controls.Add(Me.TabPage0)
        Me.TabSessionType.Controls.Add(Me.TabPage1)
        Me.TabSessionType.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabSessionType, "TabSessionType")
        Me.TabSessionType.Multiline = True
        Me.TabSessionType.Name = "TabSessionType"
        Me.TabSessionType.SelectedIndex = 0
        Me.TabSessionType.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        'TabPage1
        Me.TabPage1.Controls.Add(Me.chkChallengeModeFI)
        Me.TabPage1.Controls.Add(Me.OptNone)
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
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        'OptNone
        resources.ApplyResources(Me.OptNone, "OptNone")
        Me.OptNone.Name = "OptNone"
        'lblRecoveryX
        Me.lblRecoveryX.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.lblRecoveryX, "lblRecoveryX")
        Me.lblRecoveryX.Name = "lblRecoveryX"
        Me.lblRecoveryX.Tag = "135"
        'Label5
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        'TxtRecovery
        resources.ApplyResources(Me.TxtRecovery, "TxtRecovery")
        Me.TxtRecovery.Name = "TxtRecovery"
        Me.TxtRecovery.Tag = "135"
        'OptRest
        resources.ApplyResources(Me.OptRest, "OptRest")
        Me.OptRest.Name = "OptRest"
        'DateTimePicker
        resources.ApplyResources(Me.DateTimePicker, "DateTimePicker")
        Me.DateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker.Name = "DateTimePicker"
        Me.DateTimePicker.ShowUpDown = True
        Me.DateTimePicker.Value = New Date(2001, 11, 15, 19, 20, 18, 732)
        'PanTargets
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
        resources.ApplyResources(Me.PanTargets, "PanTargets")
        Me.PanTargets.Name = "PanTargets"
        'lblPace8
        Me.lblPace8.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.lblPace8, "lblPace8")
        Me.lblPace8.Name = "lblPace8"
        Me.lblPace8.Tag = "3"
        'lblPace9
        Me.lblPace9.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.lblPace9, "lblPace9")
        Me.lblPace9.Name = "lblPace9"
        Me.lblPace9.Tag = "135"
        'TxtSPM8
        resources.ApplyResources(Me.TxtSPM8, "TxtSPM8")
        Me.TxtSPM8.Name = "TxtSPM8"
        'TxtSPM9
        resources.ApplyResources(Me.TxtSPM9, "TxtSPM9")
        Me.TxtSPM9.Name = "TxtSPM9"
        'TxtHR9
        resources.ApplyResources(Me.TxtHR9, "TxtHR9")
        Me.TxtHR9.Name = "TxtHR9"
        'OptMeter
        resources.ApplyResources(Me.OptMeter, "OptMeter")
        Me.OptMeter.Checked = True
        Me.OptMeter.Name = "OptMeter"
        Me.OptMeter.TabStop = True
        'Label4
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        'LblRecoveryDuration
        resources.ApplyResources(Me.LblRecoveryDuration, "LblRecoveryDuration")
        Me.LblRecoveryDuration.Name = "LblRecoveryDuration"
        'NumericUpDown
        resources.ApplyResources(Me.NumericUpDown, "NumericUpDown")
        Me.NumericUpDown.Name = "NumericUpDown"
        'CmbLevel
        Me.CmbLevel.DropDownWidth = 121
        resources.ApplyResources(Me.CmbLevel, "CmbLevel")
        Me.CmbLevel.Name = "CmbLevel"
        Me.CmbLevel.Tag = "ALV0"
        'chkChallengeModeFI
        resources.ApplyResources(Me.chkChallengeModeFI, "chkChallengeModeFI")
        Me.chkChallengeModeFI.Name = "chkChallengeModeFI"
        'frmCustomSessionStudio
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.TabSessionType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Name = "frmCustomSessionStudio"
        CType(Me.DGrIntervals, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanStyle.ResumeLayout(False)
        Me.PanIntervals.ResumeLayout(False)
        Me.PanTotals.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.PanWorkLevels.ResumeLayout(False)
        Me.PanWorkLevels.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.TabPage0.ResumeLayout(False)
        Me.TabPage0.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.TabSessionType.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.PanTargets.ResumeLayout(False)
        Me.PanTargets.PerformLayout()
        CType(Me.NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
