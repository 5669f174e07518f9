<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPrompt
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents btnChat As System.Windows.Forms.Button
    Friend WithEvents imgPause As System.Windows.Forms.ImageList


    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrompt))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.btnSessionDetails = New System.Windows.Forms.Button()
        Me.lblWarmUp = New System.Windows.Forms.Label()
        Me.chkSaveStrokes = New System.Windows.Forms.CheckBox()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.lblWarmUpStatus = New System.Windows.Forms.Label()
        Me.pnlWarmUp = New System.Windows.Forms.Panel()
        Me.pnlMainRow = New System.Windows.Forms.Panel()
        Me.lblMainRow = New System.Windows.Forms.Label()
        Me.lblMainRowStatus = New System.Windows.Forms.Label()
        Me.pnlWarmDown = New System.Windows.Forms.Panel()
        Me.lblWarmDown = New System.Windows.Forms.Label()
        Me.lblWarmDownStatus = New System.Windows.Forms.Label()
        Me.comWhoAreYou = New System.Windows.Forms.ComboBox()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.chkSaveToLog = New System.Windows.Forms.CheckBox()
        Me.btnChat = New System.Windows.Forms.Button()
        Me.tmrAutoAdvance = New System.Windows.Forms.Timer(Me.components)
        Me.lblSeconds = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlAutoAdvance = New System.Windows.Forms.Panel()
        Me.btnPause = New System.Windows.Forms.Button()
        Me.imgPause = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlWarmUp.SuspendLayout()
        Me.pnlMainRow.SuspendLayout()
        Me.pnlWarmDown.SuspendLayout()
        Me.pnlAutoAdvance.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.Location = New System.Drawing.Point(264, 248)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(112, 40)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK "
        '
        'lblPrompt
        '
        Me.lblPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrompt.Location = New System.Drawing.Point(8, 16)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(368, 72)
        Me.lblPrompt.TabIndex = 3
        Me.lblPrompt.Text = "If you wish to save the stroke data from this row so you can row against it in th" & _
            "e future then select Save Strokes.  Otherwise click OK or press ENTER when you a" & _
            "re ready to start your warm down."
        '
        'btnSessionDetails
        '
        Me.btnSessionDetails.BackColor = System.Drawing.SystemColors.Control
        Me.btnSessionDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSessionDetails.ForeColor = System.Drawing.Color.Black
        Me.btnSessionDetails.Location = New System.Drawing.Point(136, 248)
        Me.btnSessionDetails.Name = "btnSessionDetails"
        Me.btnSessionDetails.Size = New System.Drawing.Size(112, 40)
        Me.btnSessionDetails.TabIndex = 4
        Me.btnSessionDetails.Text = "Session Details..."
        Me.btnSessionDetails.Visible = False
        '
        'lblWarmUp
        '
        Me.lblWarmUp.BackColor = System.Drawing.Color.Transparent
        Me.lblWarmUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWarmUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarmUp.Location = New System.Drawing.Point(0, 0)
        Me.lblWarmUp.Name = "lblWarmUp"
        Me.lblWarmUp.Size = New System.Drawing.Size(128, 32)
        Me.lblWarmUp.TabIndex = 9
        Me.lblWarmUp.Text = " Warm Up"
        Me.lblWarmUp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkSaveStrokes
        '
        Me.chkSaveStrokes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSaveStrokes.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveStrokes.Location = New System.Drawing.Point(192, 208)
        Me.chkSaveStrokes.Name = "chkSaveStrokes"
        Me.chkSaveStrokes.Size = New System.Drawing.Size(136, 32)
        Me.chkSaveStrokes.TabIndex = 12
        Me.chkSaveStrokes.Text = "Save strokes?"
        Me.chkSaveStrokes.Visible = False
        '
        'imgList
        '
        Me.imgList.ImageSize = New System.Drawing.Size(26, 26)
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblWarmUpStatus
        '
        Me.lblWarmUpStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblWarmUpStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWarmUpStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarmUpStatus.Location = New System.Drawing.Point(127, 0)
        Me.lblWarmUpStatus.Name = "lblWarmUpStatus"
        Me.lblWarmUpStatus.Size = New System.Drawing.Size(144, 32)
        Me.lblWarmUpStatus.TabIndex = 16
        Me.lblWarmUpStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlWarmUp
        '
        Me.pnlWarmUp.BackColor = System.Drawing.SystemColors.Control
        Me.pnlWarmUp.Controls.Add(Me.lblWarmUp)
        Me.pnlWarmUp.Controls.Add(Me.lblWarmUpStatus)
        Me.pnlWarmUp.Location = New System.Drawing.Point(56, 104)
        Me.pnlWarmUp.Name = "pnlWarmUp"
        Me.pnlWarmUp.Size = New System.Drawing.Size(271, 32)
        Me.pnlWarmUp.TabIndex = 19
        '
        'pnlMainRow
        '
        Me.pnlMainRow.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMainRow.Controls.Add(Me.lblMainRow)
        Me.pnlMainRow.Controls.Add(Me.lblMainRowStatus)
        Me.pnlMainRow.Location = New System.Drawing.Point(56, 135)
        Me.pnlMainRow.Name = "pnlMainRow"
        Me.pnlMainRow.Size = New System.Drawing.Size(271, 32)
        Me.pnlMainRow.TabIndex = 20
        '
        'lblMainRow
        '
        Me.lblMainRow.BackColor = System.Drawing.Color.Transparent
        Me.lblMainRow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMainRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainRow.Location = New System.Drawing.Point(0, 0)
        Me.lblMainRow.Name = "lblMainRow"
        Me.lblMainRow.Size = New System.Drawing.Size(128, 32)
        Me.lblMainRow.TabIndex = 9
        Me.lblMainRow.Text = " Main Row"
        Me.lblMainRow.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMainRowStatus
        '
        Me.lblMainRowStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblMainRowStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMainRowStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainRowStatus.Location = New System.Drawing.Point(127, 0)
        Me.lblMainRowStatus.Name = "lblMainRowStatus"
        Me.lblMainRowStatus.Size = New System.Drawing.Size(144, 32)
        Me.lblMainRowStatus.TabIndex = 16
        Me.lblMainRowStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlWarmDown
        '
        Me.pnlWarmDown.BackColor = System.Drawing.SystemColors.Control
        Me.pnlWarmDown.Controls.Add(Me.lblWarmDown)
        Me.pnlWarmDown.Controls.Add(Me.lblWarmDownStatus)
        Me.pnlWarmDown.Location = New System.Drawing.Point(56, 166)
        Me.pnlWarmDown.Name = "pnlWarmDown"
        Me.pnlWarmDown.Size = New System.Drawing.Size(271, 32)
        Me.pnlWarmDown.TabIndex = 21
        '
        'lblWarmDown
        '
        Me.lblWarmDown.BackColor = System.Drawing.Color.Transparent
        Me.lblWarmDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWarmDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarmDown.Location = New System.Drawing.Point(0, 0)
        Me.lblWarmDown.Name = "lblWarmDown"
        Me.lblWarmDown.Size = New System.Drawing.Size(128, 32)
        Me.lblWarmDown.TabIndex = 9
        Me.lblWarmDown.Text = " Warm Down"
        Me.lblWarmDown.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWarmDownStatus
        '
        Me.lblWarmDownStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblWarmDownStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWarmDownStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarmDownStatus.Location = New System.Drawing.Point(127, 0)
        Me.lblWarmDownStatus.Name = "lblWarmDownStatus"
        Me.lblWarmDownStatus.Size = New System.Drawing.Size(144, 32)
        Me.lblWarmDownStatus.TabIndex = 16
        Me.lblWarmDownStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'comWhoAreYou
        '
        Me.comWhoAreYou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comWhoAreYou.DropDownWidth = 240
        Me.comWhoAreYou.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comWhoAreYou.Location = New System.Drawing.Point(96, 64)
        Me.comWhoAreYou.Name = "comWhoAreYou"
        Me.comWhoAreYou.Size = New System.Drawing.Size(280, 26)
        Me.comWhoAreYou.TabIndex = 23
        Me.comWhoAreYou.Visible = False
        '
        'lblUser
        '
        Me.lblUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser.Location = New System.Drawing.Point(8, 64)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(104, 24)
        Me.lblUser.TabIndex = 24
        Me.lblUser.Text = "User log:"
        Me.lblUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblUser.Visible = False
        '
        'chkSaveToLog
        '
        Me.chkSaveToLog.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSaveToLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveToLog.Location = New System.Drawing.Point(96, 16)
        Me.chkSaveToLog.Name = "chkSaveToLog"
        Me.chkSaveToLog.Size = New System.Drawing.Size(192, 32)
        Me.chkSaveToLog.TabIndex = 26
        Me.chkSaveToLog.Text = "Save Just Row to Log?"
        Me.chkSaveToLog.Visible = False
        '
        'btnChat
        '
        Me.btnChat.BackColor = System.Drawing.SystemColors.Control
        Me.btnChat.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChat.ForeColor = System.Drawing.Color.Black
        Me.btnChat.Location = New System.Drawing.Point(8, 248)
        Me.btnChat.Name = "btnChat"
        Me.btnChat.Size = New System.Drawing.Size(112, 40)
        Me.btnChat.TabIndex = 27
        Me.btnChat.Text = "Chat"
        Me.btnChat.Visible = False
        '
        'tmrAutoAdvance
        '
        Me.tmrAutoAdvance.Interval = 1000
        '
        'lblSeconds
        '
        Me.lblSeconds.Font = New System.Drawing.Font("Arial", 32.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeconds.Location = New System.Drawing.Point(-8, 48)
        Me.lblSeconds.Name = "lblSeconds"
        Me.lblSeconds.Size = New System.Drawing.Size(72, 48)
        Me.lblSeconds.TabIndex = 28
        Me.lblSeconds.Text = "60"
        Me.lblSeconds.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(60, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 24)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "seconds"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlAutoAdvance
        '
        Me.pnlAutoAdvance.Controls.Add(Me.Label2)
        Me.pnlAutoAdvance.Controls.Add(Me.btnPause)
        Me.pnlAutoAdvance.Controls.Add(Me.lblSeconds)
        Me.pnlAutoAdvance.Location = New System.Drawing.Point(0, 200)
        Me.pnlAutoAdvance.Name = "pnlAutoAdvance"
        Me.pnlAutoAdvance.Size = New System.Drawing.Size(128, 96)
        Me.pnlAutoAdvance.TabIndex = 30
        Me.pnlAutoAdvance.Visible = False
        '
        'btnPause
        '
        Me.btnPause.BackColor = System.Drawing.SystemColors.Control
        Me.btnPause.ForeColor = System.Drawing.Color.Black
        Me.btnPause.ImageIndex = 0
        Me.btnPause.ImageList = Me.imgPause
        Me.btnPause.Location = New System.Drawing.Point(16, 12)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(32, 32)
        Me.btnPause.TabIndex = 30
        '
        'imgPause
        '
        Me.imgPause.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imgPause.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgPause.ImageStream = CType(resources.GetObject("imgPause.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgPause.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmPrompt
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(386, 303)
        Me.Controls.Add(Me.btnSessionDetails)
        Me.Controls.Add(Me.btnChat)
        Me.Controls.Add(Me.comWhoAreYou)
        Me.Controls.Add(Me.chkSaveToLog)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.pnlWarmDown)
        Me.Controls.Add(Me.pnlMainRow)
        Me.Controls.Add(Me.pnlWarmUp)
        Me.Controls.Add(Me.chkSaveStrokes)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlAutoAdvance)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrompt"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmPrompt"
        Me.TopMost = True
        Me.pnlWarmUp.ResumeLayout(False)
        Me.pnlMainRow.ResumeLayout(False)
        Me.pnlWarmDown.ResumeLayout(False)
        Me.pnlAutoAdvance.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
