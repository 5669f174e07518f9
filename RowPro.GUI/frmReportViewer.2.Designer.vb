<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportViewer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmReportViewer))
        Me.PanOptions = New System.Windows.Forms.Panel()
        Me.optStroke = New System.Windows.Forms.RadioButton()
        Me.CmbChart = New System.Windows.Forms.ComboBox()
        Me.OptChart = New System.Windows.Forms.RadioButton()
        Me.OptData = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.CRViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.CRPrinter = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.PanOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanOptions
        '
        Me.PanOptions.Controls.Add(Me.optStroke)
        Me.PanOptions.Controls.Add(Me.CmbChart)
        Me.PanOptions.Controls.Add(Me.OptChart)
        Me.PanOptions.Controls.Add(Me.OptData)
        Me.PanOptions.Controls.Add(Me.Label1)
        Me.PanOptions.Location = New System.Drawing.Point(8, 536)
        Me.PanOptions.Name = "PanOptions"
        Me.PanOptions.Size = New System.Drawing.Size(408, 48)
        Me.PanOptions.TabIndex = 1
        '
        'optStroke
        '
        Me.optStroke.Appearance = System.Windows.Forms.Appearance.Button
        Me.optStroke.Location = New System.Drawing.Point(186, 4)
        Me.optStroke.Name = "optStroke"
        Me.optStroke.Size = New System.Drawing.Size(48, 36)
        Me.optStroke.TabIndex = 3
        Me.optStroke.Text = "Stroke Chart"
        Me.optStroke.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmbChart
        '
        Me.CmbChart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbChart.DropDownWidth = 114
        Me.CmbChart.Items.AddRange(New Object() {"Watts", "Calories", "SPM"})
        Me.CmbChart.Location = New System.Drawing.Point(248, 12)
        Me.CmbChart.Name = "CmbChart"
        Me.CmbChart.Size = New System.Drawing.Size(114, 21)
        Me.CmbChart.TabIndex = 2
        '
        'OptChart
        '
        Me.OptChart.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptChart.Location = New System.Drawing.Point(134, 4)
        Me.OptChart.Name = "OptChart"
        Me.OptChart.Size = New System.Drawing.Size(48, 36)
        Me.OptChart.TabIndex = 1
        Me.OptChart.Text = "Split Chart"
        Me.OptChart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptData
        '
        Me.OptData.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptData.Checked = True
        Me.OptData.Location = New System.Drawing.Point(88, 4)
        Me.OptData.Name = "OptData"
        Me.OptData.Size = New System.Drawing.Size(42, 36)
        Me.OptData.TabIndex = 1
        Me.OptData.TabStop = True
        Me.OptData.Text = "Table Data"
        Me.OptData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Show"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnClose
        '
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClose.Location = New System.Drawing.Point(696, 544)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(88, 24)
        Me.BtnClose.TabIndex = 0
        Me.BtnClose.Text = "Close"
        '
        'BtnPrint
        '
        Me.BtnPrint.Location = New System.Drawing.Point(592, 544)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(88, 24)
        Me.BtnPrint.TabIndex = 2
        Me.BtnPrint.Text = "Print..."
        '
        'CRViewer
        '
        Me.CRViewer.ActiveViewIndex = -1
        Me.CRViewer.CausesValidation = False
        Me.CRViewer.DisplayBackgroundEdge = False
        Me.CRViewer.DisplayGroupTree = False
        Me.CRViewer.EnableDrillDown = False
        Me.CRViewer.Location = New System.Drawing.Point(8, 8)
        Me.CRViewer.Name = "CRViewer"
        Me.CRViewer.ReportSource = Nothing
        Me.CRViewer.SelectionFormula = ""
        Me.CRViewer.ShowExportButton = False
        Me.CRViewer.ShowGroupTreeButton = False
        Me.CRViewer.ShowPrintButton = False
        Me.CRViewer.ShowRefreshButton = False
        Me.CRViewer.ShowTextSearchButton = False
        Me.CRViewer.Size = New System.Drawing.Size(776, 520)
        Me.CRViewer.TabIndex = 0
        '
        'CRPrinter
        '
        Me.CRPrinter.ActiveViewIndex = -1
        Me.CRPrinter.DisplayBackgroundEdge = False
        Me.CRPrinter.DisplayGroupTree = False
        Me.CRPrinter.DisplayToolbar = False
        Me.CRPrinter.EnableDrillDown = False
        Me.CRPrinter.Location = New System.Drawing.Point(424, 376)
        Me.CRPrinter.Name = "CRPrinter"
        Me.CRPrinter.ReportSource = Nothing
        Me.CRPrinter.SelectionFormula = ""
        Me.CRPrinter.ShowExportButton = False
        Me.CRPrinter.ShowGroupTreeButton = False
        Me.CRPrinter.ShowPrintButton = False
        Me.CRPrinter.ShowRefreshButton = False
        Me.CRPrinter.ShowTextSearchButton = False
        Me.CRPrinter.Size = New System.Drawing.Size(144, 48)
        Me.CRPrinter.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(452, 540)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 24)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Print..."
        Me.Button2.Visible = False
        '
        'frmReportViewer
        '
        Me.AcceptButton = Me.BtnClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(812, 583)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.PanOptions)
        Me.Controls.Add(Me.CRViewer)
        Me.Controls.Add(Me.CRPrinter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportViewer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Viewer"
        Me.TopMost = True
        Me.PanOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
