<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSessionList
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LsvSessions As System.Windows.Forms.ListView
    Friend WithEvents ColName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColType As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColDuration As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColModified As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblSortCol As System.Windows.Forms.Label
    Friend WithEvents LblSort As System.Windows.Forms.Label
    Friend WithEvents LblSessionId As System.Windows.Forms.Label
    Friend WithEvents LblSessionIndex As System.Windows.Forms.Label
    Friend WithEvents ColOwner As System.Windows.Forms.ColumnHeader
    Friend WithEvents ChkShowAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSessionList))
        Me.ColDuration = New System.Windows.Forms.ColumnHeader
        Me.LblSessionIndex = New System.Windows.Forms.Label
        Me.ChkShowAll = New System.Windows.Forms.CheckBox
        Me.LblSort = New System.Windows.Forms.Label
        Me.ColModified = New System.Windows.Forms.ColumnHeader
        Me.ColType = New System.Windows.Forms.ColumnHeader
        Me.LblSortCol = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LsvSessions = New System.Windows.Forms.ListView
        Me.ColOwner = New System.Windows.Forms.ColumnHeader
        Me.ColName = New System.Windows.Forms.ColumnHeader
        Me.LblSessionId = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColDuration
        '
        resources.ApplyResources(Me.ColDuration, "ColDuration")
        '
        'LblSessionIndex
        '
        Me.LblSessionIndex.AccessibleDescription = Nothing
        Me.LblSessionIndex.AccessibleName = Nothing
        resources.ApplyResources(Me.LblSessionIndex, "LblSessionIndex")
        Me.LblSessionIndex.Font = Nothing
        Me.LblSessionIndex.Name = "LblSessionIndex"
        '
        'ChkShowAll
        '
        Me.ChkShowAll.AccessibleDescription = Nothing
        Me.ChkShowAll.AccessibleName = Nothing
        resources.ApplyResources(Me.ChkShowAll, "ChkShowAll")
        Me.ChkShowAll.BackgroundImage = Nothing
        Me.ChkShowAll.Font = Nothing
        Me.ChkShowAll.Name = "ChkShowAll"
        '
        'LblSort
        '
        Me.LblSort.AccessibleDescription = Nothing
        Me.LblSort.AccessibleName = Nothing
        resources.ApplyResources(Me.LblSort, "LblSort")
        Me.LblSort.Font = Nothing
        Me.LblSort.Name = "LblSort"
        '
        'ColModified
        '
        resources.ApplyResources(Me.ColModified, "ColModified")
        '
        'ColType
        '
        resources.ApplyResources(Me.ColType, "ColType")
        '
        'LblSortCol
        '
        Me.LblSortCol.AccessibleDescription = Nothing
        Me.LblSortCol.AccessibleName = Nothing
        resources.ApplyResources(Me.LblSortCol, "LblSortCol")
        Me.LblSortCol.Font = Nothing
        Me.LblSortCol.Name = "LblSortCol"
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.PictureBox1.Font = Nothing
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'LsvSessions
        '
        Me.LsvSessions.AccessibleDescription = Nothing
        Me.LsvSessions.AccessibleName = Nothing
        resources.ApplyResources(Me.LsvSessions, "LsvSessions")
        Me.LsvSessions.AllowColumnReorder = True
        Me.LsvSessions.BackgroundImage = Nothing
        Me.LsvSessions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColOwner, Me.ColName, Me.ColType, Me.ColDuration, Me.ColModified})
        Me.LsvSessions.Font = Nothing
        Me.LsvSessions.FullRowSelect = True
        Me.LsvSessions.HideSelection = False
        Me.LsvSessions.MultiSelect = False
        Me.LsvSessions.Name = "LsvSessions"
        Me.LsvSessions.UseCompatibleStateImageBehavior = False
        Me.LsvSessions.View = System.Windows.Forms.View.Details
        '
        'ColOwner
        '
        resources.ApplyResources(Me.ColOwner, "ColOwner")
        '
        'ColName
        '
        resources.ApplyResources(Me.ColName, "ColName")
        '
        'LblSessionId
        '
        Me.LblSessionId.AccessibleDescription = Nothing
        Me.LblSessionId.AccessibleName = Nothing
        resources.ApplyResources(Me.LblSessionId, "LblSessionId")
        Me.LblSessionId.Font = Nothing
        Me.LblSessionId.Name = "LblSessionId"
        '
        'Panel1
        '
        Me.Panel1.AccessibleDescription = Nothing
        Me.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackgroundImage = Nothing
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Font = Nothing
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btnClose
        '
        Me.btnClose.AccessibleDescription = Nothing
        Me.btnClose.AccessibleName = Nothing
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.BackgroundImage = Nothing
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Font = Nothing
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.AccessibleDescription = Nothing
        Me.btnNew.AccessibleName = Nothing
        resources.ApplyResources(Me.btnNew, "btnNew")
        Me.btnNew.BackgroundImage = Nothing
        Me.btnNew.Font = Nothing
        Me.btnNew.Name = "btnNew"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.AccessibleDescription = Nothing
        Me.btnDelete.AccessibleName = Nothing
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.BackgroundImage = Nothing
        Me.btnDelete.Font = Nothing
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.AccessibleDescription = Nothing
        Me.btnEdit.AccessibleName = Nothing
        resources.ApplyResources(Me.btnEdit, "btnEdit")
        Me.btnEdit.BackgroundImage = Nothing
        Me.btnEdit.Font = Nothing
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'FrmSessionList
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.LsvSessions)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ChkShowAll)
        Me.Controls.Add(Me.LblSessionIndex)
        Me.Controls.Add(Me.LblSort)
        Me.Controls.Add(Me.LblSortCol)
        Me.Controls.Add(Me.LblSessionId)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmSessionList"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
End Class
