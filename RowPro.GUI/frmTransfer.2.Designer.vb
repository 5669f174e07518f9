Partial Class frmTransfer
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTransfer))
        Me.btnTransfer = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.comUserList = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnTransfer
        '
        Me.btnTransfer.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnTransfer.Location = New System.Drawing.Point(296, 136)
        Me.btnTransfer.Name = "btnTransfer"
        Me.btnTransfer.Size = New System.Drawing.Size(80, 24)
        Me.btnTransfer.TabIndex = 21
        Me.btnTransfer.Text = "Transfer"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(384, 136)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(448, 56)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Use this function to Transfer Rows from one User to another.  This will move the " & _
            "rows to the selected User as well as change the user details of the rows."
        '
        'comUserList
        '
        Me.comUserList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comUserList.Location = New System.Drawing.Point(168, 76)
        Me.comUserList.Name = "comUserList"
        Me.comUserList.Size = New System.Drawing.Size(144, 21)
        Me.comUserList.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(112, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 23)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Users:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmTransfer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 172)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.comUserList)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnTransfer)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTransfer"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Transfer Rows Between Users"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
