<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class uclCalButton
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents grpDay As System.Windows.Forms.GroupBox
    Friend WithEvents lblDay As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpDay = New System.Windows.Forms.GroupBox
        Me.lblDay = New System.Windows.Forms.Label
        Me.grpDay.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpDay
        '
        Me.grpDay.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblDay})
        Me.grpDay.Location = New System.Drawing.Point(0, -4)
        Me.grpDay.Name = "grpDay"
        Me.grpDay.Size = New System.Drawing.Size(32, 28)
        Me.grpDay.TabIndex = 0
        Me.grpDay.TabStop = False
        '
        'lblDay
        '
        Me.lblDay.BackColor = System.Drawing.SystemColors.Control
        Me.lblDay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDay.Location = New System.Drawing.Point(2, 7)
        Me.lblDay.Name = "lblDay"
        Me.lblDay.Size = New System.Drawing.Size(27, 18)
        Me.lblDay.TabIndex = 1
        Me.lblDay.Text = "12"
        Me.lblDay.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'uclCalButton
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.grpDay})
        Me.Name = "uclCalButton"
        Me.Size = New System.Drawing.Size(32, 24)
        Me.grpDay.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
