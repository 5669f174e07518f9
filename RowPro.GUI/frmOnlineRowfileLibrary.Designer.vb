<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOnlineRowfileLibrary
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOnlineRowfileLibrary))
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser
        Me.btnSelect = New System.Windows.Forms.Button
        Me.grdRowfiles = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnClose = New System.Windows.Forms.Button
        Me.txtSearchBox = New System.Windows.Forms.TextBox
        Me.btnSearch = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.mnuRowfileSelector = New System.Windows.Forms.MenuStrip
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripComboBox2 = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripComboBox3 = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripComboBox4 = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripComboBox5 = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripComboBox6 = New System.Windows.Forms.ToolStripComboBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.colSource = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.barProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.lblProgress = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblInfoLine = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblOnlineIndicator = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblSpacer = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.colDuration = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colGender = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colClass = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colWeight = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPace = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabPage1.SuspendLayout()
        CType(Me.grdRowfiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuRowfileSelector.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridViewTextBoxColumn5
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn4
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn3
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn6
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.WebBrowser2)
        Me.TabPage1.Controls.Add(Me.btnSelect)
        Me.TabPage1.Controls.Add(Me.grdRowfiles)
        Me.TabPage1.Controls.Add(Me.btnClose)
        Me.TabPage1.Controls.Add(Me.txtSearchBox)
        Me.TabPage1.Controls.Add(Me.btnSearch)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.mnuRowfileSelector)
        Me.TabPage1.Controls.Add(Me.Button5)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Button2)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'WebBrowser2
        '
        Me.WebBrowser2.AllowNavigation = False
        resources.ApplyResources(Me.WebBrowser2, "WebBrowser2")
        Me.WebBrowser2.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.ScrollBarsEnabled = False
        Me.WebBrowser2.Url = New System.Uri("http://www.rowfiles.example/content/downloads/rowfile_library_banne" & _
                "r_image.htm", System.UriKind.Absolute)
        '
        'btnSelect
        '
        resources.ApplyResources(Me.btnSelect, "btnSelect")
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'grdRowfiles
        '
        Me.grdRowfiles.AllowUserToOrderColumns = True
        Me.grdRowfiles.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.grdRowfiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRowfiles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn6})
        resources.ApplyResources(Me.grdRowfiles, "grdRowfiles")
        Me.grdRowfiles.Name = "grdRowfiles"
        Me.grdRowfiles.RowHeadersVisible = False
        '
        'DataGridViewTextBoxColumn1
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtSearchBox
        '
        resources.ApplyResources(Me.txtSearchBox, "txtSearchBox")
        Me.txtSearchBox.Name = "txtSearchBox"
        '
        'btnSearch
        '
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'Button6
        '
        resources.ApplyResources(Me.Button6, "Button6")
        Me.Button6.Name = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'mnuRowfileSelector
        '
        resources.ApplyResources(Me.mnuRowfileSelector, "mnuRowfileSelector")
        Me.mnuRowfileSelector.BackColor = System.Drawing.Color.White
        Me.mnuRowfileSelector.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboBox1, Me.ToolStripComboBox2, Me.ToolStripComboBox3, Me.ToolStripComboBox4, Me.ToolStripComboBox5, Me.ToolStripComboBox6})
        Me.mnuRowfileSelector.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.mnuRowfileSelector.Name = "mnuRowfileSelector"
        '
        'ToolStripComboBox1
        '
        resources.ApplyResources(Me.ToolStripComboBox1, "ToolStripComboBox1")
        Me.ToolStripComboBox1.Items.AddRange(New Object() {resources.GetString("ToolStripComboBox1.Items"), resources.GetString("ToolStripComboBox1.Items1"), resources.GetString("ToolStripComboBox1.Items2"), resources.GetString("ToolStripComboBox1.Items3"), resources.GetString("ToolStripComboBox1.Items4"), resources.GetString("ToolStripComboBox1.Items5")})
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        '
        'ToolStripComboBox2
        '
        resources.ApplyResources(Me.ToolStripComboBox2, "ToolStripComboBox2")
        Me.ToolStripComboBox2.Items.AddRange(New Object() {resources.GetString("ToolStripComboBox2.Items"), resources.GetString("ToolStripComboBox2.Items1"), resources.GetString("ToolStripComboBox2.Items2")})
        Me.ToolStripComboBox2.Name = "ToolStripComboBox2"
        '
        'ToolStripComboBox3
        '
        resources.ApplyResources(Me.ToolStripComboBox3, "ToolStripComboBox3")
        Me.ToolStripComboBox3.Items.AddRange(New Object() {resources.GetString("ToolStripComboBox3.Items"), resources.GetString("ToolStripComboBox3.Items1"), resources.GetString("ToolStripComboBox3.Items2"), resources.GetString("ToolStripComboBox3.Items3"), resources.GetString("ToolStripComboBox3.Items4"), resources.GetString("ToolStripComboBox3.Items5"), resources.GetString("ToolStripComboBox3.Items6"), resources.GetString("ToolStripComboBox3.Items7"), resources.GetString("ToolStripComboBox3.Items8"), resources.GetString("ToolStripComboBox3.Items9"), resources.GetString("ToolStripComboBox3.Items10"), resources.GetString("ToolStripComboBox3.Items11"), resources.GetString("ToolStripComboBox3.Items12"), resources.GetString("ToolStripComboBox3.Items13"), resources.GetString("ToolStripComboBox3.Items14")})
        Me.ToolStripComboBox3.Name = "ToolStripComboBox3"
        '
        'ToolStripComboBox4
        '
        resources.ApplyResources(Me.ToolStripComboBox4, "ToolStripComboBox4")
        Me.ToolStripComboBox4.Items.AddRange(New Object() {resources.GetString("ToolStripComboBox4.Items"), resources.GetString("ToolStripComboBox4.Items1"), resources.GetString("ToolStripComboBox4.Items2")})
        Me.ToolStripComboBox4.Name = "ToolStripComboBox4"
        '
        'ToolStripComboBox5
        '
        resources.ApplyResources(Me.ToolStripComboBox5, "ToolStripComboBox5")
        Me.ToolStripComboBox5.Items.AddRange(New Object() {resources.GetString("ToolStripComboBox5.Items"), resources.GetString("ToolStripComboBox5.Items1"), resources.GetString("ToolStripComboBox5.Items2"), resources.GetString("ToolStripComboBox5.Items3"), resources.GetString("ToolStripComboBox5.Items4"), resources.GetString("ToolStripComboBox5.Items5"), resources.GetString("ToolStripComboBox5.Items6"), resources.GetString("ToolStripComboBox5.Items7"), resources.GetString("ToolStripComboBox5.Items8"), resources.GetString("ToolStripComboBox5.Items9"), resources.GetString("ToolStripComboBox5.Items10"), resources.GetString("ToolStripComboBox5.Items11")})
        Me.ToolStripComboBox5.Name = "ToolStripComboBox5"
        '
        'ToolStripComboBox6
        '
        resources.ApplyResources(Me.ToolStripComboBox6, "ToolStripComboBox6")
        Me.ToolStripComboBox6.Items.AddRange(New Object() {resources.GetString("ToolStripComboBox6.Items"), resources.GetString("ToolStripComboBox6.Items1"), resources.GetString("ToolStripComboBox6.Items2"), resources.GetString("ToolStripComboBox6.Items3"), resources.GetString("ToolStripComboBox6.Items4"), resources.GetString("ToolStripComboBox6.Items5"), resources.GetString("ToolStripComboBox6.Items6"), resources.GetString("ToolStripComboBox6.Items7"), resources.GetString("ToolStripComboBox6.Items8"), resources.GetString("ToolStripComboBox6.Items9"), resources.GetString("ToolStripComboBox6.Items10"), resources.GetString("ToolStripComboBox6.Items11")})
        Me.ToolStripComboBox6.Name = "ToolStripComboBox6"
        '
        'Button5
        '
        resources.ApplyResources(Me.Button5, "Button5")
        Me.Button5.Name = "Button5"
        Me.ToolTip1.SetToolTip(Me.Button5, resources.GetString("Button5.ToolTip"))
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.ToolTip1.SetToolTip(Me.Button4, resources.GetString("Button4.ToolTip"))
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.ToolTip1.SetToolTip(Me.Button3, resources.GetString("Button3.ToolTip"))
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.ToolTip1.SetToolTip(Me.Button2, resources.GetString("Button2.ToolTip"))
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'colSource
        '
        resources.ApplyResources(Me.colSource, "colSource")
        Me.colSource.Name = "colSource"
        '
        'barProgress
        '
        Me.barProgress.Name = "barProgress"
        resources.ApplyResources(Me.barProgress, "barProgress")
        '
        'lblProgress
        '
        resources.ApplyResources(Me.lblProgress, "lblProgress")
        Me.lblProgress.Name = "lblProgress"
        '
        'lblInfoLine
        '
        resources.ApplyResources(Me.lblInfoLine, "lblInfoLine")
        Me.lblInfoLine.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblInfoLine.BorderStyle = System.Windows.Forms.Border3DStyle.Bump
        Me.lblInfoLine.Name = "lblInfoLine"
        '
        'ToolStripStatusLabel1
        '
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'lblOnlineIndicator
        '
        resources.ApplyResources(Me.lblOnlineIndicator, "lblOnlineIndicator")
        Me.lblOnlineIndicator.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblOnlineIndicator.BorderStyle = System.Windows.Forms.Border3DStyle.Bump
        Me.lblOnlineIndicator.Name = "lblOnlineIndicator"
        '
        'lblSpacer
        '
        resources.ApplyResources(Me.lblSpacer, "lblSpacer")
        Me.lblSpacer.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblSpacer.BorderStyle = System.Windows.Forms.Border3DStyle.Bump
        Me.lblSpacer.Name = "lblSpacer"
        '
        'StatusStrip1
        '
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblInfoLine, Me.lblProgress, Me.barProgress, Me.lblSpacer, Me.lblOnlineIndicator, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.SizingGrip = False
        '
        'colDuration
        '
        resources.ApplyResources(Me.colDuration, "colDuration")
        Me.colDuration.Name = "colDuration"
        '
        'colName
        '
        resources.ApplyResources(Me.colName, "colName")
        Me.colName.Name = "colName"
        '
        'colTotal
        '
        resources.ApplyResources(Me.colTotal, "colTotal")
        Me.colTotal.Name = "colTotal"
        '
        'colGender
        '
        resources.ApplyResources(Me.colGender, "colGender")
        Me.colGender.Name = "colGender"
        '
        'colClass
        '
        resources.ApplyResources(Me.colClass, "colClass")
        Me.colClass.Name = "colClass"
        '
        'colWeight
        '
        resources.ApplyResources(Me.colWeight, "colWeight")
        Me.colWeight.Name = "colWeight"
        '
        'colPace
        '
        resources.ApplyResources(Me.colPace, "colPace")
        Me.colPace.Name = "colPace"
        '
        'frmOnlineRowfileLibrary
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "frmOnlineRowfileLibrary"
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.grdRowfiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuRowfileSelector.ResumeLayout(False)
        Me.mnuRowfileSelector.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents grdRowfiles As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtSearchBox As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents mnuRowfileSelector As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripComboBox2 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripComboBox3 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripComboBox4 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripComboBox5 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripComboBox6 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents colSource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents barProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lblProgress As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblInfoLine As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblOnlineIndicator As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblSpacer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents colDuration As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGender As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colClass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPace As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
