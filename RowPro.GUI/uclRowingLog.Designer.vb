Partial Class uclRowingLog
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uclRowingLog))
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
        Me.BtnPace = New System.Windows.Forms.Button
        Me.BtnRefresh = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.btnPM3Row = New System.Windows.Forms.Button
        Me.btnImportRow = New System.Windows.Forms.Button
        Me.btnManualRow = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.comLogType = New System.Windows.Forms.ComboBox
        Me.pnlRaceLog = New System.Windows.Forms.Panel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.trvRaceLog = New System.Windows.Forms.TreeView
        Me.lsvRaceLog = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.CopyToUserLog = New System.Windows.Forms.MenuItem
        Me.PanelDate.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRaceLog.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LsvRowLog
        '
        Me.LsvRowLog.AutoArrange = False
        Me.LsvRowLog.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Icon, Me.RDate, Me.RCategory, Me.RType, Me.RFormat, Me.RTime, Me.RMeters, Me.RPace, Me.RWatts, Me.RCalories, Me.RWarmUpDown, Me.RCumMeters, Me.RSD, Me.RC2})
        Me.LsvRowLog.FullRowSelect = True
        Me.LsvRowLog.HideSelection = False
        resources.ApplyResources(Me.LsvRowLog, "LsvRowLog")
        Me.LsvRowLog.Name = "LsvRowLog"
        Me.LsvRowLog.ShowItemToolTips = True
        Me.LsvRowLog.SmallImageList = Me.ImageList
        Me.LsvRowLog.UseCompatibleStateImageBehavior = False
        Me.LsvRowLog.View = System.Windows.Forms.View.Details
        '
        'Icon
        '
        resources.ApplyResources(Me.Icon, "Icon")
        '
        'RDate
        '
        resources.ApplyResources(Me.RDate, "RDate")
        '
        'RCategory
        '
        resources.ApplyResources(Me.RCategory, "RCategory")
        '
        'RType
        '
        resources.ApplyResources(Me.RType, "RType")
        '
        'RFormat
        '
        resources.ApplyResources(Me.RFormat, "RFormat")
        '
        'RTime
        '
        resources.ApplyResources(Me.RTime, "RTime")
        '
        'RMeters
        '
        resources.ApplyResources(Me.RMeters, "RMeters")
        '
        'RPace
        '
        resources.ApplyResources(Me.RPace, "RPace")
        '
        'RWatts
        '
        resources.ApplyResources(Me.RWatts, "RWatts")
        '
        'RCalories
        '
        resources.ApplyResources(Me.RCalories, "RCalories")
        '
        'RWarmUpDown
        '
        resources.ApplyResources(Me.RWarmUpDown, "RWarmUpDown")
        '
        'RCumMeters
        '
        resources.ApplyResources(Me.RCumMeters, "RCumMeters")
        '
        'RSD
        '
        resources.ApplyResources(Me.RSD, "RSD")
        '
        'RC2
        '
        resources.ApplyResources(Me.RC2, "RC2")
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "")
        Me.ImageList.Images.SetKeyName(1, "")
        '
        'chkUseFilter
        '
        Me.chkUseFilter.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkUseFilter, "chkUseFilter")
        Me.chkUseFilter.Name = "chkUseFilter"
        Me.chkUseFilter.UseVisualStyleBackColor = False
        '
        'btnExportLog
        '
        Me.btnExportLog.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnExportLog, "btnExportLog")
        Me.btnExportLog.Name = "btnExportLog"
        Me.btnExportLog.UseVisualStyleBackColor = False
        '
        'chkIncludeWarmUpDn
        '
        Me.chkIncludeWarmUpDn.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkIncludeWarmUpDn, "chkIncludeWarmUpDn")
        Me.chkIncludeWarmUpDn.Name = "chkIncludeWarmUpDn"
        Me.chkIncludeWarmUpDn.UseVisualStyleBackColor = False
        '
        'lblStartDistanceUnit
        '
        Me.lblStartDistanceUnit.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblStartDistanceUnit, "lblStartDistanceUnit")
        Me.lblStartDistanceUnit.ForeColor = System.Drawing.Color.Black
        Me.lblStartDistanceUnit.Name = "lblStartDistanceUnit"
        '
        'txtStartDistance
        '
        resources.ApplyResources(Me.txtStartDistance, "txtStartDistance")
        Me.txtStartDistance.Name = "txtStartDistance"
        '
        'lblStartMetres
        '
        Me.lblStartMetres.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblStartMetres, "lblStartMetres")
        Me.lblStartMetres.ForeColor = System.Drawing.Color.Black
        Me.lblStartMetres.Name = "lblStartMetres"
        '
        'RowMenu
        '
        Me.RowMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Delete, Me.DeleteStrokes, Me.Details, Me.Export, Me.UploadToC2, Me.Transfer, Me.CopyToUserLog, Me.Display, Me.Notes, Me.Analyze})
        '
        'Delete
        '
        Me.Delete.Index = 0
        resources.ApplyResources(Me.Delete, "Delete")
        '
        'DeleteStrokes
        '
        Me.DeleteStrokes.Index = 1
        resources.ApplyResources(Me.DeleteStrokes, "DeleteStrokes")
        '
        'Details
        '
        Me.Details.Index = 2
        resources.ApplyResources(Me.Details, "Details")
        '
        'Export
        '
        Me.Export.Index = 3
        resources.ApplyResources(Me.Export, "Export")
        '
        'UploadToC2
        '
        Me.UploadToC2.Index = 4
        resources.ApplyResources(Me.UploadToC2, "UploadToC2")
        '
        'Transfer
        '
        Me.Transfer.Index = 5
        resources.ApplyResources(Me.Transfer, "Transfer")
        '
        'Display
        '
        Me.Display.Index = 7
        Me.Display.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AvgPace, Me.AvgWatts, Me.Cals})
        resources.ApplyResources(Me.Display, "Display")
        '
        'AvgPace
        '
        Me.AvgPace.Checked = True
        Me.AvgPace.Index = 0
        Me.AvgPace.RadioCheck = True
        resources.ApplyResources(Me.AvgPace, "AvgPace")
        '
        'AvgWatts
        '
        Me.AvgWatts.Index = 1
        Me.AvgWatts.RadioCheck = True
        resources.ApplyResources(Me.AvgWatts, "AvgWatts")
        '
        'Cals
        '
        Me.Cals.Index = 2
        Me.Cals.RadioCheck = True
        resources.ApplyResources(Me.Cals, "Cals")
        '
        'Notes
        '
        Me.Notes.Index = 8
        resources.ApplyResources(Me.Notes, "Notes")
        '
        'Analyze
        '
        Me.Analyze.Index = 9
        resources.ApplyResources(Me.Analyze, "Analyze")
        '
        'Calendar
        '
        resources.ApplyResources(Me.Calendar, "Calendar")
        Me.Calendar.MaxSelectionCount = 500000
        Me.Calendar.Name = "Calendar"
        Me.Calendar.ShowTodayCircle = False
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
        resources.ApplyResources(Me.PanelDate, "PanelDate")
        Me.PanelDate.Name = "PanelDate"
        '
        'BtnOK
        '
        Me.BtnOK.BackColor = System.Drawing.SystemColors.ActiveBorder
        resources.ApplyResources(Me.BtnOK, "BtnOK")
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ActiveBorder
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'BtnAfter
        '
        Me.BtnAfter.BackColor = System.Drawing.SystemColors.ActiveBorder
        resources.ApplyResources(Me.BtnAfter, "BtnAfter")
        Me.BtnAfter.Name = "BtnAfter"
        Me.BtnAfter.UseVisualStyleBackColor = False
        '
        'BtnBefore
        '
        Me.BtnBefore.BackColor = System.Drawing.SystemColors.ActiveBorder
        resources.ApplyResources(Me.BtnBefore, "BtnBefore")
        Me.BtnBefore.Name = "BtnBefore"
        Me.BtnBefore.UseVisualStyleBackColor = False
        '
        'BtnDate
        '
        Me.BtnDate.BackColor = System.Drawing.Color.LimeGreen
        resources.ApplyResources(Me.BtnDate, "BtnDate")
        Me.BtnDate.Name = "BtnDate"
        Me.BtnDate.UseVisualStyleBackColor = False
        '
        'BtnCategory
        '
        Me.BtnCategory.BackColor = System.Drawing.Color.LimeGreen
        resources.ApplyResources(Me.BtnCategory, "BtnCategory")
        Me.BtnCategory.Name = "BtnCategory"
        Me.BtnCategory.UseVisualStyleBackColor = False
        '
        'BtnType
        '
        Me.BtnType.BackColor = System.Drawing.Color.LimeGreen
        resources.ApplyResources(Me.BtnType, "BtnType")
        Me.BtnType.Name = "BtnType"
        Me.BtnType.UseVisualStyleBackColor = False
        '
        'BtnFormat
        '
        Me.BtnFormat.BackColor = System.Drawing.Color.LimeGreen
        resources.ApplyResources(Me.BtnFormat, "BtnFormat")
        Me.BtnFormat.Name = "BtnFormat"
        Me.BtnFormat.UseVisualStyleBackColor = False
        '
        'BtnTime
        '
        Me.BtnTime.BackColor = System.Drawing.Color.LimeGreen
        resources.ApplyResources(Me.BtnTime, "BtnTime")
        Me.BtnTime.Name = "BtnTime"
        Me.BtnTime.UseVisualStyleBackColor = False
        '
        'BtnSD
        '
        Me.BtnSD.BackColor = System.Drawing.Color.Salmon
        resources.ApplyResources(Me.BtnSD, "BtnSD")
        Me.BtnSD.Name = "BtnSD"
        Me.BtnSD.UseVisualStyleBackColor = False
        '
        'BtnC2
        '
        Me.BtnC2.BackColor = System.Drawing.Color.Salmon
        resources.ApplyResources(Me.BtnC2, "BtnC2")
        Me.BtnC2.Name = "BtnC2"
        Me.BtnC2.UseVisualStyleBackColor = False
        '
        'BtnMeters
        '
        Me.BtnMeters.BackColor = System.Drawing.Color.LimeGreen
        resources.ApplyResources(Me.BtnMeters, "BtnMeters")
        Me.BtnMeters.Name = "BtnMeters"
        Me.BtnMeters.UseVisualStyleBackColor = False
        '
        'LsvFilter
        '
        Me.LsvFilter.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.DisplayMember})
        Me.LsvFilter.FullRowSelect = True
        Me.LsvFilter.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LsvFilter.HideSelection = False
        resources.ApplyResources(Me.LsvFilter, "LsvFilter")
        Me.LsvFilter.MultiSelect = False
        Me.LsvFilter.Name = "LsvFilter"
        Me.LsvFilter.UseCompatibleStateImageBehavior = False
        Me.LsvFilter.View = System.Windows.Forms.View.Details
        '
        'DisplayMember
        '
        resources.ApplyResources(Me.DisplayMember, "DisplayMember")
        '
        'BtnPace
        '
        Me.BtnPace.BackColor = System.Drawing.Color.Salmon
        resources.ApplyResources(Me.BtnPace, "BtnPace")
        Me.BtnPace.Name = "BtnPace"
        Me.BtnPace.UseVisualStyleBackColor = False
        '
        'BtnRefresh
        '
        Me.BtnRefresh.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.BtnRefresh, "BtnRefresh")
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.UseVisualStyleBackColor = False
        '
        'picLogo
        '
        resources.ApplyResources(Me.picLogo, "picLogo")
        Me.picLogo.Name = "picLogo"
        Me.picLogo.TabStop = False
        '
        'btnPM3Row
        '
        resources.ApplyResources(Me.btnPM3Row, "btnPM3Row")
        Me.btnPM3Row.Name = "btnPM3Row"
        '
        'btnImportRow
        '
        resources.ApplyResources(Me.btnImportRow, "btnImportRow")
        Me.btnImportRow.Name = "btnImportRow"
        '
        'btnManualRow
        '
        resources.ApplyResources(Me.btnManualRow, "btnManualRow")
        Me.btnManualRow.Name = "btnManualRow"
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        '
        'btnReset
        '
        resources.ApplyResources(Me.btnReset, "btnReset")
        Me.btnReset.Name = "btnReset"
        '
        'btnHelp
        '
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        Me.btnHelp.Name = "btnHelp"
        '
        'comLogType
        '
        Me.comLogType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comLogType.FormattingEnabled = True
        resources.ApplyResources(Me.comLogType, "comLogType")
        Me.comLogType.Name = "comLogType"
        '
        'pnlRaceLog
        '
        Me.pnlRaceLog.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.pnlRaceLog, "pnlRaceLog")
        Me.pnlRaceLog.Name = "pnlRaceLog"
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.trvRaceLog)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lsvRaceLog)
        '
        'trvRaceLog
        '
        resources.ApplyResources(Me.trvRaceLog, "trvRaceLog")
        Me.trvRaceLog.Name = "trvRaceLog"
        '
        'lsvRaceLog
        '
        Me.lsvRaceLog.AutoArrange = False
        Me.lsvRaceLog.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.lsvRaceLog.FullRowSelect = True
        Me.lsvRaceLog.HideSelection = False
        resources.ApplyResources(Me.lsvRaceLog, "lsvRaceLog")
        Me.lsvRaceLog.Name = "lsvRaceLog"
        Me.lsvRaceLog.UseCompatibleStateImageBehavior = False
        Me.lsvRaceLog.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'ColumnHeader2
        '
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        '
        'ColumnHeader3
        '
        resources.ApplyResources(Me.ColumnHeader3, "ColumnHeader3")
        '
        'ColumnHeader4
        '
        resources.ApplyResources(Me.ColumnHeader4, "ColumnHeader4")
        '
        'ColumnHeader5
        '
        resources.ApplyResources(Me.ColumnHeader5, "ColumnHeader5")
        '
        'ColumnHeader6
        '
        resources.ApplyResources(Me.ColumnHeader6, "ColumnHeader6")
        '
        'ColumnHeader7
        '
        resources.ApplyResources(Me.ColumnHeader7, "ColumnHeader7")
        '
        'ColumnHeader8
        '
        resources.ApplyResources(Me.ColumnHeader8, "ColumnHeader8")
        '
        'ColumnHeader9
        '
        resources.ApplyResources(Me.ColumnHeader9, "ColumnHeader9")
        '
        'ColumnHeader10
        '
        resources.ApplyResources(Me.ColumnHeader10, "ColumnHeader10")
        '
        'ColumnHeader11
        '
        resources.ApplyResources(Me.ColumnHeader11, "ColumnHeader11")
        '
        'ColumnHeader12
        '
        resources.ApplyResources(Me.ColumnHeader12, "ColumnHeader12")
        '
        'ColumnHeader13
        '
        resources.ApplyResources(Me.ColumnHeader13, "ColumnHeader13")
        '
        'ColumnHeader14
        '
        resources.ApplyResources(Me.ColumnHeader14, "ColumnHeader14")
        '
        'CopyToUserLog
        '
        Me.CopyToUserLog.Index = 6
        resources.ApplyResources(Me.CopyToUserLog, "CopyToUserLog")
        '
        'uclRowingLog
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnManualRow)
        Me.Controls.Add(Me.btnImportRow)
        Me.Controls.Add(Me.btnPM3Row)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.BtnRefresh)
        Me.Controls.Add(Me.BtnPace)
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
        Me.Controls.Add(Me.btnExportLog)
        Me.Controls.Add(Me.comLogType)
        Me.Controls.Add(Me.pnlRaceLog)
        Me.Name = "uclRowingLog"
        Me.PanelDate.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRaceLog.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlRaceLog As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents trvRaceLog As System.Windows.Forms.TreeView
    Friend WithEvents lsvRaceLog As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CopyToUserLog As System.Windows.Forms.MenuItem
    Friend WithEvents comLogType As System.Windows.Forms.ComboBox
    Friend WithEvents LsvRowLog As System.Windows.Forms.ListView
    Friend WithEvents RDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents RCategory As System.Windows.Forms.ColumnHeader
    Friend WithEvents RType As System.Windows.Forms.ColumnHeader
    Friend WithEvents RTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents RMeters As System.Windows.Forms.ColumnHeader
    Friend WithEvents RPace As System.Windows.Forms.ColumnHeader
    Friend WithEvents RCalories As System.Windows.Forms.ColumnHeader
    Friend WithEvents RWarmUpDown As System.Windows.Forms.ColumnHeader
    Friend WithEvents RCumMeters As System.Windows.Forms.ColumnHeader
    Friend WithEvents RSD As System.Windows.Forms.ColumnHeader
    Friend WithEvents RC2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkUseFilter As System.Windows.Forms.CheckBox
    Friend WithEvents btnExportLog As System.Windows.Forms.Button
    Friend WithEvents chkIncludeWarmUpDn As System.Windows.Forms.CheckBox
    Friend WithEvents lblStartDistanceUnit As System.Windows.Forms.Label
    Friend WithEvents txtStartDistance As System.Windows.Forms.TextBox
    Friend WithEvents lblStartMetres As System.Windows.Forms.Label
    Friend WithEvents RWatts As System.Windows.Forms.ColumnHeader
    Friend WithEvents RFormat As System.Windows.Forms.ColumnHeader
    Friend WithEvents RowMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents Delete As System.Windows.Forms.MenuItem
    Friend WithEvents Details As System.Windows.Forms.MenuItem
    Friend WithEvents Display As System.Windows.Forms.MenuItem
    Friend WithEvents AvgPace As System.Windows.Forms.MenuItem
    Friend WithEvents AvgWatts As System.Windows.Forms.MenuItem
    Friend WithEvents Cals As System.Windows.Forms.MenuItem
    Friend WithEvents Export As System.Windows.Forms.MenuItem
    Friend WithEvents Calendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents BtnBefore As System.Windows.Forms.Button
    Friend WithEvents BtnAfter As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BtnDate As System.Windows.Forms.Button
    Friend WithEvents PanelDate As System.Windows.Forms.Panel
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCategory As System.Windows.Forms.Button
    Friend WithEvents BtnType As System.Windows.Forms.Button
    Friend WithEvents BtnFormat As System.Windows.Forms.Button
    Friend WithEvents BtnTime As System.Windows.Forms.Button
    Friend WithEvents BtnSD As System.Windows.Forms.Button
    Friend WithEvents BtnC2 As System.Windows.Forms.Button
    Friend WithEvents BtnMeters As System.Windows.Forms.Button
    Friend WithEvents LsvFilter As System.Windows.Forms.ListView
    Friend WithEvents DisplayMember As System.Windows.Forms.ColumnHeader
    Friend WithEvents Notes As System.Windows.Forms.MenuItem
    Friend WithEvents Icon As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents BtnPace As System.Windows.Forms.Button
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents UploadToC2 As System.Windows.Forms.MenuItem
    Friend WithEvents Transfer As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteStrokes As System.Windows.Forms.MenuItem
    Friend WithEvents Analyze As System.Windows.Forms.MenuItem
    Friend WithEvents btnPM3Row As System.Windows.Forms.Button
    Friend WithEvents btnImportRow As System.Windows.Forms.Button
    Friend WithEvents btnManualRow As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
