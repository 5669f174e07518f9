<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckIn
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckIn))
        Me.tbpLanes = New System.Windows.Forms.TabPage()
        Me.tabLanes = New System.Windows.Forms.TabControl()
        Me.imgStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.tabQuickChat = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.pnlChatMessages = New System.Windows.Forms.Panel()
        Me.txtChatMessages = New System.Windows.Forms.TextBox()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.txtChatText = New System.Windows.Forms.TextBox()
        Me.btnReady = New System.Windows.Forms.Button()
        Me.btnNotReady = New System.Windows.Forms.Button()
        Me.btnWithdraw = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.tmrImage = New System.Windows.Forms.Timer(Me.components)
        Me.tipCheckIn = New System.Windows.Forms.ToolTip(Me.components)
        Me.nudStartDelay = New System.Windows.Forms.NumericUpDown()
        Me.picInfoType = New System.Windows.Forms.PictureBox()
        Me.staSessionStatus = New System.Windows.Forms.StatusStrip()
        Me.tslblRaceName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tslblRaceInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tslblRaceDuration = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tslblStartTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tslblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PictureBox33 = New System.Windows.Forms.PictureBox()
        Me.lblInfoText = New System.Windows.Forms.Label()
        Me.lblInfoHeader = New System.Windows.Forms.Label()
        Me.pnlInfoType = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPrepareToStart = New System.Windows.Forms.Button()
        Me.uclGMT = New RowPro.GUI.uclClock()
        Me.imgBoatStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrStartDelay = New System.Windows.Forms.Timer(Me.components)
        Me.tmrIdle = New System.Windows.Forms.Timer(Me.components)
        Me.tabLanes.SuspendLayout()
        Me.tabQuickChat.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.pnlChatMessages.SuspendLayout()
        CType(Me.nudStartDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInfoType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.staSessionStatus.SuspendLayout()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInfoType.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbpLanes
        '
        Me.tbpLanes.AccessibleDescription = Nothing
        Me.tbpLanes.AccessibleName = Nothing
        resources.ApplyResources(Me.tbpLanes, "tbpLanes")
        Me.tbpLanes.BackgroundImage = Nothing
        Me.tbpLanes.Font = Nothing
        Me.tbpLanes.Name = "tbpLanes"
        Me.tipCheckIn.SetToolTip(Me.tbpLanes, resources.GetString("tbpLanes.ToolTip"))
        Me.tbpLanes.UseVisualStyleBackColor = True
        '
        'tabLanes
        '
        Me.tabLanes.AccessibleDescription = Nothing
        Me.tabLanes.AccessibleName = Nothing
        resources.ApplyResources(Me.tabLanes, "tabLanes")
        Me.tabLanes.BackgroundImage = Nothing
        Me.tabLanes.Controls.Add(Me.tbpLanes)
        Me.tabLanes.Font = Nothing
        Me.tabLanes.ImageList = Me.imgStatus
        Me.tabLanes.Name = "tabLanes"
        Me.tabLanes.SelectedIndex = 0
        Me.tipCheckIn.SetToolTip(Me.tabLanes, resources.GetString("tabLanes.ToolTip"))
        '
        'imgStatus
        '
        Me.imgStatus.ImageStream = CType(resources.GetObject("imgStatus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgStatus.TransparentColor = System.Drawing.Color.Transparent
        Me.imgStatus.Images.SetKeyName(0, "user_16.gif")
        Me.imgStatus.Images.SetKeyName(1, "about_16.gif")
        Me.imgStatus.Images.SetKeyName(2, "flag_16.gif")
        Me.imgStatus.Images.SetKeyName(3, "group_16.gif")
        Me.imgStatus.Images.SetKeyName(4, "sinfo_16.gif")
        '
        'tabQuickChat
        '
        Me.tabQuickChat.AccessibleDescription = Nothing
        Me.tabQuickChat.AccessibleName = Nothing
        resources.ApplyResources(Me.tabQuickChat, "tabQuickChat")
        Me.tabQuickChat.BackgroundImage = Nothing
        Me.tabQuickChat.Controls.Add(Me.TabPage2)
        Me.tabQuickChat.Font = Nothing
        Me.tabQuickChat.ImageList = Me.imgStatus
        Me.tabQuickChat.Name = "tabQuickChat"
        Me.tabQuickChat.SelectedIndex = 0
        Me.tipCheckIn.SetToolTip(Me.tabQuickChat, resources.GetString("tabQuickChat.ToolTip"))
        '
        'TabPage2
        '
        Me.TabPage2.AccessibleDescription = Nothing
        Me.TabPage2.AccessibleName = Nothing
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.BackgroundImage = Nothing
        Me.TabPage2.Controls.Add(Me.pnlChatMessages)
        Me.TabPage2.Controls.Add(Me.btnSend)
        Me.TabPage2.Controls.Add(Me.txtChatText)
        Me.TabPage2.Font = Nothing
        Me.TabPage2.Name = "TabPage2"
        Me.tipCheckIn.SetToolTip(Me.TabPage2, resources.GetString("TabPage2.ToolTip"))
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'pnlChatMessages
        '
        Me.pnlChatMessages.AccessibleDescription = Nothing
        Me.pnlChatMessages.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlChatMessages, "pnlChatMessages")
        Me.pnlChatMessages.BackgroundImage = Nothing
        Me.pnlChatMessages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlChatMessages.Controls.Add(Me.txtChatMessages)
        Me.pnlChatMessages.Font = Nothing
        Me.pnlChatMessages.Name = "pnlChatMessages"
        Me.tipCheckIn.SetToolTip(Me.pnlChatMessages, resources.GetString("pnlChatMessages.ToolTip"))
        '
        'txtChatMessages
        '
        Me.txtChatMessages.AccessibleDescription = Nothing
        Me.txtChatMessages.AccessibleName = Nothing
        resources.ApplyResources(Me.txtChatMessages, "txtChatMessages")
        Me.txtChatMessages.BackColor = System.Drawing.SystemColors.Window
        Me.txtChatMessages.BackgroundImage = Nothing
        Me.txtChatMessages.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtChatMessages.Font = Nothing
        Me.txtChatMessages.Name = "txtChatMessages"
        Me.txtChatMessages.ReadOnly = True
        Me.tipCheckIn.SetToolTip(Me.txtChatMessages, resources.GetString("txtChatMessages.ToolTip"))
        '
        'btnSend
        '
        Me.btnSend.AccessibleDescription = Nothing
        Me.btnSend.AccessibleName = Nothing
        resources.ApplyResources(Me.btnSend, "btnSend")
        Me.btnSend.BackgroundImage = Nothing
        Me.btnSend.Font = Nothing
        Me.btnSend.Name = "btnSend"
        Me.tipCheckIn.SetToolTip(Me.btnSend, resources.GetString("btnSend.ToolTip"))
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'txtChatText
        '
        Me.txtChatText.AccessibleDescription = Nothing
        Me.txtChatText.AccessibleName = Nothing
        resources.ApplyResources(Me.txtChatText, "txtChatText")
        Me.txtChatText.BackgroundImage = Nothing
        Me.txtChatText.Font = Nothing
        Me.txtChatText.Name = "txtChatText"
        Me.tipCheckIn.SetToolTip(Me.txtChatText, resources.GetString("txtChatText.ToolTip"))
        '
        'btnReady
        '
        Me.btnReady.AccessibleDescription = Nothing
        Me.btnReady.AccessibleName = Nothing
        resources.ApplyResources(Me.btnReady, "btnReady")
        Me.btnReady.BackgroundImage = Nothing
        Me.btnReady.Font = Nothing
        Me.btnReady.ForeColor = System.Drawing.Color.Green
        Me.btnReady.Name = "btnReady"
        Me.tipCheckIn.SetToolTip(Me.btnReady, resources.GetString("btnReady.ToolTip"))
        Me.btnReady.UseVisualStyleBackColor = True
        '
        'btnNotReady
        '
        Me.btnNotReady.AccessibleDescription = Nothing
        Me.btnNotReady.AccessibleName = Nothing
        resources.ApplyResources(Me.btnNotReady, "btnNotReady")
        Me.btnNotReady.BackgroundImage = Nothing
        Me.btnNotReady.Font = Nothing
        Me.btnNotReady.ForeColor = System.Drawing.Color.Red
        Me.btnNotReady.Name = "btnNotReady"
        Me.tipCheckIn.SetToolTip(Me.btnNotReady, resources.GetString("btnNotReady.ToolTip"))
        Me.btnNotReady.UseVisualStyleBackColor = True
        '
        'btnWithdraw
        '
        Me.btnWithdraw.AccessibleDescription = Nothing
        Me.btnWithdraw.AccessibleName = Nothing
        resources.ApplyResources(Me.btnWithdraw, "btnWithdraw")
        Me.btnWithdraw.BackgroundImage = Nothing
        Me.btnWithdraw.Font = Nothing
        Me.btnWithdraw.Name = "btnWithdraw"
        Me.tipCheckIn.SetToolTip(Me.btnWithdraw, resources.GetString("btnWithdraw.ToolTip"))
        Me.btnWithdraw.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.AccessibleDescription = Nothing
        Me.btnStart.AccessibleName = Nothing
        resources.ApplyResources(Me.btnStart, "btnStart")
        Me.btnStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnStart.BackgroundImage = Nothing
        Me.btnStart.Name = "btnStart"
        Me.tipCheckIn.SetToolTip(Me.btnStart, resources.GetString("btnStart.ToolTip"))
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'tmrImage
        '
        '
        'nudStartDelay
        '
        Me.nudStartDelay.AccessibleDescription = Nothing
        Me.nudStartDelay.AccessibleName = Nothing
        resources.ApplyResources(Me.nudStartDelay, "nudStartDelay")
        Me.nudStartDelay.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudStartDelay.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudStartDelay.Name = "nudStartDelay"
        Me.tipCheckIn.SetToolTip(Me.nudStartDelay, resources.GetString("nudStartDelay.ToolTip"))
        '
        'picInfoType
        '
        Me.picInfoType.AccessibleDescription = Nothing
        Me.picInfoType.AccessibleName = Nothing
        resources.ApplyResources(Me.picInfoType, "picInfoType")
        Me.picInfoType.BackgroundImage = Nothing
        Me.picInfoType.Font = Nothing
        Me.picInfoType.ImageLocation = Nothing
        Me.picInfoType.Name = "picInfoType"
        Me.picInfoType.TabStop = False
        Me.tipCheckIn.SetToolTip(Me.picInfoType, resources.GetString("picInfoType.ToolTip"))
        '
        'staSessionStatus
        '
        Me.staSessionStatus.AccessibleDescription = Nothing
        Me.staSessionStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.staSessionStatus, "staSessionStatus")
        Me.staSessionStatus.BackgroundImage = Nothing
        Me.staSessionStatus.Font = Nothing
        Me.staSessionStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslblRaceName, Me.tslblRaceInfo, Me.tslblRaceDuration, Me.tslblStartTime, Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel6, Me.tslblStatus})
        Me.staSessionStatus.Name = "staSessionStatus"
        Me.staSessionStatus.SizingGrip = False
        Me.tipCheckIn.SetToolTip(Me.staSessionStatus, resources.GetString("staSessionStatus.ToolTip"))
        '
        'tslblRaceName
        '
        Me.tslblRaceName.AccessibleDescription = Nothing
        Me.tslblRaceName.AccessibleName = Nothing
        resources.ApplyResources(Me.tslblRaceName, "tslblRaceName")
        Me.tslblRaceName.BackgroundImage = Nothing
        Me.tslblRaceName.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tslblRaceName.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.tslblRaceName.Margin = New System.Windows.Forms.Padding(4, 3, 0, 2)
        Me.tslblRaceName.Name = "tslblRaceName"
        Me.tslblRaceName.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        '
        'tslblRaceInfo
        '
        Me.tslblRaceInfo.AccessibleDescription = Nothing
        Me.tslblRaceInfo.AccessibleName = Nothing
        resources.ApplyResources(Me.tslblRaceInfo, "tslblRaceInfo")
        Me.tslblRaceInfo.BackgroundImage = Nothing
        Me.tslblRaceInfo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tslblRaceInfo.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.tslblRaceInfo.Margin = New System.Windows.Forms.Padding(4, 3, 0, 2)
        Me.tslblRaceInfo.Name = "tslblRaceInfo"
        Me.tslblRaceInfo.Padding = New System.Windows.Forms.Padding(0, 0, 4, 0)
        '
        'tslblRaceDuration
        '
        Me.tslblRaceDuration.AccessibleDescription = Nothing
        Me.tslblRaceDuration.AccessibleName = Nothing
        resources.ApplyResources(Me.tslblRaceDuration, "tslblRaceDuration")
        Me.tslblRaceDuration.BackgroundImage = Nothing
        Me.tslblRaceDuration.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tslblRaceDuration.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.tslblRaceDuration.Name = "tslblRaceDuration"
        Me.tslblRaceDuration.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        '
        'tslblStartTime
        '
        Me.tslblStartTime.AccessibleDescription = Nothing
        Me.tslblStartTime.AccessibleName = Nothing
        resources.ApplyResources(Me.tslblStartTime, "tslblStartTime")
        Me.tslblStartTime.BackgroundImage = Nothing
        Me.tslblStartTime.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tslblStartTime.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.tslblStartTime.Name = "tslblStartTime"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.AccessibleDescription = Nothing
        Me.ToolStripStatusLabel5.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripStatusLabel5, "ToolStripStatusLabel5")
        Me.ToolStripStatusLabel5.BackgroundImage = Nothing
        Me.ToolStripStatusLabel5.Margin = New System.Windows.Forms.Padding(8, 3, 4, 2)
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.AccessibleDescription = Nothing
        Me.ToolStripStatusLabel6.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripStatusLabel6, "ToolStripStatusLabel6")
        Me.ToolStripStatusLabel6.BackgroundImage = Nothing
        Me.ToolStripStatusLabel6.Margin = New System.Windows.Forms.Padding(4, 3, 8, 2)
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        '
        'tslblStatus
        '
        Me.tslblStatus.AccessibleDescription = Nothing
        Me.tslblStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.tslblStatus, "tslblStatus")
        Me.tslblStatus.BackgroundImage = Nothing
        Me.tslblStatus.Name = "tslblStatus"
        '
        'PictureBox33
        '
        Me.PictureBox33.AccessibleDescription = Nothing
        Me.PictureBox33.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox33, "PictureBox33")
        Me.PictureBox33.BackgroundImage = Nothing
        Me.PictureBox33.Font = Nothing
        Me.PictureBox33.ImageLocation = Nothing
        Me.PictureBox33.Name = "PictureBox33"
        Me.PictureBox33.TabStop = False
        Me.tipCheckIn.SetToolTip(Me.PictureBox33, resources.GetString("PictureBox33.ToolTip"))
        '
        'lblInfoText
        '
        Me.lblInfoText.AccessibleDescription = Nothing
        Me.lblInfoText.AccessibleName = Nothing
        resources.ApplyResources(Me.lblInfoText, "lblInfoText")
        Me.lblInfoText.Font = Nothing
        Me.lblInfoText.Name = "lblInfoText"
        Me.tipCheckIn.SetToolTip(Me.lblInfoText, resources.GetString("lblInfoText.ToolTip"))
        '
        'lblInfoHeader
        '
        Me.lblInfoHeader.AccessibleDescription = Nothing
        Me.lblInfoHeader.AccessibleName = Nothing
        resources.ApplyResources(Me.lblInfoHeader, "lblInfoHeader")
        Me.lblInfoHeader.ForeColor = System.Drawing.Color.Blue
        Me.lblInfoHeader.Name = "lblInfoHeader"
        Me.tipCheckIn.SetToolTip(Me.lblInfoHeader, resources.GetString("lblInfoHeader.ToolTip"))
        '
        'pnlInfoType
        '
        Me.pnlInfoType.AccessibleDescription = Nothing
        Me.pnlInfoType.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlInfoType, "pnlInfoType")
        Me.pnlInfoType.BackgroundImage = Nothing
        Me.pnlInfoType.Controls.Add(Me.lblInfoText)
        Me.pnlInfoType.Controls.Add(Me.picInfoType)
        Me.pnlInfoType.Controls.Add(Me.lblInfoHeader)
        Me.pnlInfoType.Font = Nothing
        Me.pnlInfoType.Name = "pnlInfoType"
        Me.tipCheckIn.SetToolTip(Me.pnlInfoType, resources.GetString("pnlInfoType.ToolTip"))
        '
        'btnClose
        '
        Me.btnClose.AccessibleDescription = Nothing
        Me.btnClose.AccessibleName = Nothing
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.BackgroundImage = Nothing
        Me.btnClose.Font = Nothing
        Me.btnClose.Name = "btnClose"
        Me.tipCheckIn.SetToolTip(Me.btnClose, resources.GetString("btnClose.ToolTip"))
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnPrepareToStart
        '
        Me.btnPrepareToStart.AccessibleDescription = Nothing
        Me.btnPrepareToStart.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPrepareToStart, "btnPrepareToStart")
        Me.btnPrepareToStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPrepareToStart.BackgroundImage = Nothing
        Me.btnPrepareToStart.Name = "btnPrepareToStart"
        Me.tipCheckIn.SetToolTip(Me.btnPrepareToStart, resources.GetString("btnPrepareToStart.ToolTip"))
        Me.btnPrepareToStart.UseVisualStyleBackColor = False
        '
        'uclGMT
        '
        Me.uclGMT.AccessibleDescription = Nothing
        Me.uclGMT.AccessibleName = Nothing
        resources.ApplyResources(Me.uclGMT, "uclGMT")
        Me.uclGMT.BackColor = System.Drawing.Color.Transparent
        Me.uclGMT.BackgroundImage = Nothing
        Me.uclGMT.Font = Nothing
        Me.uclGMT.ForeColor = System.Drawing.SystemColors.Control
        Me.uclGMT.Name = "uclGMT"
        Me.tipCheckIn.SetToolTip(Me.uclGMT, resources.GetString("uclGMT.ToolTip"))
        '
        'imgBoatStatus
        '
        Me.imgBoatStatus.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        resources.ApplyResources(Me.imgBoatStatus, "imgBoatStatus")
        Me.imgBoatStatus.TransparentColor = System.Drawing.Color.Transparent
        '
        'tmrStartDelay
        '
        Me.tmrStartDelay.Interval = 1000
        '
        'tmrIdle
        '
        Me.tmrIdle.Interval = 1000
        '
        'frmCheckIn
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.ControlBox = False
        Me.Controls.Add(Me.uclGMT)
        Me.Controls.Add(Me.btnPrepareToStart)
        Me.Controls.Add(Me.staSessionStatus)
        Me.Controls.Add(Me.nudStartDelay)
        Me.Controls.Add(Me.PictureBox33)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.btnReady)
        Me.Controls.Add(Me.btnWithdraw)
        Me.Controls.Add(Me.btnNotReady)
        Me.Controls.Add(Me.tabQuickChat)
        Me.Controls.Add(Me.tabLanes)
        Me.Controls.Add(Me.pnlInfoType)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCheckIn"
        Me.ShowIcon = True
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Auto
        Me.tipCheckIn.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.tabLanes.ResumeLayout(False)
        Me.tabQuickChat.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.pnlChatMessages.ResumeLayout(False)
        Me.pnlChatMessages.PerformLayout()
        CType(Me.nudStartDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInfoType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.staSessionStatus.ResumeLayout(False)
        Me.staSessionStatus.PerformLayout()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInfoType.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbpLanes As System.Windows.Forms.TabPage
    Friend WithEvents tabLanes As System.Windows.Forms.TabControl
    Friend WithEvents tabQuickChat As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnReady As System.Windows.Forms.Button
    Friend WithEvents btnNotReady As System.Windows.Forms.Button
    Friend WithEvents btnWithdraw As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents txtChatText As System.Windows.Forms.TextBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents tmrImage As System.Windows.Forms.Timer

    Friend WithEvents PictureBox33 As System.Windows.Forms.PictureBox
    Friend WithEvents tipCheckIn As System.Windows.Forms.ToolTip
    Friend WithEvents pnlChatMessages As System.Windows.Forms.Panel
    Friend WithEvents nudStartDelay As System.Windows.Forms.NumericUpDown

    Friend WithEvents imgStatus As System.Windows.Forms.ImageList
    Friend WithEvents staSessionStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents tslblRaceName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tslblRaceInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tslblRaceDuration As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tslblStartTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tslblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents uclGMT As RowPro.GUI.uclClock
    Friend WithEvents imgBoatStatus As System.Windows.Forms.ImageList
    Friend WithEvents picInfoType As System.Windows.Forms.PictureBox
    Friend WithEvents lblInfoText As System.Windows.Forms.Label
    Friend WithEvents lblInfoHeader As System.Windows.Forms.Label
    Friend WithEvents pnlInfoType As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPrepareToStart As System.Windows.Forms.Button
    Friend WithEvents txtChatMessages As System.Windows.Forms.TextBox
    Friend WithEvents tmrStartDelay As System.Windows.Forms.Timer
    Friend WithEvents tmrIdle As System.Windows.Forms.Timer
End Class
