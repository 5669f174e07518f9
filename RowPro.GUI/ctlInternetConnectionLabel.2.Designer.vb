Partial Class ctlInternetConnectionLabel
    Inherits System.Windows.Forms.UserControl

  'UserControl overrides dispose to clean up the component list.
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.lblInternet = New System.Windows.Forms.Label
    Me.btnDetails = New System.Windows.Forms.Button
    Me.btnHelp = New System.Windows.Forms.Button
    Me.SuspendLayout()
    '
    'lblInternet
    '
    Me.lblInternet.BackColor = System.Drawing.Color.White
    Me.lblInternet.Font = New System.Drawing.Font("Microsoft Sans Serif", 16, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblInternet.Location = New System.Drawing.Point(16, 16)
    Me.lblInternet.Name = "lblInternet"
    Me.lblInternet.Size = New System.Drawing.Size(352, 240)
    Me.lblInternet.TabIndex = 8
    Me.lblInternet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'btnDetails
    '
    Me.btnDetails.BackColor = System.Drawing.Color.White
    Me.btnDetails.FlatStyle = System.Windows.Forms.FlatStyle.Popup
    Me.btnDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnDetails.ForeColor = System.Drawing.SystemColors.ControlDark
    Me.btnDetails.Location = New System.Drawing.Point(16, 232)
    Me.btnDetails.Name = "btnDetails"
    Me.btnDetails.TabIndex = 9
    Me.btnDetails.Text = "Details"
    Me.btnDetails.Visible = False
    '
    'btnHelp
    '
    Me.btnHelp.BackColor = System.Drawing.Color.White
    Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
    Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnHelp.ForeColor = System.Drawing.SystemColors.ControlDark
    Me.btnHelp.Location = New System.Drawing.Point(104, 232)
    Me.btnHelp.Name = "btnHelp"
    Me.btnHelp.TabIndex = 10
    Me.btnHelp.Text = "Help"
    Me.btnHelp.Visible = False
    '
    'ctlInternetConnectionLabel
    '
    Me.BackColor = System.Drawing.Color.White
    Me.Controls.Add(Me.btnHelp)
    Me.Controls.Add(Me.btnDetails)
    Me.Controls.Add(Me.lblInternet)
    Me.Name = "ctlInternetConnectionLabel"
    Me.Size = New System.Drawing.Size(380, 270)
    Me.ResumeLayout(False)

  End Sub

End Class
