<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotes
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

    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtItem1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtItem2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtItem3 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkItem4 As System.Windows.Forms.CheckBox
    Friend WithEvents TxtItem5 As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNotes))
        Me.TxtNotes = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtItem1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtItem2 = New System.Windows.Forms.TextBox
        Me.TxtItem3 = New System.Windows.Forms.TextBox
        Me.chkItem4 = New System.Windows.Forms.CheckBox
        Me.TxtItem5 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TxtNotes
        '
        resources.ApplyResources(Me.TxtNotes, "TxtNotes")
        Me.TxtNotes.Name = "TxtNotes"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TxtItem1
        '
        resources.ApplyResources(Me.TxtItem1, "TxtItem1")
        Me.TxtItem1.Name = "TxtItem1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'TxtItem2
        '
        resources.ApplyResources(Me.TxtItem2, "TxtItem2")
        Me.TxtItem2.Name = "TxtItem2"
        '
        'TxtItem3
        '
        resources.ApplyResources(Me.TxtItem3, "TxtItem3")
        Me.TxtItem3.Name = "TxtItem3"
        '
        'chkItem4
        '
        resources.ApplyResources(Me.chkItem4, "chkItem4")
        Me.chkItem4.Name = "chkItem4"
        '
        'TxtItem5
        '
        resources.ApplyResources(Me.TxtItem5, "TxtItem5")
        Me.TxtItem5.Name = "TxtItem5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        '
        'btnClear
        '
        Me.btnClear.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.Name = "btnClear"
        '
        'frmNotes
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.TxtItem5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkItem4)
        Me.Controls.Add(Me.TxtItem3)
        Me.Controls.Add(Me.TxtItem2)
        Me.Controls.Add(Me.TxtItem1)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmNotes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
