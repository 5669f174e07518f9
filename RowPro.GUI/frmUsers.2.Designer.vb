Option Strict Off
Option Explicit On 

Partial Class frmUsers
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmUsers))
        Me.lsvUsers = New System.Windows.Forms.ListView
        Me.UserName = New System.Windows.Forms.ColumnHeader
        Me.NoRows = New System.Windows.Forms.ColumnHeader
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblSelectRow = New System.Windows.Forms.Label
        Me.Origin = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'lsvUsers
        '
        Me.lsvUsers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.UserName, Me.NoRows, Me.Origin})
        Me.lsvUsers.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsvUsers.FullRowSelect = True
        Me.lsvUsers.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lsvUsers.HideSelection = False
        Me.lsvUsers.Location = New System.Drawing.Point(16, 56)
        Me.lsvUsers.MultiSelect = False
        Me.lsvUsers.Name = "lsvUsers"
        Me.lsvUsers.Size = New System.Drawing.Size(376, 240)
        Me.lsvUsers.TabIndex = 11
        Me.lsvUsers.View = System.Windows.Forms.View.Details
        '
        'UserName
        '
        Me.UserName.Text = "Name"
        Me.UserName.Width = 234
        '
        'NoRows
        '
        Me.NoRows.Text = ""
        Me.NoRows.Width = 100
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdd.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(408, 56)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(96, 28)
        Me.btnAdd.TabIndex = 12
        Me.btnAdd.Text = "Add..."
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.Black
        Me.btnDelete.Location = New System.Drawing.Point(408, 96)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(96, 28)
        Me.btnDelete.TabIndex = 13
        Me.btnDelete.Text = "Delete..."
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(408, 272)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(96, 28)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "Close "
        '
        'lblSelectRow
        '
        Me.lblSelectRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectRow.Location = New System.Drawing.Point(16, 24)
        Me.lblSelectRow.Name = "lblSelectRow"
        Me.lblSelectRow.Size = New System.Drawing.Size(336, 24)
        Me.lblSelectRow.TabIndex = 15
        Me.lblSelectRow.Text = "Current RowPro Users"
        '
        'Origin
        '
        Me.Origin.Text = "Origin"
        Me.Origin.Width = 0
        '
        'frmUsers
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(514, 311)
        Me.Controls.Add(Me.lblSelectRow)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.lsvUsers)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUsers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Users"
        Me.ResumeLayout(False)

    End Sub

End Class
