<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRowfileUploads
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRowfileUploads))
        Me.WebBrowser3 = New System.Windows.Forms.WebBrowser
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser
        Me.lblUploadHeader = New System.Windows.Forms.Label
        Me.lblTotalMetersNumber = New System.Windows.Forms.Label
        Me.lblNewestRowUploadedDate = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.lnkRefresh = New System.Windows.Forms.LinkLabel
        Me.lnkOpenInBrowser = New System.Windows.Forms.LinkLabel
        Me.lblConcept2OnlineLogbook = New System.Windows.Forms.Label
        Me.webC2Logbook = New System.Windows.Forms.WebBrowser
        Me.lblSpacer = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblOnlineIndicator = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblUploadProgress = New System.Windows.Forms.ToolStripStatusLabel
        Me.barProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lblInfoLine = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblProgress = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblNewestRowUploaded = New System.Windows.Forms.Label
        Me.lblTotalUploadsNumber = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lblTotalMeters = New System.Windows.Forms.Label
        Me.lblTotalUploads = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebBrowser3
        '
        Me.WebBrowser3.AllowNavigation = False
        Me.WebBrowser3.IsWebBrowserContextMenuEnabled = False
        resources.ApplyResources(Me.WebBrowser3, "WebBrowser3")
        Me.WebBrowser3.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser3.Name = "WebBrowser3"
        Me.WebBrowser3.Url = New System.Uri(My.MySettings.Default.RPEngine_SolvoNix_RowFile, System.UriKind.Absolute)
        '
        'WebBrowser2
        '
        Me.WebBrowser2.AllowNavigation = False
        Me.WebBrowser2.IsWebBrowserContextMenuEnabled = False
        resources.ApplyResources(Me.WebBrowser2, "WebBrowser2")
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.ScrollBarsEnabled = False
        Me.WebBrowser2.Url = New System.Uri(My.MySettings.Default.RPEngine_SolvoNix_RowFile, System.UriKind.Absolute)
        '
        'lblUploadHeader
        '
        Me.lblUploadHeader.BackColor = System.Drawing.Color.LightCoral
        resources.ApplyResources(Me.lblUploadHeader, "lblUploadHeader")
        Me.lblUploadHeader.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblUploadHeader.Name = "lblUploadHeader"
        '
        'lblTotalMetersNumber
        '
        Me.lblTotalMetersNumber.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.lblTotalMetersNumber, "lblTotalMetersNumber")
        Me.lblTotalMetersNumber.Name = "lblTotalMetersNumber"
        '
        'lblNewestRowUploadedDate
        '
        Me.lblNewestRowUploadedDate.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.lblNewestRowUploadedDate, "lblNewestRowUploadedDate")
        Me.lblNewestRowUploadedDate.Name = "lblNewestRowUploadedDate"
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lnkRefresh)
        Me.TabPage2.Controls.Add(Me.lnkOpenInBrowser)
        Me.TabPage2.Controls.Add(Me.lblConcept2OnlineLogbook)
        Me.TabPage2.Controls.Add(Me.webC2Logbook)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lnkRefresh
        '
        resources.ApplyResources(Me.lnkRefresh, "lnkRefresh")
        Me.lnkRefresh.Name = "lnkRefresh"
        Me.lnkRefresh.TabStop = True
        '
        'lnkOpenInBrowser
        '
        resources.ApplyResources(Me.lnkOpenInBrowser, "lnkOpenInBrowser")
        Me.lnkOpenInBrowser.Name = "lnkOpenInBrowser"
        Me.lnkOpenInBrowser.TabStop = True
        '
        'lblConcept2OnlineLogbook
        '
        resources.ApplyResources(Me.lblConcept2OnlineLogbook, "lblConcept2OnlineLogbook")
        Me.lblConcept2OnlineLogbook.Name = "lblConcept2OnlineLogbook"
        '
        'webC2Logbook
        '
        resources.ApplyResources(Me.webC2Logbook, "webC2Logbook")
        Me.webC2Logbook.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webC2Logbook.Name = "webC2Logbook"
        Me.webC2Logbook.Url = New System.Uri(My.MySettings.Default.RPEngine_SolvoNix_RowFile, System.UriKind.Absolute)
        '
        'lblSpacer
        '
        resources.ApplyResources(Me.lblSpacer, "lblSpacer")
        Me.lblSpacer.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblSpacer.BorderStyle = System.Windows.Forms.Border3DStyle.Bump
        Me.lblSpacer.Name = "lblSpacer"
        '
        'lblOnlineIndicator
        '
        resources.ApplyResources(Me.lblOnlineIndicator, "lblOnlineIndicator")
        Me.lblOnlineIndicator.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblOnlineIndicator.BorderStyle = System.Windows.Forms.Border3DStyle.Bump
        Me.lblOnlineIndicator.Name = "lblOnlineIndicator"
        '
        'lblUploadProgress
        '
        resources.ApplyResources(Me.lblUploadProgress, "lblUploadProgress")
        Me.lblUploadProgress.Name = "lblUploadProgress"
        '
        'barProgress
        '
        Me.barProgress.Name = "barProgress"
        resources.ApplyResources(Me.barProgress, "barProgress")
        '
        'StatusStrip1
        '
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblInfoLine, Me.lblProgress, Me.barProgress, Me.lblSpacer, Me.lblOnlineIndicator, Me.lblUploadProgress})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.SizingGrip = False
        '
        'lblInfoLine
        '
        resources.ApplyResources(Me.lblInfoLine, "lblInfoLine")
        Me.lblInfoLine.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblInfoLine.BorderStyle = System.Windows.Forms.Border3DStyle.Bump
        Me.lblInfoLine.Name = "lblInfoLine"
        '
        'lblProgress
        '
        resources.ApplyResources(Me.lblProgress, "lblProgress")
        Me.lblProgress.Name = "lblProgress"
        '
        'lblNewestRowUploaded
        '
        resources.ApplyResources(Me.lblNewestRowUploaded, "lblNewestRowUploaded")
        Me.lblNewestRowUploaded.BackColor = System.Drawing.Color.Lavender
        Me.lblNewestRowUploaded.Name = "lblNewestRowUploaded"
        '
        'lblTotalUploadsNumber
        '
        Me.lblTotalUploadsNumber.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.lblTotalUploadsNumber, "lblTotalUploadsNumber")
        Me.lblTotalUploadsNumber.Name = "lblTotalUploadsNumber"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.WebBrowser3)
        Me.TabPage1.Controls.Add(Me.WebBrowser2)
        Me.TabPage1.Controls.Add(Me.lblUploadHeader)
        Me.TabPage1.Controls.Add(Me.lblNewestRowUploadedDate)
        Me.TabPage1.Controls.Add(Me.lblTotalMetersNumber)
        Me.TabPage1.Controls.Add(Me.lblTotalUploadsNumber)
        Me.TabPage1.Controls.Add(Me.lblNewestRowUploaded)
        Me.TabPage1.Controls.Add(Me.lblTotalMeters)
        Me.TabPage1.Controls.Add(Me.lblTotalUploads)
        Me.TabPage1.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lblTotalMeters
        '
        resources.ApplyResources(Me.lblTotalMeters, "lblTotalMeters")
        Me.lblTotalMeters.BackColor = System.Drawing.Color.Lavender
        Me.lblTotalMeters.Name = "lblTotalMeters"
        '
        'lblTotalUploads
        '
        resources.ApplyResources(Me.lblTotalUploads, "lblTotalUploads")
        Me.lblTotalUploads.BackColor = System.Drawing.Color.Lavender
        Me.lblTotalUploads.Name = "lblTotalUploads"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'frmRowfileUploads
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmRowfileUploads"
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WebBrowser3 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents lblUploadHeader As System.Windows.Forms.Label
    Friend WithEvents lblTotalMetersNumber As System.Windows.Forms.Label
    Friend WithEvents lblNewestRowUploadedDate As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lnkRefresh As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOpenInBrowser As System.Windows.Forms.LinkLabel
    Friend WithEvents lblConcept2OnlineLogbook As System.Windows.Forms.Label
    Friend WithEvents webC2Logbook As System.Windows.Forms.WebBrowser
    Friend WithEvents lblSpacer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblOnlineIndicator As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblUploadProgress As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents barProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblInfoLine As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblProgress As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblNewestRowUploaded As System.Windows.Forms.Label
    Friend WithEvents lblTotalUploadsNumber As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lblTotalMeters As System.Windows.Forms.Label
    Friend WithEvents lblTotalUploads As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
End Class
