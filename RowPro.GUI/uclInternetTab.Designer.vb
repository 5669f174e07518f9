<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uclInternetTab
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
    Friend WithEvents pnlInternet As System.Windows.Forms.Panel
    Friend WithEvents lblRefresh As System.Windows.Forms.Label
    Friend WithEvents imgRefresh As System.Windows.Forms.ImageList
    Friend WithEvents tipInternetTab As System.Windows.Forms.ToolTip
    Friend WithEvents ctlInternetConnectionLabel As Global.Rowpro.GUI.ctlInternetConnectionLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(uclInternetTab))
        Me.pnlInternet = New System.Windows.Forms.Panel()
        Me.lblRefresh = New System.Windows.Forms.Label()
        Me.imgRefresh = New System.Windows.Forms.ImageList(Me.components)
        Me.ctlInternetConnectionLabel = New Global.Rowpro.GUI.ctlInternetConnectionLabel()
        Me.tipInternetTab = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlInternet.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlInternet
        '
        Me.pnlInternet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlInternet.Controls.Add(Me.lblRefresh)
        Me.pnlInternet.Controls.Add(Me.ctlInternetConnectionLabel)
        Me.pnlInternet.Location = New System.Drawing.Point(4, 4)
        Me.pnlInternet.Name = "pnlInternet"
        Me.pnlInternet.Size = New System.Drawing.Size(660, 344)
        Me.pnlInternet.TabIndex = 9
        '
        'lblRefresh
        '
        Me.lblRefresh.ImageIndex = 0
        Me.lblRefresh.ImageList = Me.imgRefresh
        Me.lblRefresh.Location = New System.Drawing.Point(632, 320)
        Me.lblRefresh.Name = "lblRefresh"
        Me.lblRefresh.Size = New System.Drawing.Size(16, 16)
        Me.lblRefresh.TabIndex = 15
        Me.tipInternetTab.SetToolTip(Me.lblRefresh, "Reconnect to SolvoNix server.")
        '
        'imgRefresh
        '
        Me.imgRefresh.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgRefresh.ImageStream = CType(resources.GetObject("imgRefresh.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgRefresh.TransparentColor = System.Drawing.Color.Transparent
        '
        'ctlInternetConnectionLabel
        '
        Me.ctlInternetConnectionLabel.BackColor = System.Drawing.Color.White
        Me.ctlInternetConnectionLabel.Location = New System.Drawing.Point(0, 0)
        Me.ctlInternetConnectionLabel.Name = "ctlInternetConnectionLabel"
        Me.ctlInternetConnectionLabel.Size = New System.Drawing.Size(656, 344)
        Me.ctlInternetConnectionLabel.TabIndex = 16
        '
        'uclInternetTab
        '
        Me.Controls.Add(Me.pnlInternet)
        Me.Name = "uclInternetTab"
        Me.Size = New System.Drawing.Size(672, 352)
        Me.pnlInternet.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
