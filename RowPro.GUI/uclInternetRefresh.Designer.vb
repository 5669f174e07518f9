Partial Class uclInternetRefresh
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

  Friend WithEvents imgRefresh As System.Windows.Forms.ImageList
  Friend WithEvents lblRefresh As System.Windows.Forms.Label
  Friend WithEvents tipInternetRefresh As System.Windows.Forms.ToolTip

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uclInternetRefresh))
    Me.imgRefresh = New System.Windows.Forms.ImageList(Me.components)
    Me.lblRefresh = New System.Windows.Forms.Label
    Me.tipInternetRefresh = New System.Windows.Forms.ToolTip(Me.components)
    Me.SuspendLayout()
    '
    'imgRefresh
    '
    Me.imgRefresh.ImageStream = CType(resources.GetObject("imgRefresh.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.imgRefresh.TransparentColor = System.Drawing.Color.Transparent
    Me.imgRefresh.Images.SetKeyName(0, "")
    Me.imgRefresh.Images.SetKeyName(1, "")
    '
    'lblRefresh
    '
    resources.ApplyResources(Me.lblRefresh, "lblRefresh")
    Me.lblRefresh.ImageList = Me.imgRefresh
    Me.lblRefresh.Name = "lblRefresh"
    Me.tipInternetRefresh.SetToolTip(Me.lblRefresh, resources.GetString("lblRefresh.ToolTip"))
    '
    'uclInternetRefresh
    '
    Me.Controls.Add(Me.lblRefresh)
    Me.Name = "uclInternetRefresh"
    resources.ApplyResources(Me, "$this")
    Me.ResumeLayout(False)

  End Sub

End Class
