<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBoatList
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LsvBoats As System.Windows.Forms.ListView
    Friend WithEvents ColName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColType As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColDuration As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColModified As System.Windows.Forms.ColumnHeader

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents LblBoatId As System.Windows.Forms.Label
    Friend WithEvents LblSortCol As System.Windows.Forms.Label
    Friend WithEvents LblSort As System.Windows.Forms.Label
    Friend WithEvents LblBoatIndex As System.Windows.Forms.Label
    Friend WithEvents ColOwner As System.Windows.Forms.ColumnHeader
    Friend WithEvents ShowAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblAvailableBoatList As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PicBoat As System.Windows.Forms.PictureBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBoatList))
        Me.LsvBoats = New System.Windows.Forms.ListView
        Me.ColOwner = New System.Windows.Forms.ColumnHeader
        Me.ColName = New System.Windows.Forms.ColumnHeader
        Me.ColType = New System.Windows.Forms.ColumnHeader
        Me.ColDuration = New System.Windows.Forms.ColumnHeader
        Me.ColModified = New System.Windows.Forms.ColumnHeader
        Me.LblSort = New System.Windows.Forms.Label
        Me.LblBoatId = New System.Windows.Forms.Label
        Me.LblSortCol = New System.Windows.Forms.Label
        Me.ShowAll = New System.Windows.Forms.CheckBox
        Me.LblBoatIndex = New System.Windows.Forms.Label
        Me.PicBoat = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblAvailableBoatList = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        CType(Me.PicBoat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LsvBoats
        '
        Me.LsvBoats.AllowColumnReorder = True
        Me.LsvBoats.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColOwner, Me.ColName, Me.ColType, Me.ColDuration, Me.ColModified})
        Me.LsvBoats.FullRowSelect = True
        Me.LsvBoats.HideSelection = False
        resources.ApplyResources(Me.LsvBoats, "LsvBoats")
        Me.LsvBoats.MultiSelect = False
        Me.LsvBoats.Name = "LsvBoats"
        Me.LsvBoats.UseCompatibleStateImageBehavior = False
        Me.LsvBoats.View = System.Windows.Forms.View.Details
        '
        'ColOwner
        '
        resources.ApplyResources(Me.ColOwner, "ColOwner")
        '
        'ColName
        '
        resources.ApplyResources(Me.ColName, "ColName")
        '
        'ColType
        '
        resources.ApplyResources(Me.ColType, "ColType")
        '
        'ColDuration
        '
        resources.ApplyResources(Me.ColDuration, "ColDuration")
        '
        'ColModified
        '
        resources.ApplyResources(Me.ColModified, "ColModified")
        '
        'LblSort
        '
        resources.ApplyResources(Me.LblSort, "LblSort")
        Me.LblSort.Name = "LblSort"
        '
        'LblBoatId
        '
        resources.ApplyResources(Me.LblBoatId, "LblBoatId")
        Me.LblBoatId.Name = "LblBoatId"
        '
        'LblSortCol
        '
        resources.ApplyResources(Me.LblSortCol, "LblSortCol")
        Me.LblSortCol.Name = "LblSortCol"
        '
        'ShowAll
        '
        resources.ApplyResources(Me.ShowAll, "ShowAll")
        Me.ShowAll.Name = "ShowAll"
        '
        'LblBoatIndex
        '
        resources.ApplyResources(Me.LblBoatIndex, "LblBoatIndex")
        Me.LblBoatIndex.Name = "LblBoatIndex"
        '
        'PicBoat
        '
        resources.ApplyResources(Me.PicBoat, "PicBoat")
        Me.PicBoat.Name = "PicBoat"
        Me.PicBoat.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PicBoat)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'lblAvailableBoatList
        '
        resources.ApplyResources(Me.lblAvailableBoatList, "lblAvailableBoatList")
        Me.lblAvailableBoatList.Name = "lblAvailableBoatList"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        resources.ApplyResources(Me.btnEdit, "btnEdit")
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        resources.ApplyResources(Me.btnNew, "btnNew")
        Me.btnNew.Name = "btnNew"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'FrmBoatList
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LsvBoats)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblAvailableBoatList)
        Me.Controls.Add(Me.ShowAll)
        Me.Controls.Add(Me.LblBoatIndex)
        Me.Controls.Add(Me.LblSort)
        Me.Controls.Add(Me.LblSortCol)
        Me.Controls.Add(Me.LblBoatId)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmBoatList"
        CType(Me.PicBoat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
