<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThemeList
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LsvThemes As System.Windows.Forms.ListView
    Friend WithEvents ColName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColVisualID As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblBoatId As System.Windows.Forms.Label
    Friend WithEvents LblBoatIndex As System.Windows.Forms.Label
    Friend WithEvents lblAvailableBoatList As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThemeList))
        Me.LsvThemes = New System.Windows.Forms.ListView
        Me.ColName = New System.Windows.Forms.ColumnHeader
        Me.ColVisualID = New System.Windows.Forms.ColumnHeader
        Me.LblBoatId = New System.Windows.Forms.Label
        Me.LblBoatIndex = New System.Windows.Forms.Label
        Me.lblAvailableBoatList = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LsvThemes
        '
        Me.LsvThemes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColName, Me.ColVisualID})
        Me.LsvThemes.FullRowSelect = True
        Me.LsvThemes.HideSelection = False
        resources.ApplyResources(Me.LsvThemes, "LsvThemes")
        Me.LsvThemes.MultiSelect = False
        Me.LsvThemes.Name = "LsvThemes"
        Me.LsvThemes.UseCompatibleStateImageBehavior = False
        Me.LsvThemes.View = System.Windows.Forms.View.Details
        '
        'ColName
        '
        resources.ApplyResources(Me.ColName, "ColName")
        '
        'ColVisualID
        '
        resources.ApplyResources(Me.ColVisualID, "ColVisualID")
        '
        'LblBoatId
        '
        resources.ApplyResources(Me.LblBoatId, "LblBoatId")
        Me.LblBoatId.Name = "LblBoatId"
        '
        'LblBoatIndex
        '
        resources.ApplyResources(Me.LblBoatIndex, "LblBoatIndex")
        Me.LblBoatIndex.Name = "LblBoatIndex"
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
        'frmThemeList
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LsvThemes)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.lblAvailableBoatList)
        Me.Controls.Add(Me.LblBoatIndex)
        Me.Controls.Add(Me.LblBoatId)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmThemeList"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
End Class
