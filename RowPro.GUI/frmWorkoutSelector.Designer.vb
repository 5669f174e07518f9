<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWorkoutSelector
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
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents LsvSession As System.Windows.Forms.ListView
    Friend WithEvents Column1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Column2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Column3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Column4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Column5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Column6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnTrainingPlan As System.Windows.Forms.RadioButton
    Friend WithEvents btnSetPiece As System.Windows.Forms.RadioButton
    Friend WithEvents btnCustom As System.Windows.Forms.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWorkoutSelector))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.LsvSession = New System.Windows.Forms.ListView
        Me.Column1 = New System.Windows.Forms.ColumnHeader
        Me.Column2 = New System.Windows.Forms.ColumnHeader
        Me.Column3 = New System.Windows.Forms.ColumnHeader
        Me.Column4 = New System.Windows.Forms.ColumnHeader
        Me.Column5 = New System.Windows.Forms.ColumnHeader
        Me.Column6 = New System.Windows.Forms.ColumnHeader
        Me.btnTrainingPlan = New System.Windows.Forms.RadioButton
        Me.btnSetPiece = New System.Windows.Forms.RadioButton
        Me.btnCustom = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'LsvSession
        '
        Me.LsvSession.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        resources.ApplyResources(Me.LsvSession, "LsvSession")
        Me.LsvSession.FullRowSelect = True
        Me.LsvSession.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LsvSession.HideSelection = False
        Me.LsvSession.MultiSelect = False
        Me.LsvSession.Name = "LsvSession"
        Me.LsvSession.UseCompatibleStateImageBehavior = False
        Me.LsvSession.View = System.Windows.Forms.View.Details
        '
        'Column1
        '
        resources.ApplyResources(Me.Column1, "Column1")
        '
        'Column2
        '
        resources.ApplyResources(Me.Column2, "Column2")
        '
        'Column3
        '
        resources.ApplyResources(Me.Column3, "Column3")
        '
        'Column4
        '
        resources.ApplyResources(Me.Column4, "Column4")
        '
        'Column5
        '
        resources.ApplyResources(Me.Column5, "Column5")
        '
        'Column6
        '
        resources.ApplyResources(Me.Column6, "Column6")
        '
        'btnTrainingPlan
        '
        resources.ApplyResources(Me.btnTrainingPlan, "btnTrainingPlan")
        Me.btnTrainingPlan.Name = "btnTrainingPlan"
        Me.btnTrainingPlan.Tag = "2"
        '
        'btnSetPiece
        '
        resources.ApplyResources(Me.btnSetPiece, "btnSetPiece")
        Me.btnSetPiece.Name = "btnSetPiece"
        Me.btnSetPiece.Tag = "1"
        '
        'btnCustom
        '
        resources.ApplyResources(Me.btnCustom, "btnCustom")
        Me.btnCustom.Name = "btnCustom"
        Me.btnCustom.Tag = "3"
        '
        'frmWorkoutSelector
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.btnTrainingPlan)
        Me.Controls.Add(Me.btnSetPiece)
        Me.Controls.Add(Me.btnCustom)
        Me.Controls.Add(Me.LsvSession)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Name = "frmWorkoutSelector"
        Me.ResumeLayout(False)

    End Sub
End Class
