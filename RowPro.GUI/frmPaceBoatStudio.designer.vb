Partial Class frmPaceBoatStudio
    Inherits RowPro.Controls.Template

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then components.Dispose()
        End If

        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents PaceTimePicker As PaceTimePicker
    Friend WithEvents btnColorStudio As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    Friend WithEvents TimePicker As RowPro.GUI.TimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DGrSplits As System.Windows.Forms.DataGrid
    Friend WithEvents TabSimple As System.Windows.Forms.TabPage
    Friend WithEvents TabIntermediate As System.Windows.Forms.TabPage
    Friend WithEvents TabAdvanced As System.Windows.Forms.TabPage
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents LblQuarter4 As System.Windows.Forms.Label
    Friend WithEvents LblQuarter3 As System.Windows.Forms.Label
    Friend WithEvents LblQuarter2 As System.Windows.Forms.Label
    Friend WithEvents LblQuarter1 As System.Windows.Forms.Label
    Friend WithEvents TabBoatType As System.Windows.Forms.TabControl
    Friend WithEvents BtnFill As System.Windows.Forms.Button
    Friend WithEvents BtnUp As System.Windows.Forms.Button
    Friend WithEvents BtnDown As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents CmbDuration As System.Windows.Forms.ComboBox
    Friend WithEvents LabPace As System.Windows.Forms.Label
    Friend WithEvents LabSPM As System.Windows.Forms.Label
    Friend WithEvents TxtSPM3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSPM2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSPM1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPace3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPace2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPace1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPace0 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSPM0 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSplit As System.Windows.Forms.TextBox
    Friend WithEvents LabUnitId As System.Windows.Forms.Label
    Friend WithEvents LabDuration As System.Windows.Forms.Label
    Friend WithEvents PicBoat As System.Windows.Forms.PictureBox
    Private components As System.ComponentModel.IContainer

    'NOTE: The following Is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do Not modify it using the code editor.
    Friend WithEvents OptMale As System.Windows.Forms.RadioButton
    Friend WithEvents OptFemale As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents PercentPicker1 As DataGridDateTimePicker
    Friend WithEvents PercentPicker As System.Windows.Forms.NumericUpDown
    Friend WithEvents DateTimePicker As DataGridDateTimePicker
    Friend WithEvents ctlPaceBox As ctlPaceBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPaceBoatStudio))
        Me.LblQuarter1 = New System.Windows.Forms.Label()
        Me.LblQuarter2 = New System.Windows.Forms.Label()
        Me.LblQuarter3 = New System.Windows.Forms.Label()
        Me.LabSPM = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.BtnFill = New System.Windows.Forms.Button()
        Me.NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker = New DataGridDateTimePicker()
        Me.DGrSplits = New System.Windows.Forms.DataGrid()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtSplit = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LabPace = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.LabUnitId = New System.Windows.Forms.Label()
        Me.CmbDuration = New System.Windows.Forms.ComboBox()
        Me.PercentPicker1 = New DataGridDateTimePicker()
        Me.BtnDown = New System.Windows.Forms.Button()
        Me.TxtPace0 = New System.Windows.Forms.TextBox()
        Me.TxtPace1 = New System.Windows.Forms.TextBox()
        Me.TxtPace3 = New System.Windows.Forms.TextBox()
        Me.TxtPace2 = New System.Windows.Forms.TextBox()
        Me.TabIntermediate = New System.Windows.Forms.TabPage()
        Me.PercentPicker = New System.Windows.Forms.NumericUpDown()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PicBoat = New System.Windows.Forms.PictureBox()
        Me.TxtSPM3 = New System.Windows.Forms.TextBox()
        Me.TxtSPM2 = New System.Windows.Forms.TextBox()
        Me.TxtSPM1 = New System.Windows.Forms.TextBox()
        Me.TxtSPM0 = New System.Windows.Forms.TextBox()
        Me.LblQuarter4 = New System.Windows.Forms.Label()
        Me.ctlPaceBox = New ctlPaceBox()
        Me.TabAdvanced = New System.Windows.Forms.TabPage()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.LabDuration = New System.Windows.Forms.Label()
        Me.BtnUp = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabSimple = New System.Windows.Forms.TabPage()
        Me.TabBoatType = New System.Windows.Forms.TabControl()
        Me.OptMale = New System.Windows.Forms.RadioButton()
        Me.OptFemale = New System.Windows.Forms.RadioButton()
        Me.btnColorStudio = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGrSplits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabIntermediate.SuspendLayout()
        CType(Me.PercentPicker, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabAdvanced.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabSimple.SuspendLayout()
        Me.TabBoatType.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblQuarter1
        '
        resources.ApplyResources(Me.LblQuarter1, "LblQuarter1")
        Me.LblQuarter1.Name = "LblQuarter1"
        '
        'LblQuarter2
        '
        resources.ApplyResources(Me.LblQuarter2, "LblQuarter2")
        Me.LblQuarter2.Name = "LblQuarter2"
        '
        'LblQuarter3
        '
        resources.ApplyResources(Me.LblQuarter3, "LblQuarter3")
        Me.LblQuarter3.Name = "LblQuarter3"
        '
        'LabSPM
        '
        Me.LabSPM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LabSPM, "LabSPM")
        Me.LabSPM.Name = "LabSPM"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'BtnFill
        '
        resources.ApplyResources(Me.BtnFill, "BtnFill")
        Me.BtnFill.Name = "BtnFill"
        '
        'NumericUpDown
        '
        resources.ApplyResources(Me.NumericUpDown, "NumericUpDown")
        Me.NumericUpDown.Maximum = New Decimal(New Integer() {80, 0, 0, 0})
        Me.NumericUpDown.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumericUpDown.Name = "NumericUpDown"
        Me.NumericUpDown.TabStop = False
        Me.NumericUpDown.Tag = "SPM0"
        Me.NumericUpDown.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'DateTimePicker
        '
        resources.ApplyResources(Me.DateTimePicker, "DateTimePicker")
        Me.DateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker.MaxDate = New Date(2000, 1, 1, 0, 8, 0, 0)
        Me.DateTimePicker.MinDate = New Date(2000, 1, 1, 0, 1, 0, 0)
        Me.DateTimePicker.Name = "DateTimePicker"
        Me.DateTimePicker.ShowUpDown = True
        Me.DateTimePicker.TabStop = False
        Me.DateTimePicker.Tag = "Pac0"
        Me.DateTimePicker.Value = New Date(2000, 1, 1, 0, 8, 0, 0)
        '
        'DGrSplits
        '
        Me.DGrSplits.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGrSplits.CaptionVisible = False
        Me.DGrSplits.ColumnHeadersVisible = False
        Me.DGrSplits.DataMember = ""
        resources.ApplyResources(Me.DGrSplits, "DGrSplits")
        Me.DGrSplits.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DGrSplits.Name = "DGrSplits"
        Me.DGrSplits.ReadOnly = True
        Me.DGrSplits.RowHeaderWidth = 20
        '
        'Label18
        '
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'TxtSplit
        '
        resources.ApplyResources(Me.TxtSplit, "TxtSplit")
        Me.TxtSplit.Name = "TxtSplit"
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label19
        '
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'LabPace
        '
        Me.LabPace.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LabPace, "LabPace")
        Me.LabPace.Name = "LabPace"
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'TxtName
        '
        resources.ApplyResources(Me.TxtName, "TxtName")
        Me.TxtName.Name = "TxtName"
        '
        'LabUnitId
        '
        resources.ApplyResources(Me.LabUnitId, "LabUnitId")
        Me.LabUnitId.Name = "LabUnitId"
        '
        'CmbDuration
        '
        Me.CmbDuration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDuration.DropDownWidth = 144
        resources.ApplyResources(Me.CmbDuration, "CmbDuration")
        Me.CmbDuration.Name = "CmbDuration"
        '
        'PercentPicker1
        '
        resources.ApplyResources(Me.PercentPicker1, "PercentPicker1")
        Me.PercentPicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PercentPicker1.MaxDate = New Date(2000, 1, 1, 0, 0, 50, 0)
        Me.PercentPicker1.MinDate = New Date(2000, 1, 1, 0, 0, 25, 0)
        Me.PercentPicker1.Name = "PercentPicker1"
        Me.PercentPicker1.ShowUpDown = True
        Me.PercentPicker1.Tag = "SDC0"
        Me.PercentPicker1.Value = New Date(2000, 1, 1, 0, 0, 50, 0)
        '
        'BtnDown
        '
        resources.ApplyResources(Me.BtnDown, "BtnDown")
        Me.BtnDown.Name = "BtnDown"
        '
        'TxtPace0
        '
        resources.ApplyResources(Me.TxtPace0, "TxtPace0")
        Me.TxtPace0.Name = "TxtPace0"
        '
        'TxtPace1
        '
        resources.ApplyResources(Me.TxtPace1, "TxtPace1")
        Me.TxtPace1.Name = "TxtPace1"
        '
        'TxtPace3
        '
        resources.ApplyResources(Me.TxtPace3, "TxtPace3")
        Me.TxtPace3.Name = "TxtPace3"
        '
        'TxtPace2
        '
        resources.ApplyResources(Me.TxtPace2, "TxtPace2")
        Me.TxtPace2.Name = "TxtPace2"
        '
        'TabIntermediate
        '
        Me.TabIntermediate.Controls.Add(Me.PercentPicker)
        Me.TabIntermediate.Controls.Add(Me.TextBox1)
        Me.TabIntermediate.Controls.Add(Me.PicBoat)
        Me.TabIntermediate.Controls.Add(Me.LabPace)
        Me.TabIntermediate.Controls.Add(Me.LabSPM)
        Me.TabIntermediate.Controls.Add(Me.Label2)
        Me.TabIntermediate.Controls.Add(Me.TxtSPM3)
        Me.TabIntermediate.Controls.Add(Me.TxtSPM2)
        Me.TabIntermediate.Controls.Add(Me.TxtSPM1)
        Me.TabIntermediate.Controls.Add(Me.TxtPace3)
        Me.TabIntermediate.Controls.Add(Me.TxtPace2)
        Me.TabIntermediate.Controls.Add(Me.TxtPace1)
        Me.TabIntermediate.Controls.Add(Me.TxtPace0)
        Me.TabIntermediate.Controls.Add(Me.TxtSPM0)
        Me.TabIntermediate.Controls.Add(Me.PercentPicker1)
        Me.TabIntermediate.Controls.Add(Me.LblQuarter4)
        Me.TabIntermediate.Controls.Add(Me.LblQuarter3)
        Me.TabIntermediate.Controls.Add(Me.LblQuarter2)
        Me.TabIntermediate.Controls.Add(Me.LblQuarter1)
        resources.ApplyResources(Me.TabIntermediate, "TabIntermediate")
        Me.TabIntermediate.Name = "TabIntermediate"
        Me.TabIntermediate.UseVisualStyleBackColor = True
        '
        'PercentPicker
        '
        resources.ApplyResources(Me.PercentPicker, "PercentPicker")
        Me.PercentPicker.Name = "PercentPicker"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'PicBoat
        '
        resources.ApplyResources(Me.PicBoat, "PicBoat")
        Me.PicBoat.Name = "PicBoat"
        Me.PicBoat.TabStop = False
        '
        'TxtSPM3
        '
        resources.ApplyResources(Me.TxtSPM3, "TxtSPM3")
        Me.TxtSPM3.Name = "TxtSPM3"
        '
        'TxtSPM2
        '
        resources.ApplyResources(Me.TxtSPM2, "TxtSPM2")
        Me.TxtSPM2.Name = "TxtSPM2"
        '
        'TxtSPM1
        '
        resources.ApplyResources(Me.TxtSPM1, "TxtSPM1")
        Me.TxtSPM1.Name = "TxtSPM1"
        '
        'TxtSPM0
        '
        resources.ApplyResources(Me.TxtSPM0, "TxtSPM0")
        Me.TxtSPM0.Name = "TxtSPM0"
        '
        'LblQuarter4
        '
        resources.ApplyResources(Me.LblQuarter4, "LblQuarter4")
        Me.LblQuarter4.Name = "LblQuarter4"
        '
        'ctlPaceBox
        '
        Me.ctlPaceBox.AllowZeroTime = False
        Me.ctlPaceBox.DecimalPlaces = 2
        Me.ctlPaceBox.DefaultTime = New Decimal(New Integer() {120, 0, 0, 0})
        resources.ApplyResources(Me.ctlPaceBox, "ctlPaceBox")
        Me.ctlPaceBox.MaxTime = New Decimal(New Integer() {180, 0, 0, 0})
        Me.ctlPaceBox.MinTime = New Decimal(New Integer() {60, 0, 0, 0})
        Me.ctlPaceBox.Name = "ctlPaceBox"
        Me.ctlPaceBox.ShowZeroTime = True
        Me.ctlPaceBox.Time = New Decimal(New Integer() {130, 0, 0, 0})
        '
        'TabAdvanced
        '
        Me.TabAdvanced.Controls.Add(Me.TextBox2)
        Me.TabAdvanced.Controls.Add(Me.LabDuration)
        Me.TabAdvanced.Controls.Add(Me.LabUnitId)
        Me.TabAdvanced.Controls.Add(Me.TxtSplit)
        Me.TabAdvanced.Controls.Add(Me.Label19)
        Me.TabAdvanced.Controls.Add(Me.Label14)
        Me.TabAdvanced.Controls.Add(Me.Label15)
        Me.TabAdvanced.Controls.Add(Me.Label18)
        Me.TabAdvanced.Controls.Add(Me.BtnDown)
        Me.TabAdvanced.Controls.Add(Me.DGrSplits)
        Me.TabAdvanced.Controls.Add(Me.BtnUp)
        Me.TabAdvanced.Controls.Add(Me.BtnFill)
        resources.ApplyResources(Me.TabAdvanced, "TabAdvanced")
        Me.TabAdvanced.Name = "TabAdvanced"
        Me.TabAdvanced.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.Name = "TextBox2"
        '
        'LabDuration
        '
        resources.ApplyResources(Me.LabDuration, "LabDuration")
        Me.LabDuration.Name = "LabDuration"
        '
        'BtnUp
        '
        resources.ApplyResources(Me.BtnUp, "BtnUp")
        Me.BtnUp.Name = "BtnUp"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.CmbDuration)
        Me.Panel1.Controls.Add(Me.Label9)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'TabSimple
        '
        Me.TabSimple.Controls.Add(Me.DateTimePicker)
        Me.TabSimple.Controls.Add(Me.NumericUpDown)
        resources.ApplyResources(Me.TabSimple, "TabSimple")
        Me.TabSimple.Name = "TabSimple"
        Me.TabSimple.UseVisualStyleBackColor = True
        '
        'TabBoatType
        '
        Me.TabBoatType.Controls.Add(Me.TabSimple)
        Me.TabBoatType.Controls.Add(Me.TabIntermediate)
        Me.TabBoatType.Controls.Add(Me.TabAdvanced)
        resources.ApplyResources(Me.TabBoatType, "TabBoatType")
        Me.TabBoatType.Multiline = True
        Me.TabBoatType.Name = "TabBoatType"
        Me.TabBoatType.SelectedIndex = 0
        Me.TabBoatType.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'OptMale
        '
        resources.ApplyResources(Me.OptMale, "OptMale")
        Me.OptMale.BackColor = System.Drawing.Color.Salmon
        Me.OptMale.Checked = True
        Me.OptMale.Name = "OptMale"
        Me.OptMale.TabStop = True
        Me.OptMale.UseVisualStyleBackColor = False
        '
        'OptFemale
        '
        resources.ApplyResources(Me.OptFemale, "OptFemale")
        Me.OptFemale.BackColor = System.Drawing.Color.LightCoral
        Me.OptFemale.Name = "OptFemale"
        Me.OptFemale.UseVisualStyleBackColor = False
        '
        'btnColorStudio
        '
        resources.ApplyResources(Me.btnColorStudio, "btnColorStudio")
        Me.btnColorStudio.Name = "btnColorStudio"
        Me.btnColorStudio.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmPaceBoatStudio
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.OptFemale)
        Me.Controls.Add(Me.OptMale)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TabBoatType)
        Me.Controls.Add(Me.TxtName)
        Me.Controls.Add(Me.ctlPaceBox)
        Me.Controls.Add(Me.btnColorStudio)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Name = "frmPaceBoatStudio"
        CType(Me.NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGrSplits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabIntermediate.ResumeLayout(False)
        Me.TabIntermediate.PerformLayout()
        CType(Me.PercentPicker, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabAdvanced.ResumeLayout(False)
        Me.TabAdvanced.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabSimple.ResumeLayout(False)
        Me.TabBoatType.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
