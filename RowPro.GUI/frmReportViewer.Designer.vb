<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportViewer
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents CRViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OptData As System.Windows.Forms.RadioButton
    Friend WithEvents OptChart As System.Windows.Forms.RadioButton
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents PanOptions As System.Windows.Forms.Panel
    Friend WithEvents CmbChart As System.Windows.Forms.ComboBox
    Friend WithEvents CRPrinter As CrystalDecisions.Windows.Forms.CrystalReportViewer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportViewer))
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
        resources.ApplyResources(Me.PanOptions, "PanOptions")
        Me.PanOptions.Name = "PanOptions"
        '
        'optStroke
        '
        resources.ApplyResources(Me.optStroke, "optStroke")
        Me.optStroke.Name = "optStroke"
        '
        'CmbChart
        '
        Me.CmbChart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbChart.DropDownWidth = 114
        Me.CmbChart.Items.AddRange(New Object() {resources.GetString("CmbChart.Items"), resources.GetString("CmbChart.Items1"), resources.GetString("CmbChart.Items2")})
        resources.ApplyResources(Me.CmbChart, "CmbChart")
        Me.CmbChart.Name = "CmbChart"
        '
        'OptChart
        '
        resources.ApplyResources(Me.OptChart, "OptChart")
        Me.OptChart.Name = "OptChart"
        '
        'OptData
        '
        resources.ApplyResources(Me.OptData, "OptData")
        Me.OptData.Checked = True
        Me.OptData.Name = "OptData"
        Me.OptData.TabStop = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'BtnClose
        '
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.BtnClose, "BtnClose")
        Me.BtnClose.Name = "BtnClose"
        '
        'BtnPrint
        '
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.Name = "BtnPrint"
        '
        'CRViewer
        '
        Me.CRViewer.ActiveViewIndex = -1
        Me.CRViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CRViewer.CausesValidation = False
        resources.ApplyResources(Me.CRViewer, "CRViewer")
        Me.CRViewer.Name = "CRViewer"
        Me.CRViewer.SelectionFormula = RPEngine_MultiLang._1376
        Me.CRViewer.ViewTimeSelectionFormula = RPEngine_MultiLang._1376
        '
        'CRPrinter
        '
        Me.CRPrinter.ActiveViewIndex = -1
        Me.CRPrinter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.CRPrinter, "CRPrinter")
        Me.CRPrinter.Name = "CRPrinter"
        Me.CRPrinter.SelectionFormula = RPEngine_MultiLang._1376
        Me.CRPrinter.ViewTimeSelectionFormula = RPEngine_MultiLang._1376
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        '
        'frmReportViewer
        '
        Me.AcceptButton = Me.BtnClose
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.PanOptions)
        Me.Controls.Add(Me.CRViewer)
        Me.Controls.Add(Me.CRPrinter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmReportViewer"
        Me.PanOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents optStroke As System.Windows.Forms.RadioButton
End Class
