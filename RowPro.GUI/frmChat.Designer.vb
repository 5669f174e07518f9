<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChat
    Inherits RowPro.Controls.Template

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'This call is required by the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChat))
        Me.txtSendText = New System.Windows.Forms.TextBox
        Me.txtDialog = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnClearHistory = New System.Windows.Forms.Button
        Me.btnSend = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.tmrIdle = New System.Windows.Forms.Timer(Me.components)
        Me.trvComputers = New System.Windows.Forms.TreeView
        Me.imgPresence = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'txtSendText
        '
        Me.txtSendText.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtSendText, "txtSendText")
        Me.txtSendText.Name = "txtSendText"
        '
        'txtDialog
        '
        Me.txtDialog.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.txtDialog, "txtDialog")
        Me.txtDialog.Name = "txtDialog"
        Me.txtDialog.ReadOnly = True
        Me.txtDialog.TabStop = False
        '
        'btnClearHistory
        '
        resources.ApplyResources(Me.btnClearHistory, "btnClearHistory")
        Me.btnClearHistory.Name = "btnClearHistory"
        Me.btnClearHistory.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        resources.ApplyResources(Me.btnSend, "btnSend")
        Me.btnSend.Name = "btnSend"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'tmrIdle
        '
        Me.tmrIdle.Interval = 1000
        '
        'trvComputers
        '
        resources.ApplyResources(Me.trvComputers, "trvComputers")
        Me.trvComputers.ImageList = Me.imgPresence
        Me.trvComputers.Name = "trvComputers"
        '
        'imgPresence
        '
        Me.imgPresence.ImageStream = CType(resources.GetObject("imgPresence.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgPresence.TransparentColor = System.Drawing.Color.Transparent
        Me.imgPresence.Images.SetKeyName(0, "Chat_Group.gif")
        Me.imgPresence.Images.SetKeyName(1, "Chat Presence Present.gif")
        Me.imgPresence.Images.SetKeyName(2, "Chat Presence Typing.gif")
        Me.imgPresence.Images.SetKeyName(3, "Chat Presence Away.gif")
        Me.imgPresence.Images.SetKeyName(4, "Chat Presence DND.gif")
        Me.imgPresence.Images.SetKeyName(5, "Chat Presence Checked In.gif")
        Me.imgPresence.Images.SetKeyName(6, "Chat Presence Rowing.gif")
        Me.imgPresence.Images.SetKeyName(7, "flag_16_green.gif")
        '
        'frmChat
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.trvComputers)
        Me.Controls.Add(Me.txtSendText)
        Me.Controls.Add(Me.txtDialog)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.btnClearHistory)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MinimizeBox = True
        Me.Name = "frmChat"
        Me.ShowIcon = True
        Me.ShowInTaskbar = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtSendText As System.Windows.Forms.TextBox
    Friend WithEvents txtDialog As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tmrIdle As System.Windows.Forms.Timer
    Friend WithEvents btnClearHistory As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents trvComputers As System.Windows.Forms.TreeView
    Friend WithEvents imgPresence As System.Windows.Forms.ImageList
    Friend WithEvents btnClose As System.Windows.Forms.Button

End Class
