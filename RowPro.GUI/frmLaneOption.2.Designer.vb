Partial Class frmLaneOption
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLaneOption))
        Me.rdbPaceBoat = New System.Windows.Forms.RadioButton
        Me.rdbPacesetter = New System.Windows.Forms.RadioButton
        Me.rdbCompetitor = New System.Windows.Forms.RadioButton
        Me.rdbPastRow = New System.Windows.Forms.RadioButton
        Me.rdbClear = New System.Windows.Forms.RadioButton
        Me.rdbMeLive = New System.Windows.Forms.RadioButton
        Me.btnSelect = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lsvSelect = New System.Windows.Forms.ListView
        Me.RDate = New System.Windows.Forms.ColumnHeader
        Me.RAvPace = New System.Windows.Forms.ColumnHeader
        Me.RDetail = New System.Windows.Forms.ColumnHeader
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.tipLaneOption = New System.Windows.Forms.ToolTip(Me.components)
        Me.ctlSPM = New Rowpro.GUI.ctlNumberBox
        Me.ctlHRMax = New Rowpro.GUI.ctlNumberBox
        Me.ctlHRMin = New Rowpro.GUI.ctlNumberBox
        Me.ctlSPMMax = New Rowpro.GUI.ctlNumberBox
        Me.ctlSPMMin = New Rowpro.GUI.ctlNumberBox
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.pnlLeft = New System.Windows.Forms.Panel
        Me.pnlRight = New System.Windows.Forms.Panel
        Me.pnlButton = New System.Windows.Forms.Panel
        Me.ctlPaceBox = New Rowpro.GUI.ctlPaceBox
        Me.chkQuickPaceBoat = New System.Windows.Forms.CheckBox
        Me.pnlMyself = New System.Windows.Forms.Panel
        Me.picBadHR = New System.Windows.Forms.PictureBox
        Me.picBadSPM = New System.Windows.Forms.PictureBox
        Me.picBadPace = New System.Windows.Forms.PictureBox
        Me.ctlPaceMin = New Rowpro.GUI.ctlPaceBox
        Me.ctlPaceMax = New Rowpro.GUI.ctlPaceBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkSPMTargets = New System.Windows.Forms.CheckBox
        Me.chkHRTargets = New System.Windows.Forms.CheckBox
        Me.chkPaceTargets = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlQuickPaceBoat = New System.Windows.Forms.Panel
        Me.pnlMyself.SuspendLayout()
        Me.pnlQuickPaceBoat.SuspendLayout()
        Me.SuspendLayout()
        '
        'rdbPaceBoat
        '
        Me.rdbPaceBoat.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbPaceBoat.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbPaceBoat.Location = New System.Drawing.Point(480, 8)
        Me.rdbPaceBoat.Name = "rdbPaceBoat"
        Me.rdbPaceBoat.Size = New System.Drawing.Size(112, 26)
        Me.rdbPaceBoat.TabIndex = 0
        Me.rdbPaceBoat.Text = "Pace Boat"
        Me.rdbPaceBoat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdbPacesetter
        '
        Me.rdbPacesetter.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbPacesetter.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbPacesetter.Location = New System.Drawing.Point(480, 40)
        Me.rdbPacesetter.Name = "rdbPacesetter"
        Me.rdbPacesetter.Size = New System.Drawing.Size(112, 26)
        Me.rdbPacesetter.TabIndex = 1
        Me.rdbPacesetter.Text = "Pacesetter"
        Me.rdbPacesetter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdbCompetitor
        '
        Me.rdbCompetitor.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbCompetitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbCompetitor.Location = New System.Drawing.Point(480, 104)
        Me.rdbCompetitor.Name = "rdbCompetitor"
        Me.rdbCompetitor.Size = New System.Drawing.Size(112, 26)
        Me.rdbCompetitor.TabIndex = 3
        Me.rdbCompetitor.Text = "Competitor"
        Me.rdbCompetitor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdbPastRow
        '
        Me.rdbPastRow.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbPastRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbPastRow.Location = New System.Drawing.Point(480, 72)
        Me.rdbPastRow.Name = "rdbPastRow"
        Me.rdbPastRow.Size = New System.Drawing.Size(112, 26)
        Me.rdbPastRow.TabIndex = 2
        Me.rdbPastRow.Text = "Past Row"
        Me.rdbPastRow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdbClear
        '
        Me.rdbClear.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbClear.Location = New System.Drawing.Point(480, 168)
        Me.rdbClear.Name = "rdbClear"
        Me.rdbClear.Size = New System.Drawing.Size(112, 26)
        Me.rdbClear.TabIndex = 5
        Me.rdbClear.Text = "Clear"
        Me.rdbClear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdbMeLive
        '
        Me.rdbMeLive.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbMeLive.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbMeLive.Location = New System.Drawing.Point(480, 136)
        Me.rdbMeLive.Name = "rdbMeLive"
        Me.rdbMeLive.Size = New System.Drawing.Size(112, 26)
        Me.rdbMeLive.TabIndex = 4
        Me.rdbMeLive.Text = "Me Live"
        Me.rdbMeLive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tipLaneOption.SetToolTip(Me.rdbMeLive, "Only available in Lane 4")
        '
        'btnSelect
        '
        Me.btnSelect.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect.Location = New System.Drawing.Point(480, 216)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(112, 40)
        Me.btnSelect.TabIndex = 6
        Me.btnSelect.Text = "Select "
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(480, 264)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(112, 26)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        '
        'lsvSelect
        '
        Me.lsvSelect.AutoArrange = False
        Me.lsvSelect.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.RDate, Me.RAvPace, Me.RDetail})
        Me.lsvSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsvSelect.FullRowSelect = True
        Me.lsvSelect.HideSelection = False
        Me.lsvSelect.Location = New System.Drawing.Point(8, 40)
        Me.lsvSelect.Name = "lsvSelect"
        Me.lsvSelect.Size = New System.Drawing.Size(456, 248)
        Me.lsvSelect.TabIndex = 40
        Me.lsvSelect.View = System.Windows.Forms.View.Details
        Me.lsvSelect.Visible = False
        '
        'RDate
        '
        Me.RDate.Text = "Date"
        Me.RDate.Width = 90
        '
        'RAvPace
        '
        Me.RAvPace.Text = "Av Pace"
        Me.RAvPace.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RAvPace.Width = 90
        '
        'RDetail
        '
        Me.RDetail.Text = "Detail"
        Me.RDetail.Width = 272
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(96, 24)
        Me.lblTitle.TabIndex = 43
        Me.lblTitle.Text = "Lane 1:"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescription
        '
        Me.lblDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(40, 72)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(392, 152)
        Me.lblDescription.TabIndex = 44
        Me.lblDescription.Text = "The Pacesetter will keep pace with the targets you have set on your row."
        Me.lblDescription.Visible = False
        '
        'ctlSPM
        '
        Me.ctlSPM.DefaultValue = 24
        Me.ctlSPM.Location = New System.Drawing.Point(312, 8)
        Me.ctlSPM.MaxLength = 2
        Me.ctlSPM.MaxValue = 82
        Me.ctlSPM.MinValue = 13
        Me.ctlSPM.Name = "ctlSPM"
        Me.ctlSPM.Size = New System.Drawing.Size(32, 24)
        Me.ctlSPM.TabIndex = 60
        Me.tipLaneOption.SetToolTip(Me.ctlSPM, "Strokes Per Minute (between 13 and 82).")
        Me.ctlSPM.ToolTip = Nothing
        Me.ctlSPM.Value = 24
        '
        'ctlHRMax
        '
        Me.ctlHRMax.DefaultValue = 120
        Me.ctlHRMax.Location = New System.Drawing.Point(288, 176)
        Me.ctlHRMax.MaxLength = 3
        Me.ctlHRMax.MaxValue = 250
        Me.ctlHRMax.MinValue = 70
        Me.ctlHRMax.Name = "ctlHRMax"
        Me.ctlHRMax.Size = New System.Drawing.Size(40, 24)
        Me.ctlHRMax.TabIndex = 64
        Me.tipLaneOption.SetToolTip(Me.ctlHRMax, "Maximum Heart Rate (between 70 and 250).")
        Me.ctlHRMax.ToolTip = Nothing
        Me.ctlHRMax.Value = 120
        '
        'ctlHRMin
        '
        Me.ctlHRMin.DefaultValue = 100
        Me.ctlHRMin.Location = New System.Drawing.Point(224, 176)
        Me.ctlHRMin.MaxLength = 3
        Me.ctlHRMin.MaxValue = 250
        Me.ctlHRMin.MinValue = 70
        Me.ctlHRMin.Name = "ctlHRMin"
        Me.ctlHRMin.Size = New System.Drawing.Size(40, 24)
        Me.ctlHRMin.TabIndex = 63
        Me.tipLaneOption.SetToolTip(Me.ctlHRMin, "Minimum Heart Rate (between 70 and 250).")
        Me.ctlHRMin.ToolTip = Nothing
        Me.ctlHRMin.Value = 100
        '
        'ctlSPMMax
        '
        Me.ctlSPMMax.DefaultValue = 24
        Me.ctlSPMMax.Location = New System.Drawing.Point(280, 136)
        Me.ctlSPMMax.MaxLength = 2
        Me.ctlSPMMax.MaxValue = 82
        Me.ctlSPMMax.MinValue = 13
        Me.ctlSPMMax.Name = "ctlSPMMax"
        Me.ctlSPMMax.Size = New System.Drawing.Size(32, 24)
        Me.ctlSPMMax.TabIndex = 62
        Me.tipLaneOption.SetToolTip(Me.ctlSPMMax, "Maximum Strokes Per Minute (between 13 and 82).")
        Me.ctlSPMMax.ToolTip = Nothing
        Me.ctlSPMMax.Value = 24
        '
        'ctlSPMMin
        '
        Me.ctlSPMMin.DefaultValue = 20
        Me.ctlSPMMin.Location = New System.Drawing.Point(224, 136)
        Me.ctlSPMMin.MaxLength = 2
        Me.ctlSPMMin.MaxValue = 82
        Me.ctlSPMMin.MinValue = 13
        Me.ctlSPMMin.Name = "ctlSPMMin"
        Me.ctlSPMMin.Size = New System.Drawing.Size(32, 24)
        Me.ctlSPMMin.TabIndex = 61
        Me.tipLaneOption.SetToolTip(Me.ctlSPMMin, "Minimum Strokes Per Minute (between 13 and 82).")
        Me.ctlSPMMin.ToolTip = Nothing
        Me.ctlSPMMin.Value = 20
        '
        'pnlTop
        '
        Me.pnlTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(600, 1)
        Me.pnlTop.TabIndex = 45
        Me.pnlTop.Visible = False
        '
        'pnlBottom
        '
        Me.pnlBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBottom.Location = New System.Drawing.Point(0, 295)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(600, 1)
        Me.pnlBottom.TabIndex = 46
        Me.pnlBottom.Visible = False
        '
        'pnlLeft
        '
        Me.pnlLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(1, 296)
        Me.pnlLeft.TabIndex = 47
        Me.pnlLeft.Visible = False
        '
        'pnlRight
        '
        Me.pnlRight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRight.Location = New System.Drawing.Point(599, 20)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(1, 276)
        Me.pnlRight.TabIndex = 48
        Me.pnlRight.Visible = False
        '
        'pnlButton
        '
        Me.pnlButton.BackColor = System.Drawing.Color.White
        Me.pnlButton.Location = New System.Drawing.Point(599, 1)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(1, 19)
        Me.pnlButton.TabIndex = 49
        '
        'ctlPaceBox
        '
        Me.ctlPaceBox.AllowZeroTime = True
        Me.ctlPaceBox.DecimalPlaces = 1
        Me.ctlPaceBox.DefaultTime = CType(120, Decimal)
        Me.ctlPaceBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlPaceBox.Location = New System.Drawing.Point(176, 8)
        Me.ctlPaceBox.MaxTime = CType(180, Decimal)
        Me.ctlPaceBox.MinTime = CType(60, Decimal)
        Me.ctlPaceBox.Name = "ctlPaceBox"
        Me.ctlPaceBox.ShowZeroTime = True
        Me.ctlPaceBox.Size = New System.Drawing.Size(72, 24)
        Me.ctlPaceBox.TabIndex = 50
        Me.ctlPaceBox.Time = CType(130, Decimal)
        '
        'chkQuickPaceBoat
        '
        Me.chkQuickPaceBoat.Checked = True
        Me.chkQuickPaceBoat.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkQuickPaceBoat.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQuickPaceBoat.Location = New System.Drawing.Point(24, 8)
        Me.chkQuickPaceBoat.Name = "chkQuickPaceBoat"
        Me.chkQuickPaceBoat.Size = New System.Drawing.Size(152, 24)
        Me.chkQuickPaceBoat.TabIndex = 51
        Me.chkQuickPaceBoat.Text = "Quick Pace Boat:"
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
        Me.pnlMyself.Location = New System.Drawing.Point(8, 40)
        Me.pnlMyself.Name = "pnlMyself"
        Me.pnlMyself.Size = New System.Drawing.Size(456, 248)
        Me.pnlMyself.TabIndex = 52
        '
        'picBadHR
        '
        Me.picBadHR.Image = CType(resources.GetObject("picBadHR.Image"), System.Drawing.Image)
        Me.picBadHR.Location = New System.Drawing.Point(336, 179)
        Me.picBadHR.Name = "picBadHR"
        Me.picBadHR.Size = New System.Drawing.Size(24, 24)
        Me.picBadHR.TabIndex = 71
        Me.picBadHR.TabStop = False
        Me.picBadHR.Visible = False
        '
        'picBadSPM
        '
        Me.picBadSPM.Image = CType(resources.GetObject("picBadSPM.Image"), System.Drawing.Image)
        Me.picBadSPM.Location = New System.Drawing.Point(320, 139)
        Me.picBadSPM.Name = "picBadSPM"
        Me.picBadSPM.Size = New System.Drawing.Size(24, 24)
        Me.picBadSPM.TabIndex = 70
        Me.picBadSPM.TabStop = False
        Me.picBadSPM.Visible = False
        '
        'picBadPace
        '
        Me.picBadPace.Image = CType(resources.GetObject("picBadPace.Image"), System.Drawing.Image)
        Me.picBadPace.Location = New System.Drawing.Point(400, 99)
        Me.picBadPace.Name = "picBadPace"
        Me.picBadPace.Size = New System.Drawing.Size(24, 24)
        Me.picBadPace.TabIndex = 69
        Me.picBadPace.TabStop = False
        Me.picBadPace.Visible = False
        '
        'ctlPaceMin
        '
        Me.ctlPaceMin.AllowZeroTime = True
        Me.ctlPaceMin.DecimalPlaces = 1
        Me.ctlPaceMin.DefaultTime = CType(120, Decimal)
        Me.ctlPaceMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlPaceMin.Location = New System.Drawing.Point(320, 96)
        Me.ctlPaceMin.MaxTime = CType(180, Decimal)
        Me.ctlPaceMin.MinTime = CType(60, Decimal)
        Me.ctlPaceMin.Name = "ctlPaceMin"
        Me.ctlPaceMin.ShowZeroTime = True
        Me.ctlPaceMin.Size = New System.Drawing.Size(72, 24)
        Me.ctlPaceMin.TabIndex = 52
        Me.ctlPaceMin.Time = CType(135, Decimal)
        '
        'ctlPaceMax
        '
        Me.ctlPaceMax.AllowZeroTime = True
        Me.ctlPaceMax.DecimalPlaces = 1
        Me.ctlPaceMax.DefaultTime = CType(120, Decimal)
        Me.ctlPaceMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlPaceMax.Location = New System.Drawing.Point(224, 96)
        Me.ctlPaceMax.MaxTime = CType(180, Decimal)
        Me.ctlPaceMax.MinTime = CType(60, Decimal)
        Me.ctlPaceMax.Name = "ctlPaceMax"
        Me.ctlPaceMax.ShowZeroTime = True
        Me.ctlPaceMax.Size = New System.Drawing.Size(72, 24)
        Me.ctlPaceMax.TabIndex = 51
        Me.ctlPaceMax.Time = CType(125, Decimal)
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(272, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 23)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "-"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(264, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 23)
        Me.Label3.TabIndex = 66
        Me.Label3.Text = "-"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(304, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 23)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "-"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkSPMTargets
        '
        Me.chkSPMTargets.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSPMTargets.Location = New System.Drawing.Point(48, 136)
        Me.chkSPMTargets.Name = "chkSPMTargets"
        Me.chkSPMTargets.Size = New System.Drawing.Size(120, 24)
        Me.chkSPMTargets.TabIndex = 55
        Me.chkSPMTargets.Text = "SPM Targets:"
        '
        'chkHRTargets
        '
        Me.chkHRTargets.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHRTargets.Location = New System.Drawing.Point(48, 176)
        Me.chkHRTargets.Name = "chkHRTargets"
        Me.chkHRTargets.Size = New System.Drawing.Size(120, 24)
        Me.chkHRTargets.TabIndex = 54
        Me.chkHRTargets.Text = "HR Targets:"
        '
        'chkPaceTargets
        '
        Me.chkPaceTargets.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPaceTargets.Location = New System.Drawing.Point(48, 96)
        Me.chkPaceTargets.Name = "chkPaceTargets"
        Me.chkPaceTargets.Size = New System.Drawing.Size(120, 24)
        Me.chkPaceTargets.TabIndex = 53
        Me.chkPaceTargets.Text = "Pace Targets:"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(432, 56)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "If the selected Session does not contain any targets, then you may set your own t" & _
            "argets below:"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(264, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 23)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "SPM:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlQuickPaceBoat
        '
        Me.pnlQuickPaceBoat.Controls.Add(Me.ctlPaceBox)
        Me.pnlQuickPaceBoat.Controls.Add(Me.Label1)
        Me.pnlQuickPaceBoat.Controls.Add(Me.ctlSPM)
        Me.pnlQuickPaceBoat.Controls.Add(Me.chkQuickPaceBoat)
        Me.pnlQuickPaceBoat.Location = New System.Drawing.Point(120, 0)
        Me.pnlQuickPaceBoat.Name = "pnlQuickPaceBoat"
        Me.pnlQuickPaceBoat.Size = New System.Drawing.Size(352, 40)
        Me.pnlQuickPaceBoat.TabIndex = 61
        '
        'frmLaneOption
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(600, 296)
        Me.Controls.Add(Me.pnlQuickPaceBoat)
        Me.Controls.Add(Me.pnlMyself)
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.rdbClear)
        Me.Controls.Add(Me.rdbMeLive)
        Me.Controls.Add(Me.rdbCompetitor)
        Me.Controls.Add(Me.rdbPastRow)
        Me.Controls.Add(Me.rdbPacesetter)
        Me.Controls.Add(Me.rdbPaceBoat)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lsvSelect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLaneOption"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmLaneOption"
        Me.TopMost = True
        Me.pnlMyself.ResumeLayout(False)
        Me.pnlQuickPaceBoat.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
