<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmLoading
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

    Friend WithEvents lblLoadingText As System.Windows.Forms.Label
    Friend WithEvents lblSmallLoadingText As System.Windows.Forms.Label
    Friend WithEvents pgbProgress As System.Windows.Forms.ProgressBar

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoading))
        Me.lblLoadingText = New System.Windows.Forms.Label
        Me.pgbProgress = New System.Windows.Forms.ProgressBar
        Me.lblSmallLoadingText = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblLoadingText
        '
        resources.ApplyResources(Me.lblLoadingText, "lblLoadingText")
        Me.lblLoadingText.Name = "lblLoadingText"
        '
        'pgbProgress
        '
        resources.ApplyResources(Me.pgbProgress, "pgbProgress")
        Me.pgbProgress.Name = "pgbProgress"
        Me.pgbProgress.Step = 5
        Me.pgbProgress.Value = 100
        '
        'lblSmallLoadingText
        '
        resources.ApplyResources(Me.lblSmallLoadingText, "lblSmallLoadingText")
        Me.lblSmallLoadingText.Name = "lblSmallLoadingText"
        '
        'frmLoading
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ControlBox = False
        Me.Controls.Add(Me.pgbProgress)
        Me.Controls.Add(Me.lblLoadingText)
        Me.Controls.Add(Me.lblSmallLoadingText)
        Me.Name = "frmLoading"
        Me.ResumeLayout(False)

    End Sub
End Class
