<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColourList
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents dlgColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents btnMoreColours As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmColourList))
        Me.btnMoreColours = New System.Windows.Forms.Button
        Me.dlgColorDialog = New System.Windows.Forms.ColorDialog
        Me.SuspendLayout()
        '
        'btnMoreColours
        '
        resources.ApplyResources(Me.btnMoreColours, "btnMoreColours")
        Me.btnMoreColours.Name = "btnMoreColours"
        '
        'dlgColorDialog
        '
        Me.dlgColorDialog.FullOpen = True
        '
        'frmColourList
        '
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.btnMoreColours)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmColourList"
        Me.ResumeLayout(False)

    End Sub

End Class
