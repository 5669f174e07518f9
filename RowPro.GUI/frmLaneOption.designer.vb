<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLaneOption
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lsvSelect As System.Windows.Forms.ListView
    Friend WithEvents RDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents RDetail As System.Windows.Forms.ColumnHeader
    Friend WithEvents RAvPace As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents tipLaneOption As System.Windows.Forms.ToolTip
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLaneOption))
        Me.lsvSelect = New System.Windows.Forms.ListView
        Me.RDate = New System.Windows.Forms.ColumnHeader
        Me.RAvPace = New System.Windows.Forms.ColumnHeader
        Me.RDetail = New System.Windows.Forms.ColumnHeader
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.tipLaneOption = New System.Windows.Forms.ToolTip(Me.components)
        Me.ctlSPM = New RowPro.GUI.ctlNumberBox
        Me.ctlHRMax = New RowPro.GUI.ctlNumberBox
        Me.ctlHRMin = New RowPro.GUI.ctlNumberBox
        Me.ctlSPMMax = New RowPro.GUI.ctlNumberBox
        Me.ctlSPMMin = New RowPro.GUI.ctlNumberBox
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.pnlLeft = New System.Windows.Forms.Panel
        Me.pnlRight = New System.Windows.Forms.Panel
        Me.pnlButton = New System.Windows.Forms.Panel
        Me.ctlPaceBox = New RowPro.GUI.ctlPaceBox
        Me.chkQuickPaceBoat = New System.Windows.Forms.CheckBox
        Me.pnlMyself = New System.Windows.Forms.Panel
        Me.picBadHR = New System.Windows.Forms.PictureBox
        Me.picBadSPM = New System.Windows.Forms.PictureBox
        Me.picBadPace = New System.Windows.Forms.PictureBox
        Me.ctlPaceMin = New RowPro.GUI.ctlPaceBox
        Me.ctlPaceMax = New RowPro.GUI.ctlPaceBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkSPMTargets = New System.Windows.Forms.CheckBox
        Me.chkHRTargets = New System.Windows.Forms.CheckBox
        Me.chkPaceTargets = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlQuickPaceBoat = New System.Windows.Forms.Panel
        Me.rdbPaceBoat = New System.Windows.Forms.RadioButton
        Me.rdbPacesetter = New System.Windows.Forms.RadioButton
        Me.rdbPastRow = New System.Windows.Forms.RadioButton
        Me.rdbCompetitor = New System.Windows.Forms.RadioButton
        Me.rdbClear = New System.Windows.Forms.RadioButton
        Me.rdbMeLive = New System.Windows.Forms.RadioButton
        Me.btnSelect = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlMyself.SuspendLayout()
        CType(Me.picBadHR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBadSPM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBadPace, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlQuickPaceBoat.SuspendLayout()
        Me.SuspendLayout()
        '
        'lsvSelect
        '
        Me.lsvSelect.AutoArrange = False
        Me.lsvSelect.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.RDate, Me.RAvPace, Me.RDetail})
        resources.ApplyResources(Me.lsvSelect, "lsvSelect")
        Me.lsvSelect.FullRowSelect = True
        Me.lsvSelect.HideSelection = False
        Me.lsvSelect.Name = "lsvSelect"
        Me.lsvSelect.UseCompatibleStateImageBehavior = False
        Me.lsvSelect.View = System.Windows.Forms.View.Details
        '
        'RDate
        '
        resources.ApplyResources(Me.RDate, "RDate")
        '
        'RAvPace
        '
        resources.ApplyResources(Me.RAvPace, "RAvPace")
        '
        'RDetail
        '
        resources.ApplyResources(Me.RDetail, "RDetail")
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Name = "lblTitle"
        '
        'lblDescription
        '
        resources.ApplyResources(Me.lblDescription, "lblDescription")
        Me.lblDescription.Name = "lblDescription"
        '
        'ctlSPM
        '
        Me.ctlSPM.DefaultValue = 24
        resources.ApplyResources(Me.ctlSPM, "ctlSPM")
        Me.ctlSPM.MaxLength = 2
        Me.ctlSPM.MaxValue = 82
        Me.ctlSPM.MinValue = 13
        Me.ctlSPM.Name = "ctlSPM"
        Me.tipLaneOption.SetToolTip(Me.ctlSPM, resources.GetString("ctlSPM.ToolTip"))
        Me.ctlSPM.ToolTip = Nothing
        Me.ctlSPM.Value = 24
        '
        'ctlHRMax
        '
        Me.ctlHRMax.DefaultValue = 120
        resources.ApplyResources(Me.ctlHRMax, "ctlHRMax")
        Me.ctlHRMax.MaxLength = 3
        Me.ctlHRMax.MaxValue = 250
        Me.ctlHRMax.MinValue = 70
        Me.ctlHRMax.Name = "ctlHRMax"
        Me.tipLaneOption.SetToolTip(Me.ctlHRMax, resources.GetString("ctlHRMax.ToolTip"))
        Me.ctlHRMax.ToolTip = Nothing
        Me.ctlHRMax.Value = 120
        '
        'ctlHRMin
        '
        Me.ctlHRMin.DefaultValue = 100
        resources.ApplyResources(Me.ctlHRMin, "ctlHRMin")
        Me.ctlHRMin.MaxLength = 3
        Me.ctlHRMin.MaxValue = 250
        Me.ctlHRMin.MinValue = 70
        Me.ctlHRMin.Name = "ctlHRMin"
        Me.tipLaneOption.SetToolTip(Me.ctlHRMin, resources.GetString("ctlHRMin.ToolTip"))
        Me.ctlHRMin.ToolTip = Nothing
        Me.ctlHRMin.Value = 100
        '
        'ctlSPMMax
        '
        Me.ctlSPMMax.DefaultValue = 24
        resources.ApplyResources(Me.ctlSPMMax, "ctlSPMMax")
        Me.ctlSPMMax.MaxLength = 2
        Me.ctlSPMMax.MaxValue = 82
        Me.ctlSPMMax.MinValue = 13
        Me.ctlSPMMax.Name = "ctlSPMMax"
        Me.tipLaneOption.SetToolTip(Me.ctlSPMMax, resources.GetString("ctlSPMMax.ToolTip"))
        Me.ctlSPMMax.ToolTip = Nothing
        Me.ctlSPMMax.Value = 24
        '
        'ctlSPMMin
        '
        Me.ctlSPMMin.DefaultValue = 20
        resources.ApplyResources(Me.ctlSPMMin, "ctlSPMMin")
        Me.ctlSPMMin.MaxLength = 2
        Me.ctlSPMMin.MaxValue = 82
        Me.ctlSPMMin.MinValue = 13
        Me.ctlSPMMin.Name = "ctlSPMMin"
        Me.tipLaneOption.SetToolTip(Me.ctlSPMMin, resources.GetString("ctlSPMMin.ToolTip"))
        Me.ctlSPMMin.ToolTip = Nothing
        Me.ctlSPMMin.Value = 20
        '
        'pnlTop
        '
        Me.pnlTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlTop, "pnlTop")
        Me.pnlTop.Name = "pnlTop"
        '
        'pnlBottom
        '
        Me.pnlBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlBottom, "pnlBottom")
        Me.pnlBottom.Name = "pnlBottom"
        '
        'pnlLeft
        '
        Me.pnlLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlLeft, "pnlLeft")
        Me.pnlLeft.Name = "pnlLeft"
        '
        'pnlRight
        '
        Me.pnlRight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pnlRight, "pnlRight")
        Me.pnlRight.Name = "pnlRight"
        '
        'pnlButton
        '
        Me.pnlButton.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.pnlButton, "pnlButton")
        Me.pnlButton.Name = "pnlButton"
        '
        'ctlPaceBox
        '
        Me.ctlPaceBox.AllowZeroTime = True
        Me.ctlPaceBox.DecimalPlaces = 1
        Me.ctlPaceBox.DefaultTime = New Decimal(New Integer() {120, 0, 0, 0})
        resources.ApplyResources(Me.ctlPaceBox, "ctlPaceBox")
        Me.ctlPaceBox.MaxTime = New Decimal(New Integer() {480, 0, 0, 0})
        Me.ctlPaceBox.MinTime = New Decimal(New Integer() {60, 0, 0, 0})
        Me.ctlPaceBox.Name = "ctlPaceBox"
        Me.ctlPaceBox.ShowZeroTime = True
        Me.ctlPaceBox.Time = New Decimal(New Integer() {130, 0, 0, 0})
        '
        'chkQuickPaceBoat
        '
        Me.chkQuickPaceBoat.Checked = True
        Me.chkQuickPaceBoat.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkQuickPaceBoat, "chkQuickPaceBoat")
        Me.chkQuickPaceBoat.Name = "chkQuickPaceBoat"
        '
        'pnlMyself
        '
        Me.pnlMyself.Controls.Add(Me.picBadHR)
        Me.pnlMyself.Controls.Add(Me.picBadSPM)
        Me.pnlMyself.Controls.Add(Me.picBadPace)
        Me.pnlMyself.Controls.Add(Me.ctlHRMax)
        Me.pnlMyself.Controls.Add(Me.ctlHRMin)
        Me.pnlMyself.Controls.Add(Me.ctlSPMMax)
        Me.pnlMyself.Controls.Add(Me.ctlSPMMin)
        Me.pnlMyself.Controls.Add(Me.ctlPaceMin)
        Me.pnlMyself.Controls.Add(Me.ctlPaceMax)
        Me.pnlMyself.Controls.Add(Me.Label4)
        Me.pnlMyself.Controls.Add(Me.Label3)
        Me.pnlMyself.Controls.Add(Me.Label2)
        Me.pnlMyself.Controls.Add(Me.chkSPMTargets)
        Me.pnlMyself.Controls.Add(Me.chkHRTargets)
        Me.pnlMyself.Controls.Add(Me.chkPaceTargets)
        Me.pnlMyself.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.pnlMyself, "pnlMyself")
        Me.pnlMyself.Name = "pnlMyself"
        '
        'picBadHR
        '
        resources.ApplyResources(Me.picBadHR, "picBadHR")
        Me.picBadHR.Name = "picBadHR"
        Me.picBadHR.TabStop = False
        '
        'picBadSPM
        '
        resources.ApplyResources(Me.picBadSPM, "picBadSPM")
        Me.picBadSPM.Name = "picBadSPM"
        Me.picBadSPM.TabStop = False
        '
        'picBadPace
        '
        resources.ApplyResources(Me.picBadPace, "picBadPace")
        Me.picBadPace.Name = "picBadPace"
        Me.picBadPace.TabStop = False
        '
        'ctlPaceMin
        '
        Me.ctlPaceMin.AllowZeroTime = True
        Me.ctlPaceMin.DecimalPlaces = 1
        Me.ctlPaceMin.DefaultTime = New Decimal(New Integer() {120, 0, 0, 0})
        resources.ApplyResources(Me.ctlPaceMin, "ctlPaceMin")
        Me.ctlPaceMin.MaxTime = New Decimal(New Integer() {180, 0, 0, 0})
        Me.ctlPaceMin.MinTime = New Decimal(New Integer() {60, 0, 0, 0})
        Me.ctlPaceMin.Name = "ctlPaceMin"
        Me.ctlPaceMin.ShowZeroTime = True
        Me.ctlPaceMin.Time = New Decimal(New Integer() {135, 0, 0, 0})
        '
        'ctlPaceMax
        '
        Me.ctlPaceMax.AllowZeroTime = True
        Me.ctlPaceMax.DecimalPlaces = 1
        Me.ctlPaceMax.DefaultTime = New Decimal(New Integer() {120, 0, 0, 0})
        resources.ApplyResources(Me.ctlPaceMax, "ctlPaceMax")
        Me.ctlPaceMax.MaxTime = New Decimal(New Integer() {180, 0, 0, 0})
        Me.ctlPaceMax.MinTime = New Decimal(New Integer() {60, 0, 0, 0})
        Me.ctlPaceMax.Name = "ctlPaceMax"
        Me.ctlPaceMax.ShowZeroTime = True
        Me.ctlPaceMax.Time = New Decimal(New Integer() {125, 0, 0, 0})
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'chkSPMTargets
        '
        resources.ApplyResources(Me.chkSPMTargets, "chkSPMTargets")
        Me.chkSPMTargets.Name = "chkSPMTargets"
        '
        'chkHRTargets
        '
        resources.ApplyResources(Me.chkHRTargets, "chkHRTargets")
        Me.chkHRTargets.Name = "chkHRTargets"
        '
        'chkPaceTargets
        '
        resources.ApplyResources(Me.chkPaceTargets, "chkPaceTargets")
        Me.chkPaceTargets.Name = "chkPaceTargets"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'pnlQuickPaceBoat
        '
        Me.pnlQuickPaceBoat.Controls.Add(Me.ctlPaceBox)
        Me.pnlQuickPaceBoat.Controls.Add(Me.Label1)
        Me.pnlQuickPaceBoat.Controls.Add(Me.ctlSPM)
        Me.pnlQuickPaceBoat.Controls.Add(Me.chkQuickPaceBoat)
        resources.ApplyResources(Me.pnlQuickPaceBoat, "pnlQuickPaceBoat")
        Me.pnlQuickPaceBoat.Name = "pnlQuickPaceBoat"
        '
        'rdbPaceBoat
        '
        resources.ApplyResources(Me.rdbPaceBoat, "rdbPaceBoat")
        Me.rdbPaceBoat.Name = "rdbPaceBoat"
        Me.rdbPaceBoat.Tag = "1"
        '
        'rdbPacesetter
        '
        resources.ApplyResources(Me.rdbPacesetter, "rdbPacesetter")
        Me.rdbPacesetter.Name = "rdbPacesetter"
        Me.rdbPacesetter.Tag = "1"
        '
        'rdbPastRow
        '
        resources.ApplyResources(Me.rdbPastRow, "rdbPastRow")
        Me.rdbPastRow.Name = "rdbPastRow"
        Me.rdbPastRow.Tag = "1"
        '
        'rdbCompetitor
        '
        resources.ApplyResources(Me.rdbCompetitor, "rdbCompetitor")
        Me.rdbCompetitor.Name = "rdbCompetitor"
        Me.rdbCompetitor.Tag = "1"
        '
        'rdbClear
        '
        resources.ApplyResources(Me.rdbClear, "rdbClear")
        Me.rdbClear.Name = "rdbClear"
        Me.rdbClear.Tag = "1"
        '
        'rdbMeLive
        '
        resources.ApplyResources(Me.rdbMeLive, "rdbMeLive")
        Me.rdbMeLive.Name = "rdbMeLive"
        Me.rdbMeLive.Tag = "1"
        '
        'btnSelect
        '
        Me.btnSelect.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnSelect, "btnSelect")
        Me.btnSelect.Name = "btnSelect"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'frmLaneOption
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.rdbMeLive)
        Me.Controls.Add(Me.rdbClear)
        Me.Controls.Add(Me.rdbCompetitor)
        Me.Controls.Add(Me.rdbPastRow)
        Me.Controls.Add(Me.rdbPacesetter)
        Me.Controls.Add(Me.rdbPaceBoat)
        Me.Controls.Add(Me.pnlQuickPaceBoat)
        Me.Controls.Add(Me.pnlMyself)
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lsvSelect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmLaneOption"
        Me.pnlMyself.ResumeLayout(False)
        CType(Me.picBadHR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBadSPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBadPace, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlQuickPaceBoat.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctlPaceBox As GUI.ctlPaceBox
    Friend WithEvents chkQuickPaceBoat As System.Windows.Forms.CheckBox
    Friend WithEvents pnlMyself As System.Windows.Forms.Panel
    Friend WithEvents chkPaceTargets As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ctlSPM As GUI.ctlNumberBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlQuickPaceBoat As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents picBadPace As System.Windows.Forms.PictureBox
    Friend WithEvents picBadSPM As System.Windows.Forms.PictureBox
    Friend WithEvents picBadHR As System.Windows.Forms.PictureBox
    Friend WithEvents ctlHRMax As GUI.ctlNumberBox
    Friend WithEvents ctlHRMin As GUI.ctlNumberBox
    Friend WithEvents ctlSPMMax As GUI.ctlNumberBox
    Friend WithEvents ctlSPMMin As GUI.ctlNumberBox
    Friend WithEvents chkSPMTargets As System.Windows.Forms.CheckBox
    Friend WithEvents chkHRTargets As System.Windows.Forms.CheckBox
    Friend WithEvents ctlPaceMin As GUI.ctlPaceBox
    Friend WithEvents ctlPaceMax As GUI.ctlPaceBox
    Friend WithEvents rdbPaceBoat As System.Windows.Forms.RadioButton
    Friend WithEvents rdbPacesetter As System.Windows.Forms.RadioButton
    Friend WithEvents rdbPastRow As System.Windows.Forms.RadioButton
    Friend WithEvents rdbCompetitor As System.Windows.Forms.RadioButton
    Friend WithEvents rdbClear As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMeLive As System.Windows.Forms.RadioButton
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
