<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsers
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lsvUsers As System.Windows.Forms.ListView
    Friend WithEvents UserName As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblSelectRow As System.Windows.Forms.Label
    Friend WithEvents NoRows As System.Windows.Forms.ColumnHeader
    Friend WithEvents Origin As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUsers))
        Me.lsvUsers = New System.Windows.Forms.ListView
        Me.UserName = New System.Windows.Forms.ColumnHeader
        Me.NoRows = New System.Windows.Forms.ColumnHeader
        Me.Origin = New System.Windows.Forms.ColumnHeader
        Me.lblSelectRow = New System.Windows.Forms.Label
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lsvUsers
        '
        Me.lsvUsers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.UserName, Me.NoRows, Me.Origin})
        resources.ApplyResources(Me.lsvUsers, "lsvUsers")
        Me.lsvUsers.FullRowSelect = True
        Me.lsvUsers.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lsvUsers.HideSelection = False
        Me.lsvUsers.MultiSelect = False
        Me.lsvUsers.Name = "lsvUsers"
        Me.lsvUsers.UseCompatibleStateImageBehavior = False
        Me.lsvUsers.View = System.Windows.Forms.View.Details
        '
        'UserName
        '
        resources.ApplyResources(Me.UserName, "UserName")
        '
        'NoRows
        '
        resources.ApplyResources(Me.NoRows, "NoRows")
        '
        'Origin
        '
        resources.ApplyResources(Me.Origin, "Origin")
        '
        'lblSelectRow
        '
        resources.ApplyResources(Me.lblSelectRow, "lblSelectRow")
        Me.lblSelectRow.Name = "lblSelectRow"
        '
        'btnAdd
        '
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        '
        'btnDelete
        '
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.Name = "btnDelete"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        '
        'frmUsers
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.lblSelectRow)
        Me.Controls.Add(Me.lsvUsers)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmUsers"
        Me.ResumeLayout(False)

    End Sub

End Class
