Option Explicit On

Imports System.ComponentModel
Imports RowPro.Controls.UIGlobal
Imports RowPro.DK.CmdTypes
Imports RowPro.DK.CommandConst
Imports RowPro.DB
Imports System.Threading
Imports System.Drawing.Drawing2D


Partial Public Class frmSS
    Inherits RowPro.Controls.Template
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Each of the three columns takes its Format from RPEngine_MultiLang._1376 with FormatInfo
    ''' left as Nothing, and all other settings from the form's resources.
    ''' </summary>
    Private WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn
    Private WithEvents DataGridTextBoxColumn2 As System.Windows.Forms.DataGridTextBoxColumn
    Private WithEvents DataGridTextBoxColumn3 As System.Windows.Forms.DataGridTextBoxColumn

    ''' <summary>
    ''' Holds the race name box, nudDuration and five labels; InitializeComponent suspends its
    ''' layout while children are added and resumes it, then calls PerformLayout, only after all of
    ''' them are configured.
    ''' </summary>
    Private WithEvents pnlQuickRace As System.Windows.Forms.Panel
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' Range 100 to 999999 in steps of 500, default 1000. nudVRDurationDistance uses the same
    ''' settings, so change both together.
    ''' </summary>
    Private WithEvents nudDuration As System.Windows.Forms.NumericUpDown
    Private WithEvents lblDuration As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents txtRaceName As System.Windows.Forms.TextBox
    Private WithEvents Label4 As System.Windows.Forms.Label

    ''' <summary>
    ''' Hosts the venue race editor, including nudVRRepeat (1 to 99, default 1) and the nested
    ''' pnlVRErgSelected, whose layout resumes after this panel's.
    ''' </summary>
    Private WithEvents pnlQuickVenue As System.Windows.Forms.Panel
    Private WithEvents Label40 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label75 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSS))
        Me.lblSplit = New System.Windows.Forms.Label()
        Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn2 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn3 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.pnlStartType = New System.Windows.Forms.Panel()
        Me.ubtnRace = New System.Windows.Forms.RadioButton()
        Me.btnRace = New System.Windows.Forms.RadioButton()
        Me.ubtnWorkout = New System.Windows.Forms.RadioButton()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.btnWorkout = New System.Windows.Forms.RadioButton()
        Me.pnlLanes = New System.Windows.Forms.Panel()
        Me.lblGraphic = New System.Windows.Forms.Label()
        Me.Column4 = New System.Windows.Forms.ColumnHeader()
        Me.Column6 = New System.Windows.Forms.ColumnHeader()
        Me.LsvSession = New System.Windows.Forms.ListView()
        Me.Column1 = New System.Windows.Forms.ColumnHeader()
        Me.Column2 = New System.Windows.Forms.ColumnHeader()
        Me.Column3 = New System.Windows.Forms.ColumnHeader()
        Me.Column5 = New System.Windows.Forms.ColumnHeader()
        Me.imgListIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.lblSelectRow = New System.Windows.Forms.Label()
        Me.lblTimeTrial = New System.Windows.Forms.Label()
        Me.lblwho = New System.Windows.Forms.Label()
        Me.pnlSplit = New System.Windows.Forms.Panel()
        Me.nudNumSplits = New System.Windows.Forms.NumericUpDown()
        Me.lblSplitValue = New System.Windows.Forms.Label()
        Me.comTTSelection = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlWarmUpDn = New System.Windows.Forms.Panel()
        Me.nudWarmDn = New System.Windows.Forms.NumericUpDown()
        Me.nudWarmUp = New System.Windows.Forms.NumericUpDown()
        Me.lblWarmDnUnit = New System.Windows.Forms.Label()
        Me.lblWarmUpUnit = New System.Windows.Forms.Label()
        Me.lblWarmDn = New System.Windows.Forms.Label()
        Me.lblWarmUp = New System.Windows.Forms.Label()
        Me.lblWarmUpDn = New System.Windows.Forms.Label()
        Me.tipSessionSetup = New System.Windows.Forms.ToolTip(Me.components)
        Me.picStatus = New System.Windows.Forms.PictureBox()
        Me.btnAllMale = New System.Windows.Forms.Button()
        Me.btnAllFemale = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnVRDuration = New System.Windows.Forms.Button()
        Me.nudVRRepeat = New System.Windows.Forms.NumericUpDown()
        Me.ubtnVenue = New System.Windows.Forms.RadioButton()
        Me.pnlQuickRace = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudDuration = New System.Windows.Forms.NumericUpDown()
        Me.lblDuration = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtRaceName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ubtnCancel = New System.Windows.Forms.Button()
        Me.ubtnRow = New System.Windows.Forms.Button()
        Me.ubtnCustomSessionStudio = New System.Windows.Forms.Button()
        Me.ubtnQuickRace = New System.Windows.Forms.Button()
        Me.ubtnChat = New System.Windows.Forms.Button()
        Me.ubtnSetPiece = New System.Windows.Forms.RadioButton()
        Me.ubtnTrainingPlan = New System.Windows.Forms.RadioButton()
        Me.ubtnInternet = New System.Windows.Forms.RadioButton()
        Me.ubtnCustom = New System.Windows.Forms.RadioButton()
        Me.ubtnTest = New System.Windows.Forms.RadioButton()
        Me.ubtnDemo = New System.Windows.Forms.RadioButton()
        Me.chkUseBroadcastCameraWork = New System.Windows.Forms.CheckBox()
        Me.btnUsers = New System.Windows.Forms.Button()
        Me.comCurrentUser = New System.Windows.Forms.ComboBox()
        Me.comVRErgs = New System.Windows.Forms.ComboBox()
        Me.lblNoErgs = New System.Windows.Forms.Label()
        Me.btnErgAssignment = New System.Windows.Forms.Button()
        Me.pnlQuickVenue = New System.Windows.Forms.Panel()
        Me.comVRCrew = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlCrewGraphic = New System.Windows.Forms.Panel()
        Me.pnlVRErgSelected = New System.Windows.Forms.Panel()
        Me.lblVRErgNo = New System.Windows.Forms.Label()
        Me.txtVRErgName = New System.Windows.Forms.TextBox()
        Me.rdbVRErgFemale = New System.Windows.Forms.RadioButton()
        Me.rdbVRErgMale = New System.Windows.Forms.RadioButton()
        Me.txtVRName = New System.Windows.Forms.TextBox()
        Me.nudVRDurationDistance = New System.Windows.Forms.NumericUpDown()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.lblVRDurationUnit = New System.Windows.Forms.Label()
        Me.lblVRDuration = New System.Windows.Forms.Label()
        Me.lsvErgSetup = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.imlThemes = New System.Windows.Forms.ImageList(Me.components)
        Me.btnSaveVenueRace = New System.Windows.Forms.Button()
        Me.chkShowAllCustom = New System.Windows.Forms.CheckBox()
        Me.ubtnDeleteVenueRace = New System.Windows.Forms.Button()
        Me.ubtnEditVenueRace = New System.Windows.Forms.Button()
        Me.tmrInternet = New System.Windows.Forms.Timer(Me.components)
        Me.imlConnectionStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.comVRErgTheme = New ThemeCombo()
        Me.txtVRDurationTime = New ctlPaceBox()
        Me.UclInternetRefresh = New uclInternetRefresh()
        Me.uclLane2 = New uclLaneButton()
        Me.uclLane1 = New uclLaneButton()
        Me.uclLane4 = New uclLaneButton()
        Me.uclLane3 = New uclLaneButton()
        Me.ctlAlertMessage = New ctlInternetConnectionLabel()
        Me.uclRaceClock = New uclClock()
        Me.pnlStartType.SuspendLayout()
        Me.pnlLanes.SuspendLayout()
        Me.pnlSplit.SuspendLayout()
        CType(Me.nudNumSplits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWarmUpDn.SuspendLayout()
        CType(Me.nudWarmDn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWarmUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVRRepeat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlQuickRace.SuspendLayout()
        CType(Me.nudDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlQuickVenue.SuspendLayout()
        Me.pnlVRErgSelected.SuspendLayout()
        CType(Me.nudVRDurationDistance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSplit
        '
        resources.ApplyResources(Me.lblSplit, "lblSplit")
        Me.lblSplit.Name = "lblSplit"
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Format = RPEngine_MultiLang._1376
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        resources.ApplyResources(Me.DataGridTextBoxColumn1, "DataGridTextBoxColumn1")
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = RPEngine_MultiLang._1376
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        resources.ApplyResources(Me.DataGridTextBoxColumn2, "DataGridTextBoxColumn2")
        '
        'DataGridTextBoxColumn3
        '
        Me.DataGridTextBoxColumn3.Format = RPEngine_MultiLang._1376
        Me.DataGridTextBoxColumn3.FormatInfo = Nothing
        resources.ApplyResources(Me.DataGridTextBoxColumn3, "DataGridTextBoxColumn3")
        '
        'pnlStartType
        '
        Me.pnlStartType.BackColor = System.Drawing.Color.Transparent
        Me.pnlStartType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlStartType.Controls.Add(Me.ubtnRace)
        Me.pnlStartType.Controls.Add(Me.btnRace)
        Me.pnlStartType.Controls.Add(Me.ubtnWorkout)
        Me.pnlStartType.Controls.Add(Me.lblStart)
        Me.pnlStartType.Controls.Add(Me.btnWorkout)
        resources.ApplyResources(Me.pnlStartType, "pnlStartType")
        Me.pnlStartType.Name = "pnlStartType"
        Me.pnlStartType.TabStop = True
        '
        'ubtnRace
        '
        resources.ApplyResources(Me.ubtnRace, "ubtnRace")
        Me.ubtnRace.Name = "ubtnRace"
        Me.ubtnRace.Tag = "2"
        '
        'btnRace
        '
        resources.ApplyResources(Me.btnRace, "btnRace")
        Me.btnRace.Name = "btnRace"
        Me.btnRace.Tag = "2"
        '
        'ubtnWorkout
        '
        resources.ApplyResources(Me.ubtnWorkout, "ubtnWorkout")
        Me.ubtnWorkout.Name = "ubtnWorkout"
        Me.ubtnWorkout.Tag = "1"
        '
        'lblStart
        '
        resources.ApplyResources(Me.lblStart, "lblStart")
        Me.lblStart.Name = "lblStart"
        '
        'btnWorkout
        '
        resources.ApplyResources(Me.btnWorkout, "btnWorkout")
        Me.btnWorkout.Name = "btnWorkout"
        Me.btnWorkout.Tag = "1"
        '
        'pnlLanes
        '
        Me.pnlLanes.BackColor = System.Drawing.Color.Transparent
        Me.pnlLanes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlLanes.Controls.Add(Me.uclLane2)
        Me.pnlLanes.Controls.Add(Me.uclLane1)
        Me.pnlLanes.Controls.Add(Me.uclLane4)
        Me.pnlLanes.Controls.Add(Me.uclLane3)
        Me.pnlLanes.Controls.Add(Me.lblGraphic)
        resources.ApplyResources(Me.pnlLanes, "pnlLanes")
        Me.pnlLanes.Name = "pnlLanes"
        '
        'lblGraphic
        '
        resources.ApplyResources(Me.lblGraphic, "lblGraphic")
        Me.lblGraphic.Name = "lblGraphic"
        '
        'Column4
        '
        resources.ApplyResources(Me.Column4, "Column4")
        '
        'Column6
        '
        resources.ApplyResources(Me.Column6, "Column6")
        '
        'LsvSession
        '
        Me.LsvSession.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        resources.ApplyResources(Me.LsvSession, "LsvSession")
        Me.LsvSession.FullRowSelect = True
        Me.LsvSession.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LsvSession.HideSelection = False
        Me.LsvSession.MultiSelect = False
        Me.LsvSession.Name = "LsvSession"
        Me.LsvSession.SmallImageList = Me.imgListIcons
        Me.LsvSession.UseCompatibleStateImageBehavior = False
        Me.LsvSession.View = System.Windows.Forms.View.Details
        '
        'Column1
        '
        resources.ApplyResources(Me.Column1, "Column1")
        '
        'Column2
        '
        resources.ApplyResources(Me.Column2, "Column2")
        '
        'Column3
        '
        resources.ApplyResources(Me.Column3, "Column3")
        '
        'Column5
        '
        resources.ApplyResources(Me.Column5, "Column5")
        '
        'imgListIcons
        '
        Me.imgListIcons.ImageStream = CType(resources.GetObject("imgListIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListIcons.Images.SetKeyName(0, "")
        Me.imgListIcons.Images.SetKeyName(1, "")
        '
        'lblSelectRow
        '
        Me.lblSelectRow.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblSelectRow, "lblSelectRow")
        Me.lblSelectRow.Name = "lblSelectRow"
        '
        'lblTimeTrial
        '
        resources.ApplyResources(Me.lblTimeTrial, "lblTimeTrial")
        Me.lblTimeTrial.Name = "lblTimeTrial"
        '
        'lblwho
        '
        Me.lblwho.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblwho, "lblwho")
        Me.lblwho.Name = "lblwho"
        '
        'pnlSplit
        '
        Me.pnlSplit.BackColor = System.Drawing.Color.Transparent
        Me.pnlSplit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSplit.Controls.Add(Me.nudNumSplits)
        Me.pnlSplit.Controls.Add(Me.lblSplit)
        Me.pnlSplit.Controls.Add(Me.lblSplitValue)
        resources.ApplyResources(Me.pnlSplit, "pnlSplit")
        Me.pnlSplit.Name = "pnlSplit"
        '
        'nudNumSplits
        '
        resources.ApplyResources(Me.nudNumSplits, "nudNumSplits")
        Me.nudNumSplits.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudNumSplits.Name = "nudNumSplits"
        Me.nudNumSplits.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'lblSplitValue
        '
        resources.ApplyResources(Me.lblSplitValue, "lblSplitValue")
        Me.lblSplitValue.Name = "lblSplitValue"
        '
        'comTTSelection
        '
        Me.comTTSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comTTSelection.DropDownWidth = 272
        resources.ApplyResources(Me.comTTSelection, "comTTSelection")
        Me.comTTSelection.Name = "comTTSelection"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'pnlWarmUpDn
        '
        Me.pnlWarmUpDn.BackColor = System.Drawing.Color.Transparent
        Me.pnlWarmUpDn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlWarmUpDn.Controls.Add(Me.nudWarmDn)
        Me.pnlWarmUpDn.Controls.Add(Me.nudWarmUp)
        Me.pnlWarmUpDn.Controls.Add(Me.lblWarmDnUnit)
        Me.pnlWarmUpDn.Controls.Add(Me.lblWarmUpUnit)
        Me.pnlWarmUpDn.Controls.Add(Me.lblWarmDn)
        Me.pnlWarmUpDn.Controls.Add(Me.lblWarmUp)
        Me.pnlWarmUpDn.Controls.Add(Me.lblWarmUpDn)
        resources.ApplyResources(Me.pnlWarmUpDn, "pnlWarmUpDn")
        Me.pnlWarmUpDn.Name = "pnlWarmUpDn"
        '
        'nudWarmDn
        '
        resources.ApplyResources(Me.nudWarmDn, "nudWarmDn")
        Me.nudWarmDn.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.nudWarmDn.Name = "nudWarmDn"
        Me.nudWarmDn.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudWarmUp
        '
        resources.ApplyResources(Me.nudWarmUp, "nudWarmUp")
        Me.nudWarmUp.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.nudWarmUp.Name = "nudWarmUp"
        Me.nudWarmUp.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblWarmDnUnit
        '
        resources.ApplyResources(Me.lblWarmDnUnit, "lblWarmDnUnit")
        Me.lblWarmDnUnit.Name = "lblWarmDnUnit"
        '
        'lblWarmUpUnit
        '
        resources.ApplyResources(Me.lblWarmUpUnit, "lblWarmUpUnit")
        Me.lblWarmUpUnit.Name = "lblWarmUpUnit"
        '
        'lblWarmDn
        '
        resources.ApplyResources(Me.lblWarmDn, "lblWarmDn")
        Me.lblWarmDn.Name = "lblWarmDn"
        '
        'lblWarmUp
        '
        resources.ApplyResources(Me.lblWarmUp, "lblWarmUp")
        Me.lblWarmUp.Name = "lblWarmUp"
        '
        'lblWarmUpDn
        '
        resources.ApplyResources(Me.lblWarmUpDn, "lblWarmUpDn")
        Me.lblWarmUpDn.Name = "lblWarmUpDn"
        '
        'tipSessionSetup
        '
        Me.tipSessionSetup.IsBalloon = True
        Me.tipSessionSetup.ShowAlways = True
        '
        'picStatus
        '
        Me.picStatus.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picStatus, "picStatus")
        Me.picStatus.Name = "picStatus"
        Me.picStatus.TabStop = False
        Me.tipSessionSetup.SetToolTip(Me.picStatus, resources.GetString("picStatus.ToolTip"))
        '
        'btnAllMale
        '
        resources.ApplyResources(Me.btnAllMale, "btnAllMale")
        Me.btnAllMale.Name = "btnAllMale"
        Me.tipSessionSetup.SetToolTip(Me.btnAllMale, resources.GetString("btnAllMale.ToolTip"))
        Me.btnAllMale.UseVisualStyleBackColor = True
        '
        'btnAllFemale
        '
        resources.ApplyResources(Me.btnAllFemale, "btnAllFemale")
        Me.btnAllFemale.Name = "btnAllFemale"
        Me.tipSessionSetup.SetToolTip(Me.btnAllFemale, resources.GetString("btnAllFemale.ToolTip"))
        Me.btnAllFemale.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.info_small_icon
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        Me.tipSessionSetup.SetToolTip(Me.PictureBox1, resources.GetString("PictureBox1.ToolTip"))
        '
        'btnVRDuration
        '
        resources.ApplyResources(Me.btnVRDuration, "btnVRDuration")
        Me.btnVRDuration.Name = "btnVRDuration"
        Me.tipSessionSetup.SetToolTip(Me.btnVRDuration, resources.GetString("btnVRDuration.ToolTip"))
        Me.btnVRDuration.UseVisualStyleBackColor = True
        '
        'nudVRRepeat
        '
        resources.ApplyResources(Me.nudVRRepeat, "nudVRRepeat")
        Me.nudVRRepeat.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudVRRepeat.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudVRRepeat.Name = "nudVRRepeat"
        Me.tipSessionSetup.SetToolTip(Me.nudVRRepeat, resources.GetString("nudVRRepeat.ToolTip"))
        Me.nudVRRepeat.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ubtnVenue
        '
        resources.ApplyResources(Me.ubtnVenue, "ubtnVenue")
        Me.ubtnVenue.Name = "ubtnVenue"
        Me.ubtnVenue.Tag = "21"
        '
        'pnlQuickRace
        '
        Me.pnlQuickRace.Controls.Add(Me.Label8)
        Me.pnlQuickRace.Controls.Add(Me.Label7)
        Me.pnlQuickRace.Controls.Add(Me.nudDuration)
        Me.pnlQuickRace.Controls.Add(Me.lblDuration)
        Me.pnlQuickRace.Controls.Add(Me.Label5)
        Me.pnlQuickRace.Controls.Add(Me.txtRaceName)
        Me.pnlQuickRace.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.pnlQuickRace, "pnlQuickRace")
        Me.pnlQuickRace.Name = "pnlQuickRace"
        Me.pnlQuickRace.TabStop = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'nudDuration
        '
        resources.ApplyResources(Me.nudDuration, "nudDuration")
        Me.nudDuration.Increment = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudDuration.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudDuration.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudDuration.Name = "nudDuration"
        Me.nudDuration.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lblDuration
        '
        resources.ApplyResources(Me.lblDuration, "lblDuration")
        Me.lblDuration.Name = "lblDuration"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtRaceName
        '
        resources.ApplyResources(Me.txtRaceName, "txtRaceName")
        Me.txtRaceName.Name = "txtRaceName"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'ubtnCancel
        '
        Me.ubtnCancel.BackColor = System.Drawing.Color.FromArgb(214, 0, 0)
        Me.ubtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ubtnCancel, "ubtnCancel")
        Me.ubtnCancel.ForeColor = System.Drawing.Color.White
        Me.ubtnCancel.Name = "ubtnCancel"
        Me.ubtnCancel.UseVisualStyleBackColor = False
        '
        'ubtnRow
        '
        Me.ubtnRow.BackColor = System.Drawing.Color.FromArgb(0, 186, 0)
        resources.ApplyResources(Me.ubtnRow, "ubtnRow")
        Me.ubtnRow.Name = "ubtnRow"
        Me.ubtnRow.UseVisualStyleBackColor = False
        '
        'ubtnCustomSessionStudio
        '
        Me.ubtnCustomSessionStudio.BackColor = System.Drawing.Color.FromArgb(255, 154, 0)
        resources.ApplyResources(Me.ubtnCustomSessionStudio, "ubtnCustomSessionStudio")
        Me.ubtnCustomSessionStudio.Name = "ubtnCustomSessionStudio"
        Me.ubtnCustomSessionStudio.UseVisualStyleBackColor = False
        '
        'ubtnQuickRace
        '
        resources.ApplyResources(Me.ubtnQuickRace, "ubtnQuickRace")
        Me.ubtnQuickRace.Name = "ubtnQuickRace"
        Me.ubtnQuickRace.Tag = "0"
        '
        'ubtnChat
        '
        resources.ApplyResources(Me.ubtnChat, "ubtnChat")
        Me.ubtnChat.Name = "ubtnChat"
        '
        'ubtnSetPiece
        '
        resources.ApplyResources(Me.ubtnSetPiece, "ubtnSetPiece")
        Me.ubtnSetPiece.Name = "ubtnSetPiece"
        Me.ubtnSetPiece.Tag = "1"
        '
        'ubtnTrainingPlan
        '
        resources.ApplyResources(Me.ubtnTrainingPlan, "ubtnTrainingPlan")
        Me.ubtnTrainingPlan.Name = "ubtnTrainingPlan"
        Me.ubtnTrainingPlan.Tag = "2"
        '
        'ubtnInternet
        '
        resources.ApplyResources(Me.ubtnInternet, "ubtnInternet")
        Me.ubtnInternet.Name = "ubtnInternet"
        Me.ubtnInternet.Tag = "10"
        '
        'ubtnCustom
        '
        resources.ApplyResources(Me.ubtnCustom, "ubtnCustom")
        Me.ubtnCustom.Name = "ubtnCustom"
        Me.ubtnCustom.Tag = "3"
        '
        'ubtnTest
        '
        resources.ApplyResources(Me.ubtnTest, "ubtnTest")
        Me.ubtnTest.Name = "ubtnTest"
        Me.ubtnTest.Tag = "4"
        '
        'ubtnDemo
        '
        resources.ApplyResources(Me.ubtnDemo, "ubtnDemo")
        Me.ubtnDemo.Name = "ubtnDemo"
        Me.ubtnDemo.Tag = "20"
        '
        'chkUseBroadcastCameraWork
        '
        Me.chkUseBroadcastCameraWork.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkUseBroadcastCameraWork, "chkUseBroadcastCameraWork")
        Me.chkUseBroadcastCameraWork.Name = "chkUseBroadcastCameraWork"
        Me.chkUseBroadcastCameraWork.UseVisualStyleBackColor = False
        '
        'btnUsers
        '
        Me.btnUsers.BackColor = System.Drawing.Color.FromArgb(255, 154, 0)
        resources.ApplyResources(Me.btnUsers, "btnUsers")
        Me.btnUsers.Name = "btnUsers"
        Me.btnUsers.UseVisualStyleBackColor = False
        '
        'comCurrentUser
        '
        Me.comCurrentUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.comCurrentUser, "comCurrentUser")
        Me.comCurrentUser.FormattingEnabled = True
        Me.comCurrentUser.Name = "comCurrentUser"
        '
        'comVRErgs
        '
        Me.comVRErgs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.comVRErgs, "comVRErgs")
        Me.comVRErgs.FormattingEnabled = True
        Me.comVRErgs.Name = "comVRErgs"
        '
        'lblNoErgs
        '
        resources.ApplyResources(Me.lblNoErgs, "lblNoErgs")
        Me.lblNoErgs.Name = "lblNoErgs"
        '
        'btnErgAssignment
        '
        resources.ApplyResources(Me.btnErgAssignment, "btnErgAssignment")
        Me.btnErgAssignment.Name = "btnErgAssignment"
        Me.btnErgAssignment.UseVisualStyleBackColor = True
        '
        'pnlQuickVenue
        '
        Me.pnlQuickVenue.Controls.Add(Me.comVRCrew)
        Me.pnlQuickVenue.Controls.Add(Me.Label40)
        Me.pnlQuickVenue.Controls.Add(Me.nudVRRepeat)
        Me.pnlQuickVenue.Controls.Add(Me.Label3)
        Me.pnlQuickVenue.Controls.Add(Me.btnVRDuration)
        Me.pnlQuickVenue.Controls.Add(Me.btnErgAssignment)
        Me.pnlQuickVenue.Controls.Add(Me.pnlCrewGraphic)
        Me.pnlQuickVenue.Controls.Add(Me.pnlVRErgSelected)
        Me.pnlQuickVenue.Controls.Add(Me.btnAllMale)
        Me.pnlQuickVenue.Controls.Add(Me.btnAllFemale)
        Me.pnlQuickVenue.Controls.Add(Me.comVRErgs)
        Me.pnlQuickVenue.Controls.Add(Me.lblNoErgs)
        Me.pnlQuickVenue.Controls.Add(Me.txtVRName)
        Me.pnlQuickVenue.Controls.Add(Me.nudVRDurationDistance)
        Me.pnlQuickVenue.Controls.Add(Me.Label75)
        Me.pnlQuickVenue.Controls.Add(Me.lblVRDurationUnit)
        Me.pnlQuickVenue.Controls.Add(Me.lblVRDuration)
        Me.pnlQuickVenue.Controls.Add(Me.lsvErgSetup)
        Me.pnlQuickVenue.Controls.Add(Me.btnSaveVenueRace)
        Me.pnlQuickVenue.Controls.Add(Me.txtVRDurationTime)
        resources.ApplyResources(Me.pnlQuickVenue, "pnlQuickVenue")
        Me.pnlQuickVenue.Name = "pnlQuickVenue"
        Me.pnlQuickVenue.TabStop = True
        '
        'comVRCrew
        '
        Me.comVRCrew.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.comVRCrew, "comVRCrew")
        Me.comVRCrew.FormattingEnabled = True
        Me.comVRCrew.Name = "comVRCrew"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'pnlCrewGraphic
        '
        Me.pnlCrewGraphic.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.pnlCrewGraphic, "pnlCrewGraphic")
        Me.pnlCrewGraphic.Name = "pnlCrewGraphic"
        '
        'pnlVRErgSelected
        '
        Me.pnlVRErgSelected.BackColor = System.Drawing.Color.White
        Me.pnlVRErgSelected.Controls.Add(Me.lblVRErgNo)
        Me.pnlVRErgSelected.Controls.Add(Me.txtVRErgName)
        Me.pnlVRErgSelected.Controls.Add(Me.rdbVRErgFemale)
        Me.pnlVRErgSelected.Controls.Add(Me.rdbVRErgMale)
        Me.pnlVRErgSelected.Controls.Add(Me.comVRErgTheme)
        resources.ApplyResources(Me.pnlVRErgSelected, "pnlVRErgSelected")
        Me.pnlVRErgSelected.Name = "pnlVRErgSelected"
        '
        'lblVRErgNo
        '
        resources.ApplyResources(Me.lblVRErgNo, "lblVRErgNo")
        Me.lblVRErgNo.Name = "lblVRErgNo"
        '
        'txtVRErgName
        '
        resources.ApplyResources(Me.txtVRErgName, "txtVRErgName")
        Me.txtVRErgName.Name = "txtVRErgName"
        '
        'rdbVRErgFemale
        '
        resources.ApplyResources(Me.rdbVRErgFemale, "rdbVRErgFemale")
        Me.rdbVRErgFemale.BackColor = System.Drawing.Color.White
        Me.rdbVRErgFemale.Name = "rdbVRErgFemale"
        Me.rdbVRErgFemale.UseVisualStyleBackColor = False
        '
        'rdbVRErgMale
        '
        Me.rdbVRErgMale.BackColor = System.Drawing.Color.White
        Me.rdbVRErgMale.Checked = True
        resources.ApplyResources(Me.rdbVRErgMale, "rdbVRErgMale")
        Me.rdbVRErgMale.Name = "rdbVRErgMale"
        Me.rdbVRErgMale.TabStop = True
        Me.rdbVRErgMale.UseVisualStyleBackColor = False
        '
        'txtVRName
        '
        resources.ApplyResources(Me.txtVRName, "txtVRName")
        Me.txtVRName.Name = "txtVRName"
        '
        'nudVRDurationDistance
        '
        resources.ApplyResources(Me.nudVRDurationDistance, "nudVRDurationDistance")
        Me.nudVRDurationDistance.Increment = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudVRDurationDistance.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudVRDurationDistance.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudVRDurationDistance.Name = "nudVRDurationDistance"
        Me.nudVRDurationDistance.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'Label75
        '
        resources.ApplyResources(Me.Label75, "Label75")
        Me.Label75.Name = "Label75"
        '
        'lblVRDurationUnit
        '
        resources.ApplyResources(Me.lblVRDurationUnit, "lblVRDurationUnit")
        Me.lblVRDurationUnit.Name = "lblVRDurationUnit"
        '
        'lblVRDuration
        '
        resources.ApplyResources(Me.lblVRDuration, "lblVRDuration")
        Me.lblVRDuration.Name = "lblVRDuration"
        '
        'lsvErgSetup
        '
        Me.lsvErgSetup.BackColor = System.Drawing.Color.White
        Me.lsvErgSetup.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        resources.ApplyResources(Me.lsvErgSetup, "lsvErgSetup")
        Me.lsvErgSetup.FullRowSelect = True
        Me.lsvErgSetup.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvErgSetup.HideSelection = False
        Me.lsvErgSetup.MultiSelect = False
        Me.lsvErgSetup.Name = "lsvErgSetup"
        Me.lsvErgSetup.SmallImageList = Me.imlThemes
        Me.lsvErgSetup.UseCompatibleStateImageBehavior = False
        Me.lsvErgSetup.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = RPEngine_MultiLang._1376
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
        'imlThemes
        '
        Me.imlThemes.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        resources.ApplyResources(Me.imlThemes, "imlThemes")
        Me.imlThemes.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnSaveVenueRace
        '
        resources.ApplyResources(Me.btnSaveVenueRace, "btnSaveVenueRace")
        Me.btnSaveVenueRace.Name = "btnSaveVenueRace"
        Me.btnSaveVenueRace.Tag = RPEngine_MultiLang._1376
        '
        'chkShowAllCustom
        '
        resources.ApplyResources(Me.chkShowAllCustom, "chkShowAllCustom")
        Me.chkShowAllCustom.Name = "chkShowAllCustom"
        Me.chkShowAllCustom.UseVisualStyleBackColor = True
        '
        'ubtnDeleteVenueRace
        '
        resources.ApplyResources(Me.ubtnDeleteVenueRace, "ubtnDeleteVenueRace")
        Me.ubtnDeleteVenueRace.Name = "ubtnDeleteVenueRace"
        Me.ubtnDeleteVenueRace.Tag = "0"
        '
        'ubtnEditVenueRace
        '
        resources.ApplyResources(Me.ubtnEditVenueRace, "ubtnEditVenueRace")
        Me.ubtnEditVenueRace.Name = "ubtnEditVenueRace"
        Me.ubtnEditVenueRace.Tag = "0"
        '
        'tmrInternet
        '
        Me.tmrInternet.Interval = 10000
        '
        'imlConnectionStatus
        '
        Me.imlConnectionStatus.ImageStream = CType(resources.GetObject("imlConnectionStatus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlConnectionStatus.TransparentColor = System.Drawing.Color.Transparent
        Me.imlConnectionStatus.Images.SetKeyName(0, "")
        Me.imlConnectionStatus.Images.SetKeyName(1, "")
        Me.imlConnectionStatus.Images.SetKeyName(2, "")
        '
        'comVRErgTheme
        '
        Me.comVRErgTheme.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comVRErgTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.comVRErgTheme, "comVRErgTheme")
        Me.comVRErgTheme.FormattingEnabled = True
        Me.comVRErgTheme.Name = "comVRErgTheme"
        '
        'txtVRDurationTime
        '
        Me.txtVRDurationTime.AllowZeroTime = False
        Me.txtVRDurationTime.DecimalPlaces = 0
        Me.txtVRDurationTime.DefaultTime = New Decimal(New Integer() {600, 0, 0, 0})
        resources.ApplyResources(Me.txtVRDurationTime, "txtVRDurationTime")
        Me.txtVRDurationTime.MaxTime = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.txtVRDurationTime.MinTime = New Decimal(New Integer() {20, 0, 0, 0})
        Me.txtVRDurationTime.Name = "txtVRDurationTime"
        Me.txtVRDurationTime.ShowZeroTime = True
        Me.txtVRDurationTime.Time = New Decimal(New Integer() {1800, 0, 0, 0})
        '
        'UclInternetRefresh
        '
        resources.ApplyResources(Me.UclInternetRefresh, "UclInternetRefresh")
        Me.UclInternetRefresh.Name = "UclInternetRefresh"
        '
        'uclLane2
        '
        Me.uclLane2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.uclLane2, "uclLane2")
        Me.uclLane2.Name = "uclLane2"
        Me.uclLane2.Tag = "2"
        '
        'uclLane1
        '
        Me.uclLane1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.uclLane1, "uclLane1")
        Me.uclLane1.Name = "uclLane1"
        Me.uclLane1.Tag = "1"
        '
        'uclLane4
        '
        Me.uclLane4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.uclLane4, "uclLane4")
        Me.uclLane4.Name = "uclLane4"
        Me.uclLane4.Tag = "4"
        '
        'uclLane3
        '
        Me.uclLane3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.uclLane3, "uclLane3")
        Me.uclLane3.Name = "uclLane3"
        Me.uclLane3.Tag = "3"
        '
        'ctlAlertMessage
        '
        Me.ctlAlertMessage.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ctlAlertMessage, "ctlAlertMessage")
        Me.ctlAlertMessage.Name = "ctlAlertMessage"
        '
        'uclRaceClock
        '
        Me.uclRaceClock.BackColor = System.Drawing.Color.Transparent
        Me.uclRaceClock.ForeColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.uclRaceClock, "uclRaceClock")
        Me.uclRaceClock.Name = "uclRaceClock"
        '
        'frmSS
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.pnlQuickVenue)
        Me.Controls.Add(Me.pnlQuickRace)
        Me.Controls.Add(Me.ubtnEditVenueRace)
        Me.Controls.Add(Me.ubtnDeleteVenueRace)
        Me.Controls.Add(Me.chkShowAllCustom)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.chkUseBroadcastCameraWork)
        Me.Controls.Add(Me.ubtnDemo)
        Me.Controls.Add(Me.ubtnTest)
        Me.Controls.Add(Me.ubtnInternet)
        Me.Controls.Add(Me.ubtnCustom)
        Me.Controls.Add(Me.ubtnTrainingPlan)
        Me.Controls.Add(Me.ubtnSetPiece)
        Me.Controls.Add(Me.ubtnChat)
        Me.Controls.Add(Me.ubtnQuickRace)
        Me.Controls.Add(Me.ubtnCustomSessionStudio)
        Me.Controls.Add(Me.ubtnRow)
        Me.Controls.Add(Me.ubtnCancel)
        Me.Controls.Add(Me.UclInternetRefresh)
        Me.Controls.Add(Me.picStatus)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pnlSplit)
        Me.Controls.Add(Me.lblwho)
        Me.Controls.Add(Me.pnlLanes)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTimeTrial)
        Me.Controls.Add(Me.lblSelectRow)
        Me.Controls.Add(Me.comTTSelection)
        Me.Controls.Add(Me.pnlStartType)
        Me.Controls.Add(Me.pnlWarmUpDn)
        Me.Controls.Add(Me.btnUsers)
        Me.Controls.Add(Me.comCurrentUser)
        Me.Controls.Add(Me.ubtnVenue)
        Me.Controls.Add(Me.ctlAlertMessage)
        Me.Controls.Add(Me.LsvSession)
        Me.Controls.Add(Me.uclRaceClock)
        Me.KeyPreview = True
        Me.Name = "frmSS"
        Me.ShowIcon = True
        Me.pnlStartType.ResumeLayout(False)
        Me.pnlLanes.ResumeLayout(False)
        Me.pnlSplit.ResumeLayout(False)
        CType(Me.nudNumSplits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWarmUpDn.ResumeLayout(False)
        CType(Me.nudWarmDn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWarmUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVRRepeat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlQuickRace.ResumeLayout(False)
        Me.pnlQuickRace.PerformLayout()
        CType(Me.nudDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlQuickVenue.ResumeLayout(False)
        Me.pnlQuickVenue.PerformLayout()
        Me.pnlVRErgSelected.ResumeLayout(False)
        Me.pnlVRErgSelected.PerformLayout()
        CType(Me.nudVRDurationDistance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
