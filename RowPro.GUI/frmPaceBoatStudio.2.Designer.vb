<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPaceBoatStudio
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPaceBoatStudio))
        Me.LblQuarter1 = New System.Windows.Forms.Label
        Me.LblQuarter2 = New System.Windows.Forms.Label
        Me.LblQuarter3 = New System.Windows.Forms.Label
        Me.LabSPM = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.BtnFill = New System.Windows.Forms.Button
        Me.NumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.DateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.DGrSplits = New System.Windows.Forms.DataGrid
        Me.Label18 = New System.Windows.Forms.Label
        Me.TxtSplit = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.LabPace = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TxtName = New System.Windows.Forms.TextBox
        Me.LabUnitId = New System.Windows.Forms.Label
        Me.CmbDuration = New System.Windows.Forms.ComboBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.PercentPicker1 = New System.Windows.Forms.DateTimePicker
        Me.BtnDown = New System.Windows.Forms.Button
        Me.TxtPace0 = New System.Windows.Forms.TextBox
        Me.TxtPace1 = New System.Windows.Forms.TextBox
        Me.TxtPace3 = New System.Windows.Forms.TextBox
        Me.TxtPace2 = New System.Windows.Forms.TextBox
        Me.TabIntermediate = New System.Windows.Forms.TabPage
        Me.PercentPicker = New System.Windows.Forms.NumericUpDown
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.PicBoat = New System.Windows.Forms.PictureBox
        Me.TxtSPM3 = New System.Windows.Forms.TextBox
        Me.TxtSPM2 = New System.Windows.Forms.TextBox
        Me.TxtSPM1 = New System.Windows.Forms.TextBox
        Me.TxtSPM0 = New System.Windows.Forms.TextBox
        Me.LblQuarter4 = New System.Windows.Forms.Label
        Me.ctlPaceBox = New Rowpro.GUI.ctlPaceBox
        Me.TabAdvanced = New System.Windows.Forms.TabPage
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.LabDuration = New System.Windows.Forms.Label
        Me.BtnUp = New System.Windows.Forms.Button
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnOK = New System.Windows.Forms.Button
        Me.TabSimple = New System.Windows.Forms.TabPage
        Me.TabBoatType = New System.Windows.Forms.TabControl
        Me.BtnColorStudio = New System.Windows.Forms.Button
        Me.OptMale = New System.Windows.Forms.RadioButton
        Me.OptFemale = New System.Windows.Forms.RadioButton
        CType(Me.NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGrSplits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabIntermediate.SuspendLayout()
        CType(Me.PercentPicker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabAdvanced.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabSimple.SuspendLayout()
        Me.TabBoatType.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblQuarter1
        '
        Me.LblQuarter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblQuarter1.Location = New System.Drawing.Point(120, 72)
        Me.LblQuarter1.Name = "LblQuarter1"
        Me.LblQuarter1.Size = New System.Drawing.Size(140, 24)
        Me.LblQuarter1.TabIndex = 2
        Me.LblQuarter1.Text = "1"
        Me.LblQuarter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblQuarter2
        '
        Me.LblQuarter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblQuarter2.Location = New System.Drawing.Point(120, 96)
        Me.LblQuarter2.Name = "LblQuarter2"
        Me.LblQuarter2.Size = New System.Drawing.Size(140, 24)
        Me.LblQuarter2.TabIndex = 2
        Me.LblQuarter2.Text = "2"
        Me.LblQuarter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblQuarter3
        '
        Me.LblQuarter3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblQuarter3.Location = New System.Drawing.Point(120, 120)
        Me.LblQuarter3.Name = "LblQuarter3"
        Me.LblQuarter3.Size = New System.Drawing.Size(140, 24)
        Me.LblQuarter3.TabIndex = 2
        Me.LblQuarter3.Text = "3"
        Me.LblQuarter3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSPM
        '
        Me.LabSPM.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LabSPM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabSPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSPM.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabSPM.Location = New System.Drawing.Point(368, 44)
        Me.LabSPM.Name = "LabSPM"
        Me.LabSPM.Size = New System.Drawing.Size(104, 24)
        Me.LabSPM.TabIndex = 9
        Me.LabSPM.Text = "SPM"
        Me.LabSPM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(0, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 24)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Duration"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnFill
        '
        Me.BtnFill.Enabled = False
        Me.BtnFill.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnFill.Location = New System.Drawing.Point(558, 148)
        Me.BtnFill.Name = "BtnFill"
        Me.BtnFill.Size = New System.Drawing.Size(60, 24)
        Me.BtnFill.TabIndex = 14
        Me.BtnFill.Text = "Fill Down"
        '
        'NumericUpDown
        '
        Me.NumericUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown.Location = New System.Drawing.Point(604, 380)
        Me.NumericUpDown.Maximum = New Decimal(New Integer() {80, 0, 0, 0})
        Me.NumericUpDown.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumericUpDown.Name = "NumericUpDown"
        Me.NumericUpDown.Size = New System.Drawing.Size(40, 21)
        Me.NumericUpDown.TabIndex = 5
        Me.NumericUpDown.TabStop = False
        Me.NumericUpDown.Tag = "SPM0"
        Me.NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumericUpDown.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(116, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(148, 24)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Quarter"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DateTimePicker
        '
        Me.DateTimePicker.CustomFormat = "m:ss.00"
        Me.DateTimePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker.Location = New System.Drawing.Point(552, 352)
        Me.DateTimePicker.MaxDate = New Date(2000, 1, 1, 0, 8, 0, 0)
        Me.DateTimePicker.MinDate = New Date(2000, 1, 1, 0, 1, 0, 0)
        Me.DateTimePicker.Name = "DateTimePicker"
        Me.DateTimePicker.ShowUpDown = True
        Me.DateTimePicker.Size = New System.Drawing.Size(88, 21)
        Me.DateTimePicker.TabIndex = 4
        Me.DateTimePicker.TabStop = False
        Me.DateTimePicker.Tag = "Pac0"
        Me.DateTimePicker.Value = New Date(2000, 1, 1, 0, 8, 0, 0)
        Me.DateTimePicker.Visible = False
        '
        'DGrSplits
        '
        Me.DGrSplits.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGrSplits.CaptionVisible = False
        Me.DGrSplits.ColumnHeadersVisible = False
        Me.DGrSplits.DataMember = ""
        Me.DGrSplits.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGrSplits.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DGrSplits.Location = New System.Drawing.Point(119, 68)
        Me.DGrSplits.Name = "DGrSplits"
        Me.DGrSplits.ReadOnly = True
        Me.DGrSplits.RowHeaderWidth = 20
        Me.DGrSplits.Size = New System.Drawing.Size(420, 364)
        Me.DGrSplits.TabIndex = 11
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label18.Location = New System.Drawing.Point(327, 44)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(104, 24)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "Pace"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtSplit
        '
        Me.TxtSplit.Location = New System.Drawing.Point(120, 20)
        Me.TxtSplit.Name = "TxtSplit"
        Me.TxtSplit.Size = New System.Drawing.Size(148, 20)
        Me.TxtSplit.TabIndex = 10
        Me.TxtSplit.Text = "50"
        Me.TxtSplit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(431, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(108, 24)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "SPM"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label19.Location = New System.Drawing.Point(119, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 24)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "#"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(224, 508)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 24)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Save as"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabPace
        '
        Me.LabPace.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LabPace.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabPace.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPace.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabPace.Location = New System.Drawing.Point(264, 44)
        Me.LabPace.Name = "LabPace"
        Me.LabPace.Size = New System.Drawing.Size(104, 24)
        Me.LabPace.TabIndex = 9
        Me.LabPace.Text = "Pace"
        Me.LabPace.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Location = New System.Drawing.Point(179, 44)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(148, 24)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = """Splits"""
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtName
        '
        Me.TxtName.Location = New System.Drawing.Point(336, 508)
        Me.TxtName.MaxLength = 30
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(144, 20)
        Me.TxtName.TabIndex = 16
        Me.TxtName.Text = ""
        '
        'LabUnitId
        '
        Me.LabUnitId.Location = New System.Drawing.Point(360, 20)
        Me.LabUnitId.Name = "LabUnitId"
        Me.LabUnitId.Size = New System.Drawing.Size(64, 16)
        Me.LabUnitId.TabIndex = 6
        Me.LabUnitId.Text = "1"
        Me.LabUnitId.Visible = False
        '
        'CmbDuration
        '
        Me.CmbDuration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDuration.DropDownWidth = 144
        Me.CmbDuration.Location = New System.Drawing.Point(72, 8)
        Me.CmbDuration.Name = "CmbDuration"
        Me.CmbDuration.Size = New System.Drawing.Size(120, 21)
        Me.CmbDuration.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Location = New System.Drawing.Point(592, 508)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 24)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "Cancel"
        '
        'PercentPicker1
        '
        Me.PercentPicker1.CustomFormat = "ss%"
        Me.PercentPicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercentPicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PercentPicker1.Location = New System.Drawing.Point(600, 372)
        Me.PercentPicker1.MaxDate = New Date(2000, 1, 1, 0, 0, 50, 0)
        Me.PercentPicker1.MinDate = New Date(2000, 1, 1, 0, 0, 25, 0)
        Me.PercentPicker1.Name = "PercentPicker1"
        Me.PercentPicker1.ShowUpDown = True
        Me.PercentPicker1.Size = New System.Drawing.Size(48, 21)
        Me.PercentPicker1.TabIndex = 4
        Me.PercentPicker1.Tag = "SDC0"
        Me.PercentPicker1.Value = New Date(2000, 1, 1, 0, 0, 50, 0)
        Me.PercentPicker1.Visible = False
        '
        'BtnDown
        '
        Me.BtnDown.Enabled = False
        Me.BtnDown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDown.Location = New System.Drawing.Point(558, 116)
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.Size = New System.Drawing.Size(60, 24)
        Me.BtnDown.TabIndex = 13
        Me.BtnDown.Text = "Down"
        '
        'TxtPace0
        '
        Me.TxtPace0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPace0.Location = New System.Drawing.Point(264, 72)
        Me.TxtPace0.Name = "TxtPace0"
        Me.TxtPace0.Size = New System.Drawing.Size(104, 21)
        Me.TxtPace0.TabIndex = 1
        Me.TxtPace0.Text = ""
        Me.TxtPace0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtPace1
        '
        Me.TxtPace1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPace1.Location = New System.Drawing.Point(264, 96)
        Me.TxtPace1.Name = "TxtPace1"
        Me.TxtPace1.Size = New System.Drawing.Size(104, 21)
        Me.TxtPace1.TabIndex = 4
        Me.TxtPace1.Text = ""
        Me.TxtPace1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtPace3
        '
        Me.TxtPace3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPace3.Location = New System.Drawing.Point(264, 144)
        Me.TxtPace3.Name = "TxtPace3"
        Me.TxtPace3.Size = New System.Drawing.Size(104, 21)
        Me.TxtPace3.TabIndex = 8
        Me.TxtPace3.Text = ""
        Me.TxtPace3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtPace2
        '
        Me.TxtPace2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPace2.Location = New System.Drawing.Point(264, 120)
        Me.TxtPace2.Name = "TxtPace2"
        Me.TxtPace2.Size = New System.Drawing.Size(104, 21)
        Me.TxtPace2.TabIndex = 6
        Me.TxtPace2.Text = ""
        Me.TxtPace2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.TabIntermediate.Location = New System.Drawing.Point(4, 44)
        Me.TabIntermediate.Name = "TabIntermediate"
        Me.TabIntermediate.Size = New System.Drawing.Size(668, 436)
        Me.TabIntermediate.TabIndex = 1
        Me.TabIntermediate.Text = "Intermediate"
        Me.TabIntermediate.ToolTipText = "Intermediate"
        '
        'PercentPicker
        '
        Me.PercentPicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercentPicker.Location = New System.Drawing.Point(464, 376)
        Me.PercentPicker.Name = "PercentPicker"
        Me.PercentPicker.Size = New System.Drawing.Size(80, 21)
        Me.PercentPicker.TabIndex = 12
        Me.PercentPicker.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.Control
        Me.TextBox1.Location = New System.Drawing.Point(328, 176)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(0, 19)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = ""
        '
        'PicBoat
        '
        Me.PicBoat.Location = New System.Drawing.Point(36, 204)
        Me.PicBoat.Name = "PicBoat"
        Me.PicBoat.Size = New System.Drawing.Size(604, 156)
        Me.PicBoat.TabIndex = 11
        Me.PicBoat.TabStop = False
        '
        'TxtSPM3
        '
        Me.TxtSPM3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSPM3.Location = New System.Drawing.Point(368, 144)
        Me.TxtSPM3.Name = "TxtSPM3"
        Me.TxtSPM3.Size = New System.Drawing.Size(104, 21)
        Me.TxtSPM3.TabIndex = 9
        Me.TxtSPM3.Text = ""
        Me.TxtSPM3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtSPM2
        '
        Me.TxtSPM2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSPM2.Location = New System.Drawing.Point(368, 120)
        Me.TxtSPM2.Name = "TxtSPM2"
        Me.TxtSPM2.Size = New System.Drawing.Size(104, 21)
        Me.TxtSPM2.TabIndex = 7
        Me.TxtSPM2.Text = ""
        Me.TxtSPM2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtSPM1
        '
        Me.TxtSPM1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSPM1.Location = New System.Drawing.Point(368, 96)
        Me.TxtSPM1.Name = "TxtSPM1"
        Me.TxtSPM1.Size = New System.Drawing.Size(104, 21)
        Me.TxtSPM1.TabIndex = 5
        Me.TxtSPM1.Text = ""
        Me.TxtSPM1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtSPM0
        '
        Me.TxtSPM0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSPM0.Location = New System.Drawing.Point(368, 72)
        Me.TxtSPM0.Name = "TxtSPM0"
        Me.TxtSPM0.Size = New System.Drawing.Size(104, 21)
        Me.TxtSPM0.TabIndex = 2
        Me.TxtSPM0.Text = ""
        Me.TxtSPM0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblQuarter4
        '
        Me.LblQuarter4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblQuarter4.Location = New System.Drawing.Point(120, 144)
        Me.LblQuarter4.Name = "LblQuarter4"
        Me.LblQuarter4.Size = New System.Drawing.Size(140, 24)
        Me.LblQuarter4.TabIndex = 2
        Me.LblQuarter4.Text = "4"
        Me.LblQuarter4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ctlPaceBox
        '
        Me.ctlPaceBox.AllowZeroTime = False
        Me.ctlPaceBox.DecimalPlaces = 2
        Me.ctlPaceBox.DefaultTime = New Decimal(New Integer() {120, 0, 0, 0})
        Me.ctlPaceBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlPaceBox.Location = New System.Drawing.Point(344, 528)
        Me.ctlPaceBox.MaxTime = New Decimal(New Integer() {180, 0, 0, 0})
        Me.ctlPaceBox.MinTime = New Decimal(New Integer() {60, 0, 0, 0})
        Me.ctlPaceBox.Name = "ctlPaceBox"
        Me.ctlPaceBox.ShowZeroTime = True
        Me.ctlPaceBox.Size = New System.Drawing.Size(88, 21)
        Me.ctlPaceBox.TabIndex = 6
        Me.ctlPaceBox.Time = New Decimal(New Integer() {130, 0, 0, 0})
        Me.ctlPaceBox.Visible = False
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
        Me.TabAdvanced.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabAdvanced.Location = New System.Drawing.Point(4, 44)
        Me.TabAdvanced.Name = "TabAdvanced"
        Me.TabAdvanced.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TabAdvanced.Size = New System.Drawing.Size(668, 436)
        Me.TabAdvanced.TabIndex = 2
        Me.TabAdvanced.Text = "Advanced"
        Me.TabAdvanced.ToolTipText = "Advanced"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.Control
        Me.TextBox2.Location = New System.Drawing.Point(296, 24)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(0, 13)
        Me.TextBox2.TabIndex = 15
        Me.TextBox2.Text = ""
        '
        'LabDuration
        '
        Me.LabDuration.Location = New System.Drawing.Point(436, 20)
        Me.LabDuration.Name = "LabDuration"
        Me.LabDuration.Size = New System.Drawing.Size(64, 16)
        Me.LabDuration.TabIndex = 6
        Me.LabDuration.Text = "1"
        Me.LabDuration.Visible = False
        '
        'BtnUp
        '
        Me.BtnUp.Enabled = False
        Me.BtnUp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnUp.Location = New System.Drawing.Point(558, 84)
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Size = New System.Drawing.Size(60, 24)
        Me.BtnUp.TabIndex = 12
        Me.BtnUp.Text = "Up"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.SystemColors.Desktop
        Me.Panel8.Location = New System.Drawing.Point(16, 492)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(664, 4)
        Me.Panel8.TabIndex = 8
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Desktop
        Me.Panel9.Location = New System.Drawing.Point(16, 52)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(664, 4)
        Me.Panel9.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.CmbDuration)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Location = New System.Drawing.Point(480, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 40)
        Me.Panel1.TabIndex = 10
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOK.Location = New System.Drawing.Point(496, 508)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 24)
        Me.btnOK.TabIndex = 17
        Me.btnOK.Text = "Save"
        '
        'TabSimple
        '
        Me.TabSimple.Controls.Add(Me.DateTimePicker)
        Me.TabSimple.Controls.Add(Me.NumericUpDown)
        Me.TabSimple.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabSimple.Location = New System.Drawing.Point(4, 44)
        Me.TabSimple.Name = "TabSimple"
        Me.TabSimple.Size = New System.Drawing.Size(668, 436)
        Me.TabSimple.TabIndex = 3
        Me.TabSimple.Text = "Basic"
        Me.TabSimple.ToolTipText = "Basic"
        '
        'TabBoatType
        '
        Me.TabBoatType.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabBoatType.Controls.Add(Me.TabSimple)
        Me.TabBoatType.Controls.Add(Me.TabIntermediate)
        Me.TabBoatType.Controls.Add(Me.TabAdvanced)
        Me.TabBoatType.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabBoatType.ItemSize = New System.Drawing.Size(120, 40)
        Me.TabBoatType.Location = New System.Drawing.Point(12, 4)
        Me.TabBoatType.Multiline = True
        Me.TabBoatType.Name = "TabBoatType"
        Me.TabBoatType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TabBoatType.SelectedIndex = 0
        Me.TabBoatType.ShowToolTips = True
        Me.TabBoatType.Size = New System.Drawing.Size(676, 484)
        Me.TabBoatType.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabBoatType.TabIndex = 0
        '
        'BtnColorStudio
        '
        Me.BtnColorStudio.BackColor = System.Drawing.Color.LightCoral
        Me.BtnColorStudio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnColorStudio.Location = New System.Drawing.Point(16, 504)
        Me.BtnColorStudio.Name = "BtnColorStudio"
        Me.BtnColorStudio.Size = New System.Drawing.Size(168, 32)
        Me.BtnColorStudio.TabIndex = 15
        Me.BtnColorStudio.Text = "Color Studio"
        '
        'OptMale
        '
        Me.OptMale.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptMale.BackColor = System.Drawing.Color.Salmon
        Me.OptMale.Checked = True
        Me.OptMale.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptMale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMale.Location = New System.Drawing.Point(200, 504)
        Me.OptMale.Name = "OptMale"
        Me.OptMale.Size = New System.Drawing.Size(56, 16)
        Me.OptMale.TabIndex = 21
        Me.OptMale.TabStop = True
        Me.OptMale.Text = "Male"
        Me.OptMale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OptMale.Visible = False
        '
        'OptFemale
        '
        Me.OptFemale.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptFemale.BackColor = System.Drawing.Color.LightCoral
        Me.OptFemale.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptFemale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptFemale.Location = New System.Drawing.Point(200, 520)
        Me.OptFemale.Name = "OptFemale"
        Me.OptFemale.Size = New System.Drawing.Size(56, 16)
        Me.OptFemale.TabIndex = 22
        Me.OptFemale.Text = "Female"
        Me.OptFemale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OptFemale.Visible = False
        '
        'frmPaceBoatStudio
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(700, 545)
        Me.Controls.Add(Me.OptFemale)
        Me.Controls.Add(Me.OptMale)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BtnColorStudio)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TabBoatType)
        Me.Controls.Add(Me.TxtName)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.ctlPaceBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPaceBoatStudio"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pace Boat"
        CType(Me.NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGrSplits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabIntermediate.ResumeLayout(False)
        CType(Me.PercentPicker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabAdvanced.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabSimple.ResumeLayout(False)
        Me.TabBoatType.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
End Class
