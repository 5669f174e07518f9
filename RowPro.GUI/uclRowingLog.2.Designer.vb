Partial Class uclRowingLog
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ShowAll As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(uclRowingLog))
        Me.LsvRowLog = New System.Windows.Forms.ListView
        Me.Icon = New System.Windows.Forms.ColumnHeader
        Me.RDate = New System.Windows.Forms.ColumnHeader
        Me.RCategory = New System.Windows.Forms.ColumnHeader
        Me.RType = New System.Windows.Forms.ColumnHeader
        Me.RFormat = New System.Windows.Forms.ColumnHeader
        Me.RTime = New System.Windows.Forms.ColumnHeader
        Me.RMeters = New System.Windows.Forms.ColumnHeader
        Me.RPace = New System.Windows.Forms.ColumnHeader
        Me.RWatts = New System.Windows.Forms.ColumnHeader
        Me.RCalories = New System.Windows.Forms.ColumnHeader
        Me.RWarmUpDown = New System.Windows.Forms.ColumnHeader
        Me.RCumMeters = New System.Windows.Forms.ColumnHeader
        Me.RSD = New System.Windows.Forms.ColumnHeader
        Me.RC2 = New System.Windows.Forms.ColumnHeader
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.chkUseFilter = New System.Windows.Forms.CheckBox
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnImportRow = New System.Windows.Forms.Button
        Me.btnExportLog = New System.Windows.Forms.Button
        Me.chkIncludeWarmUpDn = New System.Windows.Forms.CheckBox
        Me.lblStartDistanceUnit = New System.Windows.Forms.Label
        Me.txtStartDistance = New System.Windows.Forms.TextBox
        Me.lblStartMetres = New System.Windows.Forms.Label
        Me.RowMenu = New System.Windows.Forms.ContextMenu
        Me.Delete = New System.Windows.Forms.MenuItem
        Me.DeleteStrokes = New System.Windows.Forms.MenuItem
        Me.Details = New System.Windows.Forms.MenuItem
        Me.Export = New System.Windows.Forms.MenuItem
        Me.UploadToC2 = New System.Windows.Forms.MenuItem
        Me.Transfer = New System.Windows.Forms.MenuItem
        Me.Display = New System.Windows.Forms.MenuItem
        Me.AvgPace = New System.Windows.Forms.MenuItem
        Me.AvgWatts = New System.Windows.Forms.MenuItem
        Me.Cals = New System.Windows.Forms.MenuItem
        Me.Notes = New System.Windows.Forms.MenuItem
        Me.Analyze = New System.Windows.Forms.MenuItem
        Me.btnManualRow = New System.Windows.Forms.Button
        Me.Calendar = New System.Windows.Forms.MonthCalendar
        Me.PanelDate = New System.Windows.Forms.Panel
        Me.BtnOK = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.BtnAfter = New System.Windows.Forms.Button
        Me.BtnBefore = New System.Windows.Forms.Button
        Me.BtnDate = New System.Windows.Forms.Button
        Me.BtnCategory = New System.Windows.Forms.Button
        Me.BtnType = New System.Windows.Forms.Button
        Me.BtnFormat = New System.Windows.Forms.Button
        Me.BtnTime = New System.Windows.Forms.Button
        Me.BtnSD = New System.Windows.Forms.Button
        Me.BtnC2 = New System.Windows.Forms.Button
        Me.BtnMeters = New System.Windows.Forms.Button
        Me.LsvFilter = New System.Windows.Forms.ListView
        Me.DisplayMember = New System.Windows.Forms.ColumnHeader
        Me.BtnReset = New System.Windows.Forms.Button
        Me.BtnPace = New System.Windows.Forms.Button
        Me.BtnRefresh = New System.Windows.Forms.Button
        Me.ShowAll = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnPM3Row = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.PanelDate.SuspendLayout()
        Me.SuspendLayout()
        '
        'LsvRowLog
        '
        Me.LsvRowLog.AutoArrange = False
        Me.LsvRowLog.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Icon, Me.RDate, Me.RCategory, Me.RType, Me.RFormat, Me.RTime, Me.RMeters, Me.RPace, Me.RWatts, Me.RCalories, Me.RWarmUpDown, Me.RCumMeters, Me.RSD, Me.RC2})
        Me.LsvRowLog.FullRowSelect = True
        Me.LsvRowLog.HideSelection = False
        Me.LsvRowLog.Location = New System.Drawing.Point(2, 48)
        Me.LsvRowLog.Name = "LsvRowLog"
        Me.LsvRowLog.Size = New System.Drawing.Size(670, 244)
        Me.LsvRowLog.SmallImageList = Me.ImageList
        Me.LsvRowLog.TabIndex = 3
        Me.LsvRowLog.View = System.Windows.Forms.View.Details
        '
        'Icon
        '
        Me.Icon.Text = ""
        Me.Icon.Width = 20
        '
        'RDate
        '
        Me.RDate.Text = "Date"
        Me.RDate.Width = 68
        '
        'RCategory
        '
        Me.RCategory.Text = "Category"
        Me.RCategory.Width = 65
        '
        'RType
        '
        Me.RType.Text = "Type"
        Me.RType.Width = 55
        '
        'RFormat
        '
        Me.RFormat.Text = "Format"
        Me.RFormat.Width = 80
        '
        'RTime
        '
        Me.RTime.Text = "Time"
        Me.RTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RMeters
        '
        Me.RMeters.Text = "Meters"
        Me.RMeters.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RMeters.Width = 50
        '
        'RPace
        '
        Me.RPace.Text = "/500m"
        Me.RPace.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RPace.Width = 50
        '
        'RWatts
        '
        Me.RWatts.Text = "Watts"
        Me.RWatts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RWatts.Width = 0
        '
        'RCalories
        '
        Me.RCalories.Text = "Cals"
        Me.RCalories.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RCalories.Width = 0
        '
        'RWarmUpDown
        '
        Me.RWarmUpDown.Text = "W UpDn"
        Me.RWarmUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RWarmUpDown.Width = 65
        '
        'RCumMeters
        '
        Me.RCumMeters.Text = "Cu. Meters"
        Me.RCumMeters.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RCumMeters.Width = 75
        '
        'RSD
        '
        Me.RSD.Text = "SD "
        Me.RSD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RSD.Width = 31
        '
        'RC2
        '
        Me.RC2.Text = "C2 "
        Me.RC2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RC2.Width = 30
        '
        'ImageList
        '
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'chkUseFilter
        '
        Me.chkUseFilter.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseFilter.Location = New System.Drawing.Point(8, 8)
        Me.chkUseFilter.Name = "chkUseFilter"
        Me.chkUseFilter.Size = New System.Drawing.Size(80, 24)
        Me.chkUseFilter.TabIndex = 0
        Me.chkUseFilter.Text = "Filters on"
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(330, 298)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(100, 24)
        Me.btnPrint.TabIndex = 7
        Me.btnPrint.Text = "Print Log..."
        '
        'btnImportRow
        '
        Me.btnImportRow.BackColor = System.Drawing.SystemColors.Control
        Me.btnImportRow.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnImportRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportRow.Location = New System.Drawing.Point(108, 298)
        Me.btnImportRow.Name = "btnImportRow"
        Me.btnImportRow.Size = New System.Drawing.Size(100, 24)
        Me.btnImportRow.TabIndex = 5
        Me.btnImportRow.Text = "Import..."
        '
        'btnExportLog
        '
        Me.btnExportLog.BackColor = System.Drawing.SystemColors.Control
        Me.btnExportLog.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExportLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportLog.Location = New System.Drawing.Point(222, 12)
        Me.btnExportLog.Name = "btnExportLog"
        Me.btnExportLog.Size = New System.Drawing.Size(90, 24)
        Me.btnExportLog.TabIndex = 26
        Me.btnExportLog.Text = "Export Log..."
        Me.btnExportLog.Visible = False
        '
        'chkIncludeWarmUpDn
        '
        Me.chkIncludeWarmUpDn.BackColor = System.Drawing.SystemColors.Control
        Me.chkIncludeWarmUpDn.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIncludeWarmUpDn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncludeWarmUpDn.Location = New System.Drawing.Point(384, 8)
        Me.chkIncludeWarmUpDn.Name = "chkIncludeWarmUpDn"
        Me.chkIncludeWarmUpDn.Size = New System.Drawing.Size(208, 16)
        Me.chkIncludeWarmUpDn.TabIndex = 1
        Me.chkIncludeWarmUpDn.Text = "Include Warm Up/Dn in Cu. Meters"
        Me.chkIncludeWarmUpDn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStartDistanceUnit
        '
        Me.lblStartDistanceUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblStartDistanceUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartDistanceUnit.ForeColor = System.Drawing.Color.Black
        Me.lblStartDistanceUnit.Location = New System.Drawing.Point(596, 28)
        Me.lblStartDistanceUnit.Name = "lblStartDistanceUnit"
        Me.lblStartDistanceUnit.Size = New System.Drawing.Size(48, 16)
        Me.lblStartDistanceUnit.TabIndex = 43
        Me.lblStartDistanceUnit.Text = "meters"
        '
        'txtStartDistance
        '
        Me.txtStartDistance.AutoSize = False
        Me.txtStartDistance.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStartDistance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartDistance.Location = New System.Drawing.Point(516, 28)
        Me.txtStartDistance.MaxLength = 20
        Me.txtStartDistance.Name = "txtStartDistance"
        Me.txtStartDistance.Size = New System.Drawing.Size(76, 15)
        Me.txtStartDistance.TabIndex = 2
        Me.txtStartDistance.Text = "0"
        Me.txtStartDistance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblStartMetres
        '
        Me.lblStartMetres.BackColor = System.Drawing.SystemColors.Control
        Me.lblStartMetres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartMetres.ForeColor = System.Drawing.Color.Black
        Me.lblStartMetres.Location = New System.Drawing.Point(404, 28)
        Me.lblStartMetres.Name = "lblStartMetres"
        Me.lblStartMetres.Size = New System.Drawing.Size(104, 16)
        Me.lblStartMetres.TabIndex = 42
        Me.lblStartMetres.Text = "Opening Balance:"
        Me.lblStartMetres.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'RowMenu
        '
        Me.RowMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Delete, Me.DeleteStrokes, Me.Details, Me.Export, Me.UploadToC2, Me.Transfer, Me.Display, Me.Notes, Me.Analyze})
        '
        'Delete
        '
        Me.Delete.Index = 0
        Me.Delete.Text = "Delete"
        '
        'DeleteStrokes
        '
        Me.DeleteStrokes.Index = 1
        Me.DeleteStrokes.Text = "Delete Strokes"
        '
        'Details
        '
        Me.Details.Index = 2
        Me.Details.Text = "Details"
        '
        'Export
        '
        Me.Export.Index = 3
        Me.Export.Text = "Export"
        '
        'UploadToC2
        '
        Me.UploadToC2.Index = 4
        Me.UploadToC2.Text = "Export to C2"
        '
        'Transfer
        '
        Me.Transfer.Index = 5
        Me.Transfer.Text = "Transfer"
        '
        'Display
        '
        Me.Display.Index = 6
        Me.Display.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AvgPace, Me.AvgWatts, Me.Cals})
        Me.Display.Text = "Display"
        '
        'AvgPace
        '
        Me.AvgPace.Checked = True
        Me.AvgPace.Index = 0
        Me.AvgPace.RadioCheck = True
        Me.AvgPace.Text = "/500m"
        '
        'AvgWatts
        '
        Me.AvgWatts.Index = 1
        Me.AvgWatts.RadioCheck = True
        Me.AvgWatts.Text = "Watts"
        '
        'Cals
        '
        Me.Cals.Index = 2
        Me.Cals.RadioCheck = True
        Me.Cals.Text = "Cals"
        '
        'Notes
        '
        Me.Notes.Index = 7
        Me.Notes.Text = "Notes"
        '
        'Analyze
        '
        Me.Analyze.Index = 8
        Me.Analyze.Text = "Analyze"
        '
        'btnManualRow
        '
        Me.btnManualRow.BackColor = System.Drawing.SystemColors.Control
        Me.btnManualRow.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnManualRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnManualRow.Location = New System.Drawing.Point(212, 298)
        Me.btnManualRow.Name = "btnManualRow"
        Me.btnManualRow.Size = New System.Drawing.Size(100, 24)
        Me.btnManualRow.TabIndex = 6
        Me.btnManualRow.Text = "Manual Entry..."
        '
        'Calendar
        '
        Me.Calendar.Location = New System.Drawing.Point(0, 0)
        Me.Calendar.MaxSelectionCount = 999999
        Me.Calendar.Name = "Calendar"
        Me.Calendar.ShowTodayCircle = False
        Me.Calendar.TabIndex = 47
        '
        'PanelDate
        '
        Me.PanelDate.BackColor = System.Drawing.SystemColors.Window
        Me.PanelDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDate.Controls.Add(Me.BtnOK)
        Me.PanelDate.Controls.Add(Me.Button1)
        Me.PanelDate.Controls.Add(Me.BtnAfter)
        Me.PanelDate.Controls.Add(Me.BtnBefore)
        Me.PanelDate.Controls.Add(Me.Calendar)
        Me.PanelDate.Location = New System.Drawing.Point(24, 68)
        Me.PanelDate.Name = "PanelDate"
        Me.PanelDate.Size = New System.Drawing.Size(194, 190)
        Me.PanelDate.TabIndex = 48
        Me.PanelDate.Visible = False
        '
        'BtnOK
        '
        Me.BtnOK.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.BtnOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOK.Location = New System.Drawing.Point(148, 160)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(40, 24)
        Me.BtnOK.TabIndex = 51
        Me.BtnOK.Text = "apply"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(104, 160)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(36, 24)
        Me.Button1.TabIndex = 50
        Me.Button1.Text = "all"
        '
        'BtnAfter
        '
        Me.BtnAfter.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.BtnAfter.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnAfter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAfter.Location = New System.Drawing.Point(60, 160)
        Me.BtnAfter.Name = "BtnAfter"
        Me.BtnAfter.Size = New System.Drawing.Size(36, 24)
        Me.BtnAfter.TabIndex = 49
        Me.BtnAfter.Text = "after"
        Me.BtnAfter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnBefore
        '
        Me.BtnBefore.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.BtnBefore.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBefore.Location = New System.Drawing.Point(4, 160)
        Me.BtnBefore.Name = "BtnBefore"
        Me.BtnBefore.Size = New System.Drawing.Size(48, 24)
        Me.BtnBefore.TabIndex = 48
        Me.BtnBefore.Text = "before"
        Me.BtnBefore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnDate
        '
        Me.BtnDate.BackColor = System.Drawing.Color.LimeGreen
        Me.BtnDate.Location = New System.Drawing.Point(22, 36)
        Me.BtnDate.Name = "BtnDate"
        Me.BtnDate.Size = New System.Drawing.Size(70, 12)
        Me.BtnDate.TabIndex = 49
        Me.BtnDate.Visible = False
        '
        'BtnCategory
        '
        Me.BtnCategory.BackColor = System.Drawing.Color.LimeGreen
        Me.BtnCategory.Location = New System.Drawing.Point(94, 36)
        Me.BtnCategory.Name = "BtnCategory"
        Me.BtnCategory.Size = New System.Drawing.Size(62, 12)
        Me.BtnCategory.TabIndex = 50
        Me.BtnCategory.Visible = False
        '
        'BtnType
        '
        Me.BtnType.BackColor = System.Drawing.Color.LimeGreen
        Me.BtnType.Location = New System.Drawing.Point(158, 36)
        Me.BtnType.Name = "BtnType"
        Me.BtnType.Size = New System.Drawing.Size(52, 12)
        Me.BtnType.TabIndex = 51
        Me.BtnType.Visible = False
        '
        'BtnFormat
        '
        Me.BtnFormat.BackColor = System.Drawing.Color.LimeGreen
        Me.BtnFormat.Location = New System.Drawing.Point(212, 36)
        Me.BtnFormat.Name = "BtnFormat"
        Me.BtnFormat.Size = New System.Drawing.Size(78, 12)
        Me.BtnFormat.TabIndex = 52
        Me.BtnFormat.Visible = False
        '
        'BtnTime
        '
        Me.BtnTime.BackColor = System.Drawing.Color.LimeGreen
        Me.BtnTime.Location = New System.Drawing.Point(292, 36)
        Me.BtnTime.Name = "BtnTime"
        Me.BtnTime.Size = New System.Drawing.Size(60, 12)
        Me.BtnTime.TabIndex = 53
        Me.BtnTime.Visible = False
        '
        'BtnSD
        '
        Me.BtnSD.BackColor = System.Drawing.Color.Salmon
        Me.BtnSD.Location = New System.Drawing.Point(614, 40)
        Me.BtnSD.Name = "BtnSD"
        Me.BtnSD.Size = New System.Drawing.Size(8, 8)
        Me.BtnSD.TabIndex = 54
        Me.BtnSD.Visible = False
        '
        'BtnC2
        '
        Me.BtnC2.BackColor = System.Drawing.Color.Salmon
        Me.BtnC2.Location = New System.Drawing.Point(644, 40)
        Me.BtnC2.Name = "BtnC2"
        Me.BtnC2.Size = New System.Drawing.Size(8, 8)
        Me.BtnC2.TabIndex = 55
        Me.BtnC2.Visible = False
        '
        'BtnMeters
        '
        Me.BtnMeters.BackColor = System.Drawing.Color.LimeGreen
        Me.BtnMeters.Location = New System.Drawing.Point(354, 36)
        Me.BtnMeters.Name = "BtnMeters"
        Me.BtnMeters.Size = New System.Drawing.Size(48, 12)
        Me.BtnMeters.TabIndex = 56
        Me.BtnMeters.Visible = False
        '
        'LsvFilter
        '
        Me.LsvFilter.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.DisplayMember})
        Me.LsvFilter.FullRowSelect = True
        Me.LsvFilter.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LsvFilter.HideSelection = False
        Me.LsvFilter.LabelWrap = False
        Me.LsvFilter.Location = New System.Drawing.Point(276, 68)
        Me.LsvFilter.MultiSelect = False
        Me.LsvFilter.Name = "LsvFilter"
        Me.LsvFilter.Size = New System.Drawing.Size(108, 97)
        Me.LsvFilter.TabIndex = 58
        Me.LsvFilter.View = System.Windows.Forms.View.Details
        Me.LsvFilter.Visible = False
        '
        'DisplayMember
        '
        Me.DisplayMember.Text = "DisplayMember"
        Me.DisplayMember.Width = 100
        '
        'BtnReset
        '
        Me.BtnReset.BackColor = System.Drawing.SystemColors.Control
        Me.BtnReset.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReset.Location = New System.Drawing.Point(434, 298)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(100, 24)
        Me.BtnReset.TabIndex = 8
        Me.BtnReset.Text = "Reset View "
        '
        'BtnPace
        '
        Me.BtnPace.BackColor = System.Drawing.Color.Salmon
        Me.BtnPace.Location = New System.Drawing.Point(404, 52)
        Me.BtnPace.Name = "BtnPace"
        Me.BtnPace.Size = New System.Drawing.Size(10, 10)
        Me.BtnPace.TabIndex = 60
        '
        'BtnRefresh
        '
        Me.BtnRefresh.BackColor = System.Drawing.SystemColors.Control
        Me.BtnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRefresh.Location = New System.Drawing.Point(100, 10)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(96, 24)
        Me.BtnRefresh.TabIndex = 61
        Me.BtnRefresh.Text = "Refresh"
        Me.BtnRefresh.Visible = False
        '
        'ShowAll
        '
        Me.ShowAll.Appearance = System.Windows.Forms.Appearance.Button
        Me.ShowAll.BackColor = System.Drawing.SystemColors.Control
        Me.ShowAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowAll.Location = New System.Drawing.Point(554, 298)
        Me.ShowAll.Name = "ShowAll"
        Me.ShowAll.Size = New System.Drawing.Size(116, 24)
        Me.ShowAll.TabIndex = 9
        Me.ShowAll.Text = "Competitor Log "
        Me.ShowAll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.ShowAll, "View Competitor Log")
        '
        'btnPM3Row
        '
        Me.btnPM3Row.BackColor = System.Drawing.SystemColors.Control
        Me.btnPM3Row.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPM3Row.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPM3Row.Location = New System.Drawing.Point(4, 298)
        Me.btnPM3Row.Name = "btnPM3Row"
        Me.btnPM3Row.Size = New System.Drawing.Size(100, 24)
        Me.btnPM3Row.TabIndex = 4
        Me.btnPM3Row.Text = "PM3 LogCard..."
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.SystemColors.Control
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Location = New System.Drawing.Point(570, 298)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(100, 24)
        Me.btnHelp.TabIndex = 10
        Me.btnHelp.Text = "Help "
        Me.btnHelp.Visible = False
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(102, 6)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(266, 26)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 66
        Me.picLogo.TabStop = False
        Me.picLogo.Visible = False
        '
        'uclRowingLog
        '
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnPM3Row)
        Me.Controls.Add(Me.ShowAll)
        Me.Controls.Add(Me.BtnRefresh)
        Me.Controls.Add(Me.BtnPace)
        Me.Controls.Add(Me.BtnReset)
        Me.Controls.Add(Me.LsvFilter)
        Me.Controls.Add(Me.BtnMeters)
        Me.Controls.Add(Me.BtnC2)
        Me.Controls.Add(Me.BtnSD)
        Me.Controls.Add(Me.BtnTime)
        Me.Controls.Add(Me.BtnFormat)
        Me.Controls.Add(Me.BtnType)
        Me.Controls.Add(Me.BtnCategory)
        Me.Controls.Add(Me.BtnDate)
        Me.Controls.Add(Me.PanelDate)
        Me.Controls.Add(Me.LsvRowLog)
        Me.Controls.Add(Me.chkIncludeWarmUpDn)
        Me.Controls.Add(Me.lblStartDistanceUnit)
        Me.Controls.Add(Me.txtStartDistance)
        Me.Controls.Add(Me.lblStartMetres)
        Me.Controls.Add(Me.chkUseFilter)
        Me.Controls.Add(Me.btnManualRow)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnImportRow)
        Me.Controls.Add(Me.btnExportLog)
        Me.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Name = "uclRowingLog"
        Me.Size = New System.Drawing.Size(676, 326)
        Me.PanelDate.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
