<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents dlgImport As System.Windows.Forms.OpenFileDialog

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblRowFile As System.Windows.Forms.Label
    Friend WithEvents LbleRowWorkout As System.Windows.Forms.Label
    Friend WithEvents lblRestoreDB As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents optRowFile As System.Windows.Forms.RadioButton
    Friend WithEvents optRestoreDB As System.Windows.Forms.RadioButton
    Friend WithEvents opteRowWorkout As System.Windows.Forms.RadioButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImport))
        Me.dlgImport = New System.Windows.Forms.OpenFileDialog
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblRowFile = New System.Windows.Forms.Label
        Me.LbleRowWorkout = New System.Windows.Forms.Label
        Me.lblRestoreDB = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.optRowFile = New System.Windows.Forms.RadioButton
        Me.optRestoreDB = New System.Windows.Forms.RadioButton
        Me.opteRowWorkout = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblRowFile
        '
        Me.lblRowFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblRowFile, "lblRowFile")
        Me.lblRowFile.Name = "lblRowFile"
        '
        'LbleRowWorkout
        '
        Me.LbleRowWorkout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LbleRowWorkout, "LbleRowWorkout")
        Me.LbleRowWorkout.Name = "LbleRowWorkout"
        '
        'lblRestoreDB
        '
        Me.lblRestoreDB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblRestoreDB, "lblRestoreDB")
        Me.lblRestoreDB.Name = "lblRestoreDB"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'btnImport
        '
        Me.btnImport.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnImport, "btnImport")
        Me.btnImport.Name = "btnImport"
        '
        'optRowFile
        '
        resources.ApplyResources(Me.optRowFile, "optRowFile")
        Me.optRowFile.Name = "optRowFile"
        Me.optRowFile.Tag = "1"
        '
        'optRestoreDB
        '
        resources.ApplyResources(Me.optRestoreDB, "optRestoreDB")
        Me.optRestoreDB.Name = "optRestoreDB"
        Me.optRestoreDB.Tag = "3"
        '
        'opteRowWorkout
        '
        resources.ApplyResources(Me.opteRowWorkout, "opteRowWorkout")
        Me.opteRowWorkout.Name = "opteRowWorkout"
        Me.opteRowWorkout.Tag = "2"
        '
        'frmImport
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.optRowFile)
        Me.Controls.Add(Me.optRestoreDB)
        Me.Controls.Add(Me.opteRowWorkout)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblRowFile)
        Me.Controls.Add(Me.LbleRowWorkout)
        Me.Controls.Add(Me.lblRestoreDB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmImport"
        Me.ResumeLayout(False)

    End Sub

End Class
