Partial Class uclClock
  Inherits System.Windows.Forms.UserControl

  'UserControl overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  Friend WithEvents lblClock As System.Windows.Forms.Label
  Friend WithEvents tmrClock As System.Timers.Timer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uclClock))
    Me.lblClock = New System.Windows.Forms.Label
    Me.tmrClock = New System.Timers.Timer
    CType(Me.tmrClock, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'lblClock
    '
    Me.lblClock.BackColor = System.Drawing.Color.Transparent
    resources.ApplyResources(Me.lblClock, "lblClock")
    Me.lblClock.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblClock.Name = "lblClock"
    '
    'tmrClock
    '
    Me.tmrClock.Interval = 10000
    Me.tmrClock.SynchronizingObject = Me
    '
    'uclClock
    '
    Me.BackColor = System.Drawing.Color.Transparent
    Me.Controls.Add(Me.lblClock)
    Me.ForeColor = System.Drawing.SystemColors.Control
    Me.Name = "uclClock"
    resources.ApplyResources(Me, "$this")
    CType(Me.tmrClock, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
