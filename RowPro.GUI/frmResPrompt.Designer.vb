<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResPrompt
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
    Friend WithEvents rtbPrompt As System.Windows.Forms.RichTextBox
    Friend WithEvents chkShowAgain As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnSettings As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResPrompt))
        Me.lblPrompt = New System.Windows.Forms.Label
        Me.rtbPrompt = New System.Windows.Forms.RichTextBox
        Me.chkShowAgain = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnSettings = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblPrompt
        '
        resources.ApplyResources(Me.lblPrompt, "lblPrompt")
        Me.lblPrompt.Name = "lblPrompt"
        '
        'rtbPrompt
        '
        Me.rtbPrompt.BackColor = System.Drawing.Color.White
        Me.rtbPrompt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbPrompt.Cursor = System.Windows.Forms.Cursors.Default
        Me.rtbPrompt.DetectUrls = False
        resources.ApplyResources(Me.rtbPrompt, "rtbPrompt")
        Me.rtbPrompt.Name = "rtbPrompt"
        Me.rtbPrompt.ReadOnly = True
        '
        'chkShowAgain
        '
        resources.ApplyResources(Me.chkShowAgain, "chkShowAgain")
        Me.chkShowAgain.Name = "chkShowAgain"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'btnSettings
        '
        Me.btnSettings.DialogResult = System.Windows.Forms.DialogResult.Retry
        resources.ApplyResources(Me.btnSettings, "btnSettings")
        Me.btnSettings.Name = "btnSettings"
        '
        'btnHelp
        '
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        Me.btnHelp.Name = "btnHelp"
        '
        'frmResPrompt
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.rtbPrompt)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.chkShowAgain)
        Me.Controls.Add(Me.btnHelp)
        Me.Name = "frmResPrompt"
        Me.ResumeLayout(False)

    End Sub

End Class
