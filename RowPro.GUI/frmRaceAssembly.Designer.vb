Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmRaceAssembly
#Region "Windows Form Designer generated code "
	Inherits System.Windows.Forms.Form

	Friend WithEvents lblRowerName6 As System.Windows.Forms.Label
	Friend WithEvents lblRowerName5 As System.Windows.Forms.Label
	Friend WithEvents lblRowerName4 As System.Windows.Forms.Label
	Friend WithEvents lblRowerName3 As System.Windows.Forms.Label
	Friend WithEvents lblRowerName8 As System.Windows.Forms.Label
	Friend WithEvents lblRowerName2 As System.Windows.Forms.Label
	Friend WithEvents lblRowerName1 As System.Windows.Forms.Label
	Friend WithEvents lblLane8 As System.Windows.Forms.Label
	Friend WithEvents lblLane5 As System.Windows.Forms.Label
	Friend WithEvents lblLane7 As System.Windows.Forms.Label
	Friend WithEvents lblLane6 As System.Windows.Forms.Label
	Friend WithEvents pnlLane8 As System.Windows.Forms.Panel
	Friend WithEvents pnlLane5 As System.Windows.Forms.Panel
	Friend WithEvents pnlLane6 As System.Windows.Forms.Panel
	Friend WithEvents picRowerStatus1 As System.Windows.Forms.PictureBox
	Friend WithEvents picRowerStatus2 As System.Windows.Forms.PictureBox
	Friend WithEvents picRowerStatus3 As System.Windows.Forms.PictureBox
	Friend WithEvents picRowerStatus4 As System.Windows.Forms.PictureBox
	Friend WithEvents pnlLane7 As System.Windows.Forms.Panel
	Friend WithEvents picRowerStatus5 As System.Windows.Forms.PictureBox
	Friend WithEvents pnlLane4 As System.Windows.Forms.Panel
	Friend WithEvents pnlLane1 As System.Windows.Forms.Panel
	Friend WithEvents picRowerStatus6 As System.Windows.Forms.PictureBox
	Friend WithEvents picRowerStatus7 As System.Windows.Forms.PictureBox
	Friend WithEvents picRowerStatus8 As System.Windows.Forms.PictureBox
	Friend WithEvents tipRaceAssembly As System.Windows.Forms.ToolTip
	Friend WithEvents uclInternetRefresh As uclInternetRefresh
    Friend WithEvents lblLane4 As System.Windows.Forms.Label
    Friend WithEvents imlConnectionStatus As System.Windows.Forms.ImageList
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnProceed As System.Windows.Forms.Button
    Friend WithEvents picStatus As System.Windows.Forms.PictureBox
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents pnlStartClock As System.Windows.Forms.Panel
    Friend WithEvents pnlRowerList As System.Windows.Forms.Panel
    Friend WithEvents lblSessionName As System.Windows.Forms.Label
    Friend WithEvents lblSessionStart As System.Windows.Forms.Label
    Friend WithEvents tmrRefresh As System.Windows.Forms.Timer
    Friend WithEvents btnWithdrawDefault As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblLane1 As System.Windows.Forms.Label
    Friend WithEvents picUserDefault As System.Windows.Forms.PictureBox
    Friend WithEvents lblRowerName7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents imlUserConnection As System.Windows.Forms.ImageList
    Friend WithEvents btnChat As System.Windows.Forms.Button
    Friend WithEvents uclRaceClock As uclClock
	Friend WithEvents pnlLane3 As System.Windows.Forms.Panel
	Friend WithEvents pnlLane2 As System.Windows.Forms.Panel
	Friend WithEvents lblLane2 As System.Windows.Forms.Label
	Friend WithEvents lblLane3 As System.Windows.Forms.Label

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRaceAssembly))
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblSessionName = New System.Windows.Forms.Label
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.lblSessionStart = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.picStatus = New System.Windows.Forms.PictureBox
        Me.pnlStartClock = New System.Windows.Forms.Panel
        Me.uclRaceClock = New uclClock
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlRowerList = New System.Windows.Forms.Panel
        Me.lblLane6 = New System.Windows.Forms.Label
        Me.lblLane7 = New System.Windows.Forms.Label
        Me.lblLane5 = New System.Windows.Forms.Label
        Me.lblLane8 = New System.Windows.Forms.Label
        Me.lblLane2 = New System.Windows.Forms.Label
        Me.lblLane3 = New System.Windows.Forms.Label
        Me.lblLane1 = New System.Windows.Forms.Label
        Me.lblLane4 = New System.Windows.Forms.Label
        Me.picRowerStatus1 = New System.Windows.Forms.PictureBox
        Me.lblRowerName1 = New System.Windows.Forms.Label
        Me.lblRowerName2 = New System.Windows.Forms.Label
        Me.picRowerStatus2 = New System.Windows.Forms.PictureBox
        Me.picRowerStatus3 = New System.Windows.Forms.PictureBox
        Me.lblRowerName3 = New System.Windows.Forms.Label
        Me.picRowerStatus4 = New System.Windows.Forms.PictureBox
        Me.lblRowerName4 = New System.Windows.Forms.Label
        Me.lblRowerName5 = New System.Windows.Forms.Label
        Me.picRowerStatus5 = New System.Windows.Forms.PictureBox
        Me.lblRowerName6 = New System.Windows.Forms.Label
        Me.picRowerStatus6 = New System.Windows.Forms.PictureBox
        Me.lblRowerName7 = New System.Windows.Forms.Label
        Me.picRowerStatus7 = New System.Windows.Forms.PictureBox
        Me.lblRowerName8 = New System.Windows.Forms.Label
        Me.picRowerStatus8 = New System.Windows.Forms.PictureBox
        Me.pnlLane7 = New System.Windows.Forms.Panel
        Me.pnlLane6 = New System.Windows.Forms.Panel
        Me.pnlLane5 = New System.Windows.Forms.Panel
        Me.pnlLane8 = New System.Windows.Forms.Panel
        Me.pnlLane3 = New System.Windows.Forms.Panel
        Me.pnlLane2 = New System.Windows.Forms.Panel
        Me.pnlLane4 = New System.Windows.Forms.Panel
        Me.pnlLane1 = New System.Windows.Forms.Panel
        Me.btnWithdrawDefault = New System.Windows.Forms.Button
        Me.imlConnectionStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.btnProceed = New System.Windows.Forms.Button
        Me.tmrRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.picUserDefault = New System.Windows.Forms.PictureBox
        Me.imlUserConnection = New System.Windows.Forms.ImageList(Me.components)
        Me.btnChat = New System.Windows.Forms.Button
        Me.tipRaceAssembly = New System.Windows.Forms.ToolTip(Me.components)
        Me.uclInternetRefresh = New uclInternetRefresh
        Me.pnlHeader.SuspendLayout()
        Me.pnlStartClock.SuspendLayout()
        Me.pnlRowerList.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Check-In for:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSessionName
        '
        Me.lblSessionName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSessionName.Location = New System.Drawing.Point(152, 16)
        Me.lblSessionName.Name = "lblSessionName"
        Me.lblSessionName.Size = New System.Drawing.Size(216, 24)
        Me.lblSessionName.TabIndex = 2
        Me.lblSessionName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.White
        Me.pnlHeader.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlHeader.Controls.Add(Me.lblSessionStart)
        Me.pnlHeader.Controls.Add(Me.Label4)
        Me.pnlHeader.Controls.Add(Me.lblSessionName)
        Me.pnlHeader.Controls.Add(Me.Label2)
        Me.pnlHeader.Location = New System.Drawing.Point(16, 16)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(376, 88)
        Me.pnlHeader.TabIndex = 3
        '
        'lblSessionStart
        '
        Me.lblSessionStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSessionStart.Location = New System.Drawing.Point(152, 48)
        Me.lblSessionStart.Name = "lblSessionStart"
        Me.lblSessionStart.Size = New System.Drawing.Size(184, 24)
        Me.lblSessionStart.TabIndex = 4
        Me.lblSessionStart.Text = "2:30 p.m. GMT"
        Me.lblSessionStart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label4.Location = New System.Drawing.Point(8, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 24)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Scheduled for:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picStatus
        '
        Me.picStatus.Location = New System.Drawing.Point(260, 430)
        Me.picStatus.Name = "picStatus"
        Me.picStatus.Size = New System.Drawing.Size(20, 20)
        Me.picStatus.TabIndex = 25
        Me.picStatus.TabStop = False
        Me.tipRaceAssembly.SetToolTip(Me.picStatus, "Updates every 5 seconds")
        Me.picStatus.Visible = False
        '
        'pnlStartClock
        '
        Me.pnlStartClock.BackColor = System.Drawing.Color.White
        Me.pnlStartClock.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlStartClock.Controls.Add(Me.uclRaceClock)
        Me.pnlStartClock.Controls.Add(Me.Label6)
        Me.pnlStartClock.Location = New System.Drawing.Point(400, 16)
        Me.pnlStartClock.Name = "pnlStartClock"
        Me.pnlStartClock.Size = New System.Drawing.Size(160, 88)
        Me.pnlStartClock.TabIndex = 4
        '
        'uclRaceClock
        '
        Me.uclRaceClock.BackColor = System.Drawing.SystemColors.Control
        Me.uclRaceClock.Location = New System.Drawing.Point(16, 48)
        Me.uclRaceClock.Name = "uclRaceClock"
        Me.uclRaceClock.Size = New System.Drawing.Size(136, 24)
        Me.uclRaceClock.TabIndex = 3
        Me.uclRaceClock.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label6.Location = New System.Drawing.Point(8, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 24)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Current Time"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlRowerList
        '
        Me.pnlRowerList.BackColor = System.Drawing.Color.Black
        Me.pnlRowerList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlRowerList.Controls.Add(Me.lblLane6)
        Me.pnlRowerList.Controls.Add(Me.lblLane7)
        Me.pnlRowerList.Controls.Add(Me.lblLane5)
        Me.pnlRowerList.Controls.Add(Me.lblLane8)
        Me.pnlRowerList.Controls.Add(Me.lblLane2)
        Me.pnlRowerList.Controls.Add(Me.lblLane3)
        Me.pnlRowerList.Controls.Add(Me.lblLane1)
        Me.pnlRowerList.Controls.Add(Me.lblLane4)
        Me.pnlRowerList.Controls.Add(Me.picRowerStatus1)
        Me.pnlRowerList.Controls.Add(Me.lblRowerName1)
        Me.pnlRowerList.Controls.Add(Me.lblRowerName2)
        Me.pnlRowerList.Controls.Add(Me.picRowerStatus2)
        Me.pnlRowerList.Controls.Add(Me.picRowerStatus3)
        Me.pnlRowerList.Controls.Add(Me.lblRowerName3)
        Me.pnlRowerList.Controls.Add(Me.picRowerStatus4)
        Me.pnlRowerList.Controls.Add(Me.lblRowerName4)
        Me.pnlRowerList.Controls.Add(Me.lblRowerName5)
        Me.pnlRowerList.Controls.Add(Me.picRowerStatus5)
        Me.pnlRowerList.Controls.Add(Me.lblRowerName6)
        Me.pnlRowerList.Controls.Add(Me.picRowerStatus6)
        Me.pnlRowerList.Controls.Add(Me.lblRowerName7)
        Me.pnlRowerList.Controls.Add(Me.picRowerStatus7)
        Me.pnlRowerList.Controls.Add(Me.lblRowerName8)
        Me.pnlRowerList.Controls.Add(Me.picRowerStatus8)
        Me.pnlRowerList.Controls.Add(Me.pnlLane7)
        Me.pnlRowerList.Controls.Add(Me.pnlLane6)
        Me.pnlRowerList.Controls.Add(Me.pnlLane5)
        Me.pnlRowerList.Controls.Add(Me.pnlLane8)
        Me.pnlRowerList.Controls.Add(Me.pnlLane3)
        Me.pnlRowerList.Controls.Add(Me.pnlLane2)
        Me.pnlRowerList.Controls.Add(Me.pnlLane4)
        Me.pnlRowerList.Controls.Add(Me.pnlLane1)
        Me.pnlRowerList.Location = New System.Drawing.Point(16, 120)
        Me.pnlRowerList.Name = "pnlRowerList"
        Me.pnlRowerList.Size = New System.Drawing.Size(544, 288)
        Me.pnlRowerList.TabIndex = 5
        '
        'lblLane6
        '
        Me.lblLane6.BackColor = System.Drawing.Color.Chocolate
        Me.lblLane6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLane6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblLane6.Location = New System.Drawing.Point(1, 177)
        Me.lblLane6.Name = "lblLane6"
        Me.lblLane6.Size = New System.Drawing.Size(68, 33)
        Me.lblLane6.TabIndex = 28
        Me.lblLane6.Text = "Lane 6"
        Me.lblLane6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLane7
        '
        Me.lblLane7.BackColor = System.Drawing.Color.Chocolate
        Me.lblLane7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLane7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblLane7.Location = New System.Drawing.Point(1, 212)
        Me.lblLane7.Name = "lblLane7"
        Me.lblLane7.Size = New System.Drawing.Size(68, 33)
        Me.lblLane7.TabIndex = 25
        Me.lblLane7.Text = "Lane 7"
        Me.lblLane7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLane5
        '
        Me.lblLane5.BackColor = System.Drawing.Color.Chocolate
        Me.lblLane5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLane5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblLane5.Location = New System.Drawing.Point(1, 142)
        Me.lblLane5.Name = "lblLane5"
        Me.lblLane5.Size = New System.Drawing.Size(68, 33)
        Me.lblLane5.TabIndex = 26
        Me.lblLane5.Text = "Lane 5"
        Me.lblLane5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLane8
        '
        Me.lblLane8.BackColor = System.Drawing.Color.Gold
        Me.lblLane8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLane8.ForeColor = System.Drawing.Color.Black
        Me.lblLane8.Location = New System.Drawing.Point(1, 247)
        Me.lblLane8.Name = "lblLane8"
        Me.lblLane8.Size = New System.Drawing.Size(68, 33)
        Me.lblLane8.TabIndex = 27
        Me.lblLane8.Text = "Lane 8"
        Me.lblLane8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLane2
        '
        Me.lblLane2.BackColor = System.Drawing.Color.Chocolate
        Me.lblLane2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLane2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblLane2.Location = New System.Drawing.Point(1, 37)
        Me.lblLane2.Name = "lblLane2"
        Me.lblLane2.Size = New System.Drawing.Size(68, 33)
        Me.lblLane2.TabIndex = 16
        Me.lblLane2.Text = "Lane 2"
        Me.lblLane2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLane3
        '
        Me.lblLane3.BackColor = System.Drawing.Color.Chocolate
        Me.lblLane3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLane3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblLane3.Location = New System.Drawing.Point(1, 72)
        Me.lblLane3.Name = "lblLane3"
        Me.lblLane3.Size = New System.Drawing.Size(68, 33)
        Me.lblLane3.TabIndex = 13
        Me.lblLane3.Text = "Lane 3"
        Me.lblLane3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLane1
        '
        Me.lblLane1.BackColor = System.Drawing.Color.Chocolate
        Me.lblLane1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLane1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblLane1.Location = New System.Drawing.Point(1, 2)
        Me.lblLane1.Name = "lblLane1"
        Me.lblLane1.Size = New System.Drawing.Size(68, 33)
        Me.lblLane1.TabIndex = 14
        Me.lblLane1.Text = "Lane 1"
        Me.lblLane1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLane4
        '
        Me.lblLane4.BackColor = System.Drawing.Color.Chocolate
        Me.lblLane4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLane4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblLane4.Location = New System.Drawing.Point(1, 107)
        Me.lblLane4.Name = "lblLane4"
        Me.lblLane4.Size = New System.Drawing.Size(68, 33)
        Me.lblLane4.TabIndex = 15
        Me.lblLane4.Text = "Lane 4"
        Me.lblLane4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picRowerStatus1
        '
        Me.picRowerStatus1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.picRowerStatus1.Location = New System.Drawing.Point(80, 7)
        Me.picRowerStatus1.Name = "picRowerStatus1"
        Me.picRowerStatus1.Size = New System.Drawing.Size(24, 24)
        Me.picRowerStatus1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picRowerStatus1.TabIndex = 1
        Me.picRowerStatus1.TabStop = False
        '
        'lblRowerName1
        '
        Me.lblRowerName1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblRowerName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRowerName1.Location = New System.Drawing.Point(120, 3)
        Me.lblRowerName1.Name = "lblRowerName1"
        Me.lblRowerName1.Size = New System.Drawing.Size(408, 31)
        Me.lblRowerName1.TabIndex = 0
        Me.lblRowerName1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRowerName2
        '
        Me.lblRowerName2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblRowerName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRowerName2.Location = New System.Drawing.Point(120, 38)
        Me.lblRowerName2.Name = "lblRowerName2"
        Me.lblRowerName2.Size = New System.Drawing.Size(408, 31)
        Me.lblRowerName2.TabIndex = 1
        Me.lblRowerName2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picRowerStatus2
        '
        Me.picRowerStatus2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.picRowerStatus2.Location = New System.Drawing.Point(80, 42)
        Me.picRowerStatus2.Name = "picRowerStatus2"
        Me.picRowerStatus2.Size = New System.Drawing.Size(24, 24)
        Me.picRowerStatus2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picRowerStatus2.TabIndex = 2
        Me.picRowerStatus2.TabStop = False
        '
        'picRowerStatus3
        '
        Me.picRowerStatus3.BackColor = System.Drawing.Color.LightSkyBlue
        Me.picRowerStatus3.Location = New System.Drawing.Point(80, 77)
        Me.picRowerStatus3.Name = "picRowerStatus3"
        Me.picRowerStatus3.Size = New System.Drawing.Size(24, 24)
        Me.picRowerStatus3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picRowerStatus3.TabIndex = 3
        Me.picRowerStatus3.TabStop = False
        '
        'lblRowerName3
        '
        Me.lblRowerName3.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblRowerName3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRowerName3.Location = New System.Drawing.Point(120, 73)
        Me.lblRowerName3.Name = "lblRowerName3"
        Me.lblRowerName3.Size = New System.Drawing.Size(408, 31)
        Me.lblRowerName3.TabIndex = 1
        Me.lblRowerName3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picRowerStatus4
        '
        Me.picRowerStatus4.BackColor = System.Drawing.Color.LightSkyBlue
        Me.picRowerStatus4.Location = New System.Drawing.Point(80, 112)
        Me.picRowerStatus4.Name = "picRowerStatus4"
        Me.picRowerStatus4.Size = New System.Drawing.Size(24, 24)
        Me.picRowerStatus4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picRowerStatus4.TabIndex = 3
        Me.picRowerStatus4.TabStop = False
        '
        'lblRowerName4
        '
        Me.lblRowerName4.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblRowerName4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRowerName4.Location = New System.Drawing.Point(120, 108)
        Me.lblRowerName4.Name = "lblRowerName4"
        Me.lblRowerName4.Size = New System.Drawing.Size(408, 31)
        Me.lblRowerName4.TabIndex = 2
        Me.lblRowerName4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRowerName5
        '
        Me.lblRowerName5.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblRowerName5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRowerName5.Location = New System.Drawing.Point(120, 143)
        Me.lblRowerName5.Name = "lblRowerName5"
        Me.lblRowerName5.Size = New System.Drawing.Size(408, 31)
        Me.lblRowerName5.TabIndex = 3
        Me.lblRowerName5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picRowerStatus5
        '
        Me.picRowerStatus5.BackColor = System.Drawing.Color.LightSkyBlue
        Me.picRowerStatus5.Location = New System.Drawing.Point(80, 147)
        Me.picRowerStatus5.Name = "picRowerStatus5"
        Me.picRowerStatus5.Size = New System.Drawing.Size(24, 24)
        Me.picRowerStatus5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picRowerStatus5.TabIndex = 4
        Me.picRowerStatus5.TabStop = False
        '
        'lblRowerName6
        '
        Me.lblRowerName6.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblRowerName6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRowerName6.Location = New System.Drawing.Point(120, 178)
        Me.lblRowerName6.Name = "lblRowerName6"
        Me.lblRowerName6.Size = New System.Drawing.Size(408, 31)
        Me.lblRowerName6.TabIndex = 4
        Me.lblRowerName6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picRowerStatus6
        '
        Me.picRowerStatus6.BackColor = System.Drawing.Color.LightSkyBlue
        Me.picRowerStatus6.Location = New System.Drawing.Point(80, 182)
        Me.picRowerStatus6.Name = "picRowerStatus6"
        Me.picRowerStatus6.Size = New System.Drawing.Size(24, 24)
        Me.picRowerStatus6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picRowerStatus6.TabIndex = 5
        Me.picRowerStatus6.TabStop = False
        '
        'lblRowerName7
        '
        Me.lblRowerName7.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblRowerName7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRowerName7.Location = New System.Drawing.Point(120, 213)
        Me.lblRowerName7.Name = "lblRowerName7"
        Me.lblRowerName7.Size = New System.Drawing.Size(408, 31)
        Me.lblRowerName7.TabIndex = 5
        Me.lblRowerName7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picRowerStatus7
        '
        Me.picRowerStatus7.BackColor = System.Drawing.Color.LightSkyBlue
        Me.picRowerStatus7.Location = New System.Drawing.Point(80, 217)
        Me.picRowerStatus7.Name = "picRowerStatus7"
        Me.picRowerStatus7.Size = New System.Drawing.Size(24, 24)
        Me.picRowerStatus7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picRowerStatus7.TabIndex = 6
        Me.picRowerStatus7.TabStop = False
        '
        'lblRowerName8
        '
        Me.lblRowerName8.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblRowerName8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRowerName8.Location = New System.Drawing.Point(120, 248)
        Me.lblRowerName8.Name = "lblRowerName8"
        Me.lblRowerName8.Size = New System.Drawing.Size(408, 31)
        Me.lblRowerName8.TabIndex = 6
        Me.lblRowerName8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picRowerStatus8
        '
        Me.picRowerStatus8.BackColor = System.Drawing.Color.LightSkyBlue
        Me.picRowerStatus8.Location = New System.Drawing.Point(80, 252)
        Me.picRowerStatus8.Name = "picRowerStatus8"
        Me.picRowerStatus8.Size = New System.Drawing.Size(24, 24)
        Me.picRowerStatus8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picRowerStatus8.TabIndex = 7
        Me.picRowerStatus8.TabStop = False
        '
        'pnlLane7
        '
        Me.pnlLane7.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pnlLane7.Location = New System.Drawing.Point(72, 212)
        Me.pnlLane7.Name = "pnlLane7"
        Me.pnlLane7.Size = New System.Drawing.Size(464, 33)
        Me.pnlLane7.TabIndex = 22
        '
        'pnlLane6
        '
        Me.pnlLane6.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pnlLane6.Location = New System.Drawing.Point(72, 177)
        Me.pnlLane6.Name = "pnlLane6"
        Me.pnlLane6.Size = New System.Drawing.Size(464, 33)
        Me.pnlLane6.TabIndex = 23
        '
        'pnlLane5
        '
        Me.pnlLane5.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pnlLane5.Location = New System.Drawing.Point(72, 142)
        Me.pnlLane5.Name = "pnlLane5"
        Me.pnlLane5.Size = New System.Drawing.Size(464, 33)
        Me.pnlLane5.TabIndex = 21
        '
        'pnlLane8
        '
        Me.pnlLane8.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pnlLane8.Location = New System.Drawing.Point(72, 247)
        Me.pnlLane8.Name = "pnlLane8"
        Me.pnlLane8.Size = New System.Drawing.Size(464, 33)
        Me.pnlLane8.TabIndex = 24
        '
        'pnlLane3
        '
        Me.pnlLane3.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pnlLane3.Location = New System.Drawing.Point(72, 72)
        Me.pnlLane3.Name = "pnlLane3"
        Me.pnlLane3.Size = New System.Drawing.Size(464, 33)
        Me.pnlLane3.TabIndex = 18
        '
        'pnlLane2
        '
        Me.pnlLane2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pnlLane2.Location = New System.Drawing.Point(72, 37)
        Me.pnlLane2.Name = "pnlLane2"
        Me.pnlLane2.Size = New System.Drawing.Size(464, 33)
        Me.pnlLane2.TabIndex = 19
        '
        'pnlLane4
        '
        Me.pnlLane4.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pnlLane4.Location = New System.Drawing.Point(72, 107)
        Me.pnlLane4.Name = "pnlLane4"
        Me.pnlLane4.Size = New System.Drawing.Size(464, 33)
        Me.pnlLane4.TabIndex = 20
        '
        'pnlLane1
        '
        Me.pnlLane1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pnlLane1.Location = New System.Drawing.Point(72, 2)
        Me.pnlLane1.Name = "pnlLane1"
        Me.pnlLane1.Size = New System.Drawing.Size(464, 33)
        Me.pnlLane1.TabIndex = 17
        '
        'btnWithdrawDefault
        '
        Me.btnWithdrawDefault.BackColor = System.Drawing.SystemColors.Control
        Me.btnWithdrawDefault.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnWithdrawDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWithdrawDefault.Location = New System.Drawing.Point(128, 424)
        Me.btnWithdrawDefault.Name = "btnWithdrawDefault"
        Me.btnWithdrawDefault.Size = New System.Drawing.Size(104, 32)
        Me.btnWithdrawDefault.TabIndex = 2
        Me.btnWithdrawDefault.Text = "Withdraw "
        '
        'imlConnectionStatus
        '
        Me.imlConnectionStatus.ImageSize = New System.Drawing.Size(20, 20)
        Me.imlConnectionStatus.ImageStream = CType(resources.GetObject("imlConnectionStatus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlConnectionStatus.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnProceed
        '
        Me.btnProceed.BackColor = System.Drawing.Color.LightCoral
        Me.btnProceed.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnProceed.Enabled = False
        Me.btnProceed.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProceed.Location = New System.Drawing.Point(336, 424)
        Me.btnProceed.Name = "btnProceed"
        Me.btnProceed.Size = New System.Drawing.Size(224, 32)
        Me.btnProceed.TabIndex = 4
        Me.btnProceed.Text = "Proceed without No-Shows "
        '
        'tmrRefresh
        '
        Me.tmrRefresh.Interval = 5000
        '
        'picUserDefault
        '
        Me.picUserDefault.Image = CType(resources.GetObject("picUserDefault.Image"), System.Drawing.Image)
        Me.picUserDefault.Location = New System.Drawing.Point(232, 432)
        Me.picUserDefault.Name = "picUserDefault"
        Me.picUserDefault.Size = New System.Drawing.Size(24, 16)
        Me.picUserDefault.TabIndex = 0
        Me.picUserDefault.TabStop = False
        Me.picUserDefault.Visible = False
        '
        'imlUserConnection
        '
        Me.imlUserConnection.ImageSize = New System.Drawing.Size(26, 26)
        Me.imlUserConnection.ImageStream = CType(resources.GetObject("imlUserConnection.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlUserConnection.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnChat
        '
        Me.btnChat.BackColor = System.Drawing.SystemColors.Control
        Me.btnChat.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnChat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChat.Location = New System.Drawing.Point(16, 424)
        Me.btnChat.Name = "btnChat"
        Me.btnChat.Size = New System.Drawing.Size(104, 32)
        Me.btnChat.TabIndex = 1
        Me.btnChat.Text = "Chat "
        '
        'uclInternetRefresh
        '
        Me.uclInternetRefresh.Location = New System.Drawing.Point(288, 432)
        Me.uclInternetRefresh.Name = "uclInternetRefresh"
        Me.uclInternetRefresh.Size = New System.Drawing.Size(16, 16)
        Me.uclInternetRefresh.TabIndex = 3
        '
        'frmRaceAssembly
        '
        Me.AcceptButton = Me.btnProceed
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(578, 471)
        Me.Controls.Add(Me.uclInternetRefresh)
        Me.Controls.Add(Me.btnChat)
        Me.Controls.Add(Me.pnlRowerList)
        Me.Controls.Add(Me.pnlStartClock)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.btnProceed)
        Me.Controls.Add(Me.btnWithdrawDefault)
        Me.Controls.Add(Me.picUserDefault)
        Me.Controls.Add(Me.picStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRaceAssembly"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Check-In"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlStartClock.ResumeLayout(False)
        Me.pnlRowerList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
