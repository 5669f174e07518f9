<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRowingLog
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
    Private components As System.ComponentModel.Container

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblCurrentUser As System.Windows.Forms.Label
    Friend WithEvents comWhoAreYou As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnUsers As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRowingLog))
        Me.lblCurrentUser = New System.Windows.Forms.Label
        Me.comWhoAreYou = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnUsers = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblCurrentUser
        '
        resources.ApplyResources(Me.lblCurrentUser, "lblCurrentUser")
        Me.lblCurrentUser.Name = "lblCurrentUser"
        '
        'comWhoAreYou
        '
        Me.comWhoAreYou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comWhoAreYou.DropDownWidth = 240
        resources.ApplyResources(Me.comWhoAreYou, "comWhoAreYou")
        Me.comWhoAreYou.Name = "comWhoAreYou"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btnUsers
        '
        Me.btnUsers.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.btnUsers, "btnUsers")
        Me.btnUsers.Name = "btnUsers"
        Me.btnUsers.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frmRowingLog
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblCurrentUser)
        Me.Controls.Add(Me.comWhoAreYou)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnUsers)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "frmRowingLog"
        Me.ShowIcon = True
        Me.ShowInTaskbar = True
        Me.ResumeLayout(False)

    End Sub

End Class
