<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPerceivedMaxHR
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents nudPerceivedMaxHR As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblPrompt = New System.Windows.Forms.Label
        Me.nudPerceivedMaxHR = New System.Windows.Forms.NumericUpDown
        Me.lblPercent = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        CType(Me.nudPerceivedMaxHR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPrompt
        '
        Me.lblPrompt.Location = New System.Drawing.Point(12, 12)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(316, 48)
        '
        'nudPerceivedMaxHR
        '
        Me.nudPerceivedMaxHR.Location = New System.Drawing.Point(12, 68)
        Me.nudPerceivedMaxHR.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudPerceivedMaxHR.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudPerceivedMaxHR.Name = "nudPerceivedMaxHR"
        Me.nudPerceivedMaxHR.Size = New System.Drawing.Size(60, 20)
        Me.nudPerceivedMaxHR.TabIndex = 0
        Me.nudPerceivedMaxHR.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblPercent
        '
        Me.lblPercent.Location = New System.Drawing.Point(78, 70)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(20, 18)
        Me.lblPercent.Text = "%"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(253, 66)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        '
        'frmPerceivedMaxHR
        '
        Me.AcceptButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(340, 112)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.nudPerceivedMaxHR)
        Me.Controls.Add(Me.lblPercent)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmPerceivedMaxHR"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.nudPerceivedMaxHR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
