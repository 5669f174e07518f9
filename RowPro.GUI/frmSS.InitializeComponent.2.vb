Partial Public Class frmSS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSS))
        Me.lblSplit = New System.Windows.Forms.Label
        Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn2 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn3 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.pnlTrainingAlert = New System.Windows.Forms.Panel
        Me.ctlAlertMessage = New Rowpro.GUI.ctlInternetConnectionLabel
        Me.lblWhoExplained = New System.Windows.Forms.Label
        Me.btnNewUser = New System.Windows.Forms.Button
        Me.pnlStartType = New System.Windows.Forms.Panel
        Me.lblStart = New System.Windows.Forms.Label
        Me.btnRace = New System.Windows.Forms.RadioButton
        Me.btnWorkout = New System.Windows.Forms.RadioButton
        Me.pnlGraphic = New System.Windows.Forms.Panel
        Me.uclLane2 = New Rowpro.GUI.uclLaneButton
        Me.uclLane1 = New Rowpro.GUI.uclLaneButton
        Me.uclLane4 = New Rowpro.GUI.uclLaneButton
        Me.uclLane3 = New Rowpro.GUI.uclLaneButton
        Me.lblGraphic = New System.Windows.Forms.Label
        Me.comWhoAreYou = New System.Windows.Forms.ComboBox
        Me.btnTrainingPlan = New System.Windows.Forms.RadioButton
        Me.btnRow = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Column4 = New System.Windows.Forms.ColumnHeader
        Me.Column6 = New System.Windows.Forms.ColumnHeader
        Me.LsvSession = New System.Windows.Forms.ListView
        Me.Column1 = New System.Windows.Forms.ColumnHeader
        Me.Column2 = New System.Windows.Forms.ColumnHeader
        Me.Column3 = New System.Windows.Forms.ColumnHeader
        Me.Column5 = New System.Windows.Forms.ColumnHeader
        Me.imgListIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.lblSelectRow = New System.Windows.Forms.Label
        Me.btnCustom = New System.Windows.Forms.RadioButton
        Me.btnTest = New System.Windows.Forms.RadioButton
        Me.lblTimeTrial = New System.Windows.Forms.Label
        Me.lblwho = New System.Windows.Forms.Label
        Me.btnSetPiece = New System.Windows.Forms.RadioButton
        Me.pnlSplit = New System.Windows.Forms.Panel
        Me.nudNumSplits = New System.Windows.Forms.NumericUpDown
        Me.lblSplitValue = New System.Windows.Forms.Label
        Me.comTTSelection = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlWarmUpDn = New System.Windows.Forms.Panel
        Me.nudWarmUp = New System.Windows.Forms.NumericUpDown
        Me.lblWarmDnUnit = New System.Windows.Forms.Label
        Me.lblWarmUpUnit = New System.Windows.Forms.Label
        Me.nudWarmDn = New System.Windows.Forms.NumericUpDown
        Me.lblWarmDn = New System.Windows.Forms.Label
        Me.lblWarmUp = New System.Windows.Forms.Label
        Me.lblWarmUpDn = New System.Windows.Forms.Label
        Me.btnCustomSessionStudio = New System.Windows.Forms.Button
        Me.btnPlayBack = New System.Windows.Forms.RadioButton
        Me.tipSessionSetup = New System.Windows.Forms.ToolTip(Me.components)
        Me.picStatus = New System.Windows.Forms.PictureBox
        Me.btnInternet = New System.Windows.Forms.RadioButton
        Me.tmrInternet = New System.Windows.Forms.Timer(Me.components)
        Me.imlConnectionStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.uclRaceClock = New Rowpro.GUI.uclClock
        Me.btnQuickRace = New System.Windows.Forms.Button
        Me.pnlQuickRace = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudDuration = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtRaceName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.UclInternetRefresh = New Rowpro.GUI.uclInternetRefresh
        Me.btnChat = New System.Windows.Forms.Button
        Me.pnlTrainingAlert.SuspendLayout()
        Me.pnlStartType.SuspendLayout()
        Me.pnlGraphic.SuspendLayout()
        Me.pnlSplit.SuspendLayout()
        CType(Me.nudNumSplits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWarmUpDn.SuspendLayout()
        CType(Me.nudWarmUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWarmDn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlQuickRace.SuspendLayout()
        CType(Me.nudDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSplit
        '
        Me.lblSplit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSplit.Location = New System.Drawing.Point(0, 0)
        Me.lblSplit.Name = "lblSplit"
        Me.lblSplit.Size = New System.Drawing.Size(116, 20)
        Me.lblSplit.TabIndex = 1
        Me.lblSplit.Text = "Splits:"
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.MappingName = ""
        Me.DataGridTextBoxColumn1.Width = -1
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = ""
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        Me.DataGridTextBoxColumn2.MappingName = ""
        Me.DataGridTextBoxColumn2.Width = -1
        '
        'DataGridTextBoxColumn3
        '
        Me.DataGridTextBoxColumn3.Format = ""
        Me.DataGridTextBoxColumn3.FormatInfo = Nothing
        Me.DataGridTextBoxColumn3.MappingName = ""
        Me.DataGridTextBoxColumn3.Width = -1
        '
        'pnlTrainingAlert
        '
        Me.pnlTrainingAlert.BackColor = System.Drawing.SystemColors.Window
        Me.pnlTrainingAlert.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTrainingAlert.Controls.Add(Me.ctlAlertMessage)
        Me.pnlTrainingAlert.Location = New System.Drawing.Point(128, 152)
        Me.pnlTrainingAlert.Name = "pnlTrainingAlert"
        Me.pnlTrainingAlert.Size = New System.Drawing.Size(384, 272)
        Me.pnlTrainingAlert.TabIndex = 12
        Me.pnlTrainingAlert.Visible = False
        '
        'ctlAlertMessage
        '
        Me.ctlAlertMessage.BackColor = System.Drawing.Color.White
        Me.ctlAlertMessage.Location = New System.Drawing.Point(0, 0)
        Me.ctlAlertMessage.Name = "ctlAlertMessage"
        Me.ctlAlertMessage.Size = New System.Drawing.Size(384, 272)
        Me.ctlAlertMessage.TabIndex = 0
        '
        'lblWhoExplained
        '
        Me.lblWhoExplained.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWhoExplained.Location = New System.Drawing.Point(112, 76)
        Me.lblWhoExplained.Name = "lblWhoExplained"
        Me.lblWhoExplained.Size = New System.Drawing.Size(416, 32)
        Me.lblWhoExplained.TabIndex = 2
        Me.lblWhoExplained.Text = "This determines who the row is logged to and whose training plan sessions you can" & _
            " see. You may use the Guest user if you just wish to row a session without loggi" & _
            "ng it."
        '
        'btnNewUser
        '
        Me.btnNewUser.BackColor = System.Drawing.Color.LightCoral
        Me.btnNewUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewUser.Location = New System.Drawing.Point(16, 39)
        Me.btnNewUser.Name = "btnNewUser"
        Me.btnNewUser.Size = New System.Drawing.Size(96, 28)
        Me.btnNewUser.TabIndex = 0
        Me.btnNewUser.Text = "Users..."
        '
        'pnlStartType
        '
        Me.pnlStartType.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlStartType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlStartType.Controls.Add(Me.lblStart)
        Me.pnlStartType.Controls.Add(Me.btnRace)
        Me.pnlStartType.Controls.Add(Me.btnWorkout)
        Me.pnlStartType.Location = New System.Drawing.Point(544, 8)
        Me.pnlStartType.Name = "pnlStartType"
        Me.pnlStartType.Size = New System.Drawing.Size(120, 80)
        Me.pnlStartType.TabIndex = 10
        Me.pnlStartType.TabStop = True
        '
        'lblStart
        '
        Me.lblStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStart.Location = New System.Drawing.Point(0, 0)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(96, 24)
        Me.lblStart.TabIndex = 2
        Me.lblStart.Text = "Start Type:"
        '
        'btnRace
        '
        Me.btnRace.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnRace.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRace.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRace.Location = New System.Drawing.Point(8, 48)
        Me.btnRace.Name = "btnRace"
        Me.btnRace.Size = New System.Drawing.Size(102, 24)
        Me.btnRace.TabIndex = 1
        Me.btnRace.Tag = "2"
        Me.btnRace.Text = "Race"
        Me.btnRace.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnWorkout
        '
        Me.btnWorkout.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnWorkout.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnWorkout.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWorkout.Location = New System.Drawing.Point(8, 24)
        Me.btnWorkout.Name = "btnWorkout"
        Me.btnWorkout.Size = New System.Drawing.Size(102, 24)
        Me.btnWorkout.TabIndex = 0
        Me.btnWorkout.Tag = "1"
        Me.btnWorkout.Text = "Workout"
        Me.btnWorkout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlGraphic
        '
        Me.pnlGraphic.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlGraphic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGraphic.Controls.Add(Me.uclLane2)
        Me.pnlGraphic.Controls.Add(Me.uclLane1)
        Me.pnlGraphic.Controls.Add(Me.uclLane4)
        Me.pnlGraphic.Controls.Add(Me.uclLane3)
        Me.pnlGraphic.Controls.Add(Me.lblGraphic)
        Me.pnlGraphic.Location = New System.Drawing.Point(544, 92)
        Me.pnlGraphic.Name = "pnlGraphic"
        Me.pnlGraphic.Size = New System.Drawing.Size(120, 116)
        Me.pnlGraphic.TabIndex = 11
        '
        'uclLane2
        '
        Me.uclLane2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.uclLane2.Location = New System.Drawing.Point(8, 42)
        Me.uclLane2.Name = "uclLane2"
        Me.uclLane2.Size = New System.Drawing.Size(106, 22)
        Me.uclLane2.TabIndex = 2
        Me.uclLane2.Tag = "2"
        '
        'uclLane1
        '
        Me.uclLane1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.uclLane1.Location = New System.Drawing.Point(8, 19)
        Me.uclLane1.Name = "uclLane1"
        Me.uclLane1.Size = New System.Drawing.Size(106, 22)
        Me.uclLane1.TabIndex = 3
        Me.uclLane1.Tag = "1"
        '
        'uclLane4
        '
        Me.uclLane4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.uclLane4.Location = New System.Drawing.Point(8, 88)
        Me.uclLane4.Name = "uclLane4"
        Me.uclLane4.Size = New System.Drawing.Size(106, 22)
        Me.uclLane4.TabIndex = 0
        Me.uclLane4.Tag = "4"
        '
        'uclLane3
        '
        Me.uclLane3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.uclLane3.Location = New System.Drawing.Point(8, 65)
        Me.uclLane3.Name = "uclLane3"
        Me.uclLane3.Size = New System.Drawing.Size(106, 22)
        Me.uclLane3.TabIndex = 1
        Me.uclLane3.Tag = "3"
        '
        'lblGraphic
        '
        Me.lblGraphic.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGraphic.Location = New System.Drawing.Point(0, 0)
        Me.lblGraphic.Name = "lblGraphic"
        Me.lblGraphic.Size = New System.Drawing.Size(96, 24)
        Me.lblGraphic.TabIndex = 2
        Me.lblGraphic.Text = "Lanes:"
        '
        'comWhoAreYou
        '
        Me.comWhoAreYou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comWhoAreYou.DropDownWidth = 240
        Me.comWhoAreYou.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comWhoAreYou.Location = New System.Drawing.Point(240, 40)
        Me.comWhoAreYou.Name = "comWhoAreYou"
        Me.comWhoAreYou.Size = New System.Drawing.Size(272, 26)
        Me.comWhoAreYou.TabIndex = 1
        '
        'btnTrainingPlan
        '
        Me.btnTrainingPlan.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnTrainingPlan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTrainingPlan.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrainingPlan.Location = New System.Drawing.Point(16, 200)
        Me.btnTrainingPlan.Name = "btnTrainingPlan"
        Me.btnTrainingPlan.Size = New System.Drawing.Size(96, 40)
        Me.btnTrainingPlan.TabIndex = 3
        Me.btnTrainingPlan.Tag = "2"
        Me.btnTrainingPlan.Text = "Training"
        Me.btnTrainingPlan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRow
        '
        Me.btnRow.BackColor = System.Drawing.Color.Green
        Me.btnRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRow.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRow.Location = New System.Drawing.Point(544, 368)
        Me.btnRow.Name = "btnRow"
        Me.btnRow.Size = New System.Drawing.Size(120, 56)
        Me.btnRow.TabIndex = 14
        Me.btnRow.Text = "Row"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Red
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCancel.Location = New System.Drawing.Point(544, 432)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(120, 32)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "Cancel"
        '
        'Column4
        '
        Me.Column4.Text = ""
        Me.Column4.Width = 0
        '
        'Column6
        '
        Me.Column6.Text = ""
        Me.Column6.Width = 0
        '
        'LsvSession
        '
        Me.LsvSession.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        Me.LsvSession.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LsvSession.FullRowSelect = True
        Me.LsvSession.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LsvSession.HideSelection = False
        Me.LsvSession.Location = New System.Drawing.Point(128, 152)
        Me.LsvSession.MultiSelect = False
        Me.LsvSession.Name = "LsvSession"
        Me.LsvSession.Size = New System.Drawing.Size(384, 272)
        Me.LsvSession.SmallImageList = Me.imgListIcons
        Me.LsvSession.TabIndex = 8
        Me.LsvSession.View = System.Windows.Forms.View.Details
        '
        'Column1
        '
        Me.Column1.Text = "Name"
        Me.Column1.Width = 252
        '
        'Column2
        '
        Me.Column2.Text = "Owner"
        Me.Column2.Width = 126
        '
        'Column3
        '
        Me.Column3.Text = ""
        Me.Column3.Width = 0
        '
        'Column5
        '
        Me.Column5.Text = ""
        Me.Column5.Width = 0
        '
        'imgListIcons
        '
        Me.imgListIcons.ImageSize = New System.Drawing.Size(22, 16)
        Me.imgListIcons.ImageStream = CType(resources.GetObject("imgListIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblSelectRow
        '
        Me.lblSelectRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectRow.Location = New System.Drawing.Point(16, 120)
        Me.lblSelectRow.Name = "lblSelectRow"
        Me.lblSelectRow.Size = New System.Drawing.Size(336, 24)
        Me.lblSelectRow.TabIndex = 2
        Me.lblSelectRow.Text = "What type of session do you want?"
        '
        'btnCustom
        '
        Me.btnCustom.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnCustom.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCustom.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCustom.Location = New System.Drawing.Point(16, 248)
        Me.btnCustom.Name = "btnCustom"
        Me.btnCustom.Size = New System.Drawing.Size(96, 40)
        Me.btnCustom.TabIndex = 4
        Me.btnCustom.Tag = "3"
        Me.btnCustom.Text = "Custom"
        Me.btnCustom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTest
        '
        Me.btnTest.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnTest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest.Location = New System.Drawing.Point(16, 296)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(96, 40)
        Me.btnTest.TabIndex = 5
        Me.btnTest.Tag = "4"
        Me.btnTest.Text = "Test "
        Me.btnTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTimeTrial
        '
        Me.lblTimeTrial.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeTrial.Location = New System.Drawing.Point(128, 432)
        Me.lblTimeTrial.Name = "lblTimeTrial"
        Me.lblTimeTrial.Size = New System.Drawing.Size(88, 26)
        Me.lblTimeTrial.TabIndex = 6
        Me.lblTimeTrial.Text = "Time Trial:"
        Me.lblTimeTrial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTimeTrial.Visible = False
        '
        'lblwho
        '
        Me.lblwho.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwho.Location = New System.Drawing.Point(16, 8)
        Me.lblwho.Name = "lblwho"
        Me.lblwho.Size = New System.Drawing.Size(152, 24)
        Me.lblwho.TabIndex = 2
        Me.lblwho.Text = "Who are you?"
        '
        'btnSetPiece
        '
        Me.btnSetPiece.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnSetPiece.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSetPiece.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetPiece.Location = New System.Drawing.Point(16, 152)
        Me.btnSetPiece.Name = "btnSetPiece"
        Me.btnSetPiece.Size = New System.Drawing.Size(96, 40)
        Me.btnSetPiece.TabIndex = 2
        Me.btnSetPiece.Tag = "1"
        Me.btnSetPiece.Text = "Set Piece"
        Me.btnSetPiece.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlSplit
        '
        Me.pnlSplit.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlSplit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSplit.Controls.Add(Me.nudNumSplits)
        Me.pnlSplit.Controls.Add(Me.lblSplit)
        Me.pnlSplit.Controls.Add(Me.lblSplitValue)
        Me.pnlSplit.Location = New System.Drawing.Point(544, 212)
        Me.pnlSplit.Name = "pnlSplit"
        Me.pnlSplit.Size = New System.Drawing.Size(120, 56)
        Me.pnlSplit.TabIndex = 12
        '
        'nudNumSplits
        '
        Me.nudNumSplits.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudNumSplits.Location = New System.Drawing.Point(7, 25)
        Me.nudNumSplits.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudNumSplits.Name = "nudNumSplits"
        Me.nudNumSplits.Size = New System.Drawing.Size(47, 24)
        Me.nudNumSplits.TabIndex = 0
        Me.nudNumSplits.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudNumSplits.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'lblSplitValue
        '
        Me.lblSplitValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSplitValue.Location = New System.Drawing.Point(52, 27)
        Me.lblSplitValue.Name = "lblSplitValue"
        Me.lblSplitValue.Size = New System.Drawing.Size(57, 22)
        Me.lblSplitValue.TabIndex = 19
        Me.lblSplitValue.Text = "None"
        Me.lblSplitValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'comTTSelection
        '
        Me.comTTSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comTTSelection.DropDownWidth = 272
        Me.comTTSelection.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comTTSelection.Location = New System.Drawing.Point(216, 432)
        Me.comTTSelection.Name = "comTTSelection"
        Me.comTTSelection.Size = New System.Drawing.Size(296, 26)
        Me.comTTSelection.TabIndex = 2
        Me.comTTSelection.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(528, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(4, 456)
        Me.Label1.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(128, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Current User:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
        Me.Label3.Location = New System.Drawing.Point(80, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 24)
        Me.Label3.TabIndex = 2
        '
        'pnlWarmUpDn
        '
        Me.pnlWarmUpDn.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlWarmUpDn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlWarmUpDn.Controls.Add(Me.nudWarmUp)
        Me.pnlWarmUpDn.Controls.Add(Me.lblWarmDnUnit)
        Me.pnlWarmUpDn.Controls.Add(Me.lblWarmUpUnit)
        Me.pnlWarmUpDn.Controls.Add(Me.nudWarmDn)
        Me.pnlWarmUpDn.Controls.Add(Me.lblWarmDn)
        Me.pnlWarmUpDn.Controls.Add(Me.lblWarmUp)
        Me.pnlWarmUpDn.Controls.Add(Me.lblWarmUpDn)
        Me.pnlWarmUpDn.Location = New System.Drawing.Point(544, 272)
        Me.pnlWarmUpDn.Name = "pnlWarmUpDn"
        Me.pnlWarmUpDn.Size = New System.Drawing.Size(120, 88)
        Me.pnlWarmUpDn.TabIndex = 13
        '
        'nudWarmUp
        '
        Me.nudWarmUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWarmUp.Location = New System.Drawing.Point(26, 24)
        Me.nudWarmUp.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.nudWarmUp.Name = "nudWarmUp"
        Me.nudWarmUp.Size = New System.Drawing.Size(69, 24)
        Me.nudWarmUp.TabIndex = 0
        Me.nudWarmUp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudWarmUp.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblWarmDnUnit
        '
        Me.lblWarmDnUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarmDnUnit.Location = New System.Drawing.Point(94, 54)
        Me.lblWarmDnUnit.Name = "lblWarmDnUnit"
        Me.lblWarmDnUnit.Size = New System.Drawing.Size(28, 24)
        Me.lblWarmDnUnit.TabIndex = 8
        Me.lblWarmDnUnit.Text = "(m)"
        Me.lblWarmDnUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWarmUpUnit
        '
        Me.lblWarmUpUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarmUpUnit.Location = New System.Drawing.Point(94, 25)
        Me.lblWarmUpUnit.Name = "lblWarmUpUnit"
        Me.lblWarmUpUnit.Size = New System.Drawing.Size(28, 24)
        Me.lblWarmUpUnit.TabIndex = 7
        Me.lblWarmUpUnit.Text = "(m)"
        Me.lblWarmUpUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudWarmDn
        '
        Me.nudWarmDn.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWarmDn.Location = New System.Drawing.Point(26, 54)
        Me.nudWarmDn.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.nudWarmDn.Name = "nudWarmDn"
        Me.nudWarmDn.Size = New System.Drawing.Size(70, 24)
        Me.nudWarmDn.TabIndex = 1
        Me.nudWarmDn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudWarmDn.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblWarmDn
        '
        Me.lblWarmDn.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarmDn.Location = New System.Drawing.Point(1, 54)
        Me.lblWarmDn.Name = "lblWarmDn"
        Me.lblWarmDn.Size = New System.Drawing.Size(29, 24)
        Me.lblWarmDn.TabIndex = 6
        Me.lblWarmDn.Text = "Dn:"
        Me.lblWarmDn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWarmUp
        '
        Me.lblWarmUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarmUp.Location = New System.Drawing.Point(1, 24)
        Me.lblWarmUp.Name = "lblWarmUp"
        Me.lblWarmUp.Size = New System.Drawing.Size(29, 24)
        Me.lblWarmUp.TabIndex = 4
        Me.lblWarmUp.Text = "Up:"
        Me.lblWarmUp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWarmUpDn
        '
        Me.lblWarmUpDn.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarmUpDn.Location = New System.Drawing.Point(0, 0)
        Me.lblWarmUpDn.Name = "lblWarmUpDn"
        Me.lblWarmUpDn.Size = New System.Drawing.Size(112, 24)
        Me.lblWarmUpDn.TabIndex = 2
        Me.lblWarmUpDn.Text = "Warm Up/Dn:"
        '
        'btnCustomSessionStudio
        '
        Me.btnCustomSessionStudio.BackColor = System.Drawing.Color.LightCoral
        Me.btnCustomSessionStudio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCustomSessionStudio.Location = New System.Drawing.Point(168, 432)
        Me.btnCustomSessionStudio.Name = "btnCustomSessionStudio"
        Me.btnCustomSessionStudio.Size = New System.Drawing.Size(288, 32)
        Me.btnCustomSessionStudio.TabIndex = 17
        Me.btnCustomSessionStudio.Text = "Custom Row Studio"
        '
        'btnPlayBack
        '
        Me.btnPlayBack.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnPlayBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPlayBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlayBack.Location = New System.Drawing.Point(16, 392)
        Me.btnPlayBack.Name = "btnPlayBack"
        Me.btnPlayBack.Size = New System.Drawing.Size(96, 40)
        Me.btnPlayBack.TabIndex = 7
        Me.btnPlayBack.Tag = "8"
        Me.btnPlayBack.Text = "Playback "
        Me.btnPlayBack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnPlayBack.Visible = False
        '
        'picStatus
        '
        Me.picStatus.Location = New System.Drawing.Point(464, 438)
        Me.picStatus.Name = "picStatus"
        Me.picStatus.Size = New System.Drawing.Size(20, 20)
        Me.picStatus.TabIndex = 23
        Me.picStatus.TabStop = False
        Me.tipSessionSetup.SetToolTip(Me.picStatus, "Updates every 10 seconds")
        Me.picStatus.Visible = False
        '
        'btnInternet
        '
        Me.btnInternet.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnInternet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnInternet.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInternet.Location = New System.Drawing.Point(16, 344)
        Me.btnInternet.Name = "btnInternet"
        Me.btnInternet.Size = New System.Drawing.Size(96, 40)
        Me.btnInternet.TabIndex = 6
        Me.btnInternet.Tag = "10"
        Me.btnInternet.Text = "Internet "
        Me.btnInternet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrInternet
        '
        Me.tmrInternet.Interval = 10000
        '
        'imlConnectionStatus
        '
        Me.imlConnectionStatus.ImageSize = New System.Drawing.Size(20, 20)
        Me.imlConnectionStatus.ImageStream = CType(resources.GetObject("imlConnectionStatus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlConnectionStatus.TransparentColor = System.Drawing.Color.Transparent
        '
        'uclRaceClock
        '
        Me.uclRaceClock.BackColor = System.Drawing.SystemColors.Control
        Me.uclRaceClock.Location = New System.Drawing.Point(352, 120)
        Me.uclRaceClock.Name = "uclRaceClock"
        Me.uclRaceClock.Size = New System.Drawing.Size(160, 24)
        Me.uclRaceClock.TabIndex = 24
        '
        'btnQuickRace
        '
        Me.btnQuickRace.BackColor = System.Drawing.Color.Transparent
        Me.btnQuickRace.Enabled = False
        Me.btnQuickRace.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnQuickRace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuickRace.Location = New System.Drawing.Point(128, 432)
        Me.btnQuickRace.Name = "btnQuickRace"
        Me.btnQuickRace.Size = New System.Drawing.Size(152, 28)
        Me.btnQuickRace.TabIndex = 26
        Me.btnQuickRace.Tag = "0"
        Me.btnQuickRace.Text = "Create Quick Race "
        Me.btnQuickRace.Visible = False
        '
        'pnlQuickRace
        '
        Me.pnlQuickRace.Controls.Add(Me.Label8)
        Me.pnlQuickRace.Controls.Add(Me.Label7)
        Me.pnlQuickRace.Controls.Add(Me.nudDuration)
        Me.pnlQuickRace.Controls.Add(Me.Label6)
        Me.pnlQuickRace.Controls.Add(Me.Label5)
        Me.pnlQuickRace.Controls.Add(Me.txtRaceName)
        Me.pnlQuickRace.Controls.Add(Me.Label4)
        Me.pnlQuickRace.Location = New System.Drawing.Point(128, 152)
        Me.pnlQuickRace.Name = "pnlQuickRace"
        Me.pnlQuickRace.Size = New System.Drawing.Size(384, 272)
        Me.pnlQuickRace.TabIndex = 9
        Me.pnlQuickRace.TabStop = True
        Me.pnlQuickRace.Visible = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(240, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 24)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "meters"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(24, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(352, 48)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "A Quick Race  is an Internet race that you intend to row immediately.  To create " & _
            "a Quick Race, fill in the details below and click the Row button."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudDuration
        '
        Me.nudDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDuration.Increment = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudDuration.Location = New System.Drawing.Point(128, 152)
        Me.nudDuration.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudDuration.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudDuration.Name = "nudDuration"
        Me.nudDuration.Size = New System.Drawing.Size(104, 24)
        Me.nudDuration.TabIndex = 20
        Me.nudDuration.ThousandsSeparator = True
        Me.nudDuration.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(24, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 24)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Duration:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 24)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Race Name:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRaceName
        '
        Me.txtRaceName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRaceName.Location = New System.Drawing.Point(128, 112)
        Me.txtRaceName.MaxLength = 25
        Me.txtRaceName.Name = "txtRaceName"
        Me.txtRaceName.Size = New System.Drawing.Size(232, 24)
        Me.txtRaceName.TabIndex = 4
        Me.txtRaceName.Text = ""
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(264, 24)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Create a Quick Race"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UclInternetRefresh
        '
        Me.UclInternetRefresh.Location = New System.Drawing.Point(496, 440)
        Me.UclInternetRefresh.Name = "UclInternetRefresh"
        Me.UclInternetRefresh.Size = New System.Drawing.Size(16, 16)
        Me.UclInternetRefresh.TabIndex = 28
        Me.UclInternetRefresh.Visible = False
        '
        'btnChat
        '
        Me.btnChat.BackColor = System.Drawing.SystemColors.Control
        Me.btnChat.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnChat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChat.Location = New System.Drawing.Point(304, 432)
        Me.btnChat.Name = "btnChat"
        Me.btnChat.Size = New System.Drawing.Size(80, 28)
        Me.btnChat.TabIndex = 29
        Me.btnChat.Text = "Chat "
        Me.btnChat.Visible = False
        '
        'frmSS
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(671, 468)
        Me.Controls.Add(Me.pnlTrainingAlert)
        Me.Controls.Add(Me.btnChat)
        Me.Controls.Add(Me.UclInternetRefresh)
        Me.Controls.Add(Me.pnlQuickRace)
        Me.Controls.Add(Me.btnQuickRace)
        Me.Controls.Add(Me.uclRaceClock)
        Me.Controls.Add(Me.picStatus)
        Me.Controls.Add(Me.btnInternet)
        Me.Controls.Add(Me.btnPlayBack)
        Me.Controls.Add(Me.btnCustomSessionStudio)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pnlSplit)
        Me.Controls.Add(Me.btnNewUser)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblWhoExplained)
        Me.Controls.Add(Me.comWhoAreYou)
        Me.Controls.Add(Me.lblwho)
        Me.Controls.Add(Me.pnlGraphic)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTimeTrial)
        Me.Controls.Add(Me.lblSelectRow)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.btnTrainingPlan)
        Me.Controls.Add(Me.btnSetPiece)
        Me.Controls.Add(Me.comTTSelection)
        Me.Controls.Add(Me.btnCustom)
        Me.Controls.Add(Me.btnRow)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.pnlStartType)
        Me.Controls.Add(Me.LsvSession)
        Me.Controls.Add(Me.pnlWarmUpDn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSS"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Session Setup"
        Me.pnlTrainingAlert.ResumeLayout(False)
        Me.pnlStartType.ResumeLayout(False)
        Me.pnlGraphic.ResumeLayout(False)
        Me.pnlSplit.ResumeLayout(False)
        CType(Me.nudNumSplits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWarmUpDn.ResumeLayout(False)
        CType(Me.nudWarmUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWarmDn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlQuickRace.ResumeLayout(False)
        CType(Me.nudDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
