Partial Public Class frmRowingLog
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRowingLog))
        Me.lblCurrentUser = New System.Windows.Forms.Label()
        Me.comWhoAreYou = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnUsers = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCurrentUser
        '
        Me.lblCurrentUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentUser.Location = New System.Drawing.Point(128, 340)
        Me.lblCurrentUser.Name = "lblCurrentUser"
        Me.lblCurrentUser.Size = New System.Drawing.Size(112, 24)
        Me.lblCurrentUser.TabIndex = 12
        Me.lblCurrentUser.Text = "Current User:"
        Me.lblCurrentUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'comWhoAreYou
        '
        Me.comWhoAreYou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comWhoAreYou.DropDownWidth = 240
        Me.comWhoAreYou.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comWhoAreYou.Location = New System.Drawing.Point(256, 340)
        Me.comWhoAreYou.Name = "comWhoAreYou"
        Me.comWhoAreYou.Size = New System.Drawing.Size(272, 26)
        Me.comWhoAreYou.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(8, 330)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(656, 2)
        Me.Label1.TabIndex = 13
        '
        'btnUsers
        '
        Me.btnUsers.BackColor = System.Drawing.Color.LightCoral
        Me.btnUsers.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUsers.Location = New System.Drawing.Point(8, 340)
        Me.btnUsers.Name = "btnUsers"
        Me.btnUsers.Size = New System.Drawing.Size(96, 28)
        Me.btnUsers.TabIndex = 10
        Me.btnUsers.Text = "Users..."
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(568, 340)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(96, 28)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "Close"
        '
        'frmRowingLog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(674, 375)
        Me.Controls.Add(Me.lblCurrentUser)
        Me.Controls.Add(Me.comWhoAreYou)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnUsers)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRowingLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "C2 Logbook"
        Me.ResumeLayout(False)

    End Sub

End Class
