Partial Class frmRowingLogManual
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRowingLogManual))
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnAdd = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtPaceD = New System.Windows.Forms.TextBox
        Me.txtPaceM = New System.Windows.Forms.TextBox
        Me.txtPaceSS = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTimeD = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTimeSS = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtTimeHH = New System.Windows.Forms.TextBox
        Me.txtMetres = New System.Windows.Forms.TextBox
        Me.dtpRowDate = New System.Windows.Forms.DateTimePicker
        Me.txtTimeMM = New System.Windows.Forms.TextBox
        Me.txtCalories = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtWarmUp = New System.Windows.Forms.TextBox
        Me.txtWarmDown = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.DGrSplits = New System.Windows.Forms.DataGrid
        Me.BtnFill = New System.Windows.Forms.Button
        Me.BtnDown = New System.Windows.Forms.Button
        Me.BtnUp = New System.Windows.Forms.Button
        Me.BtnInsert = New System.Windows.Forms.Button
        Me.BtnRemove = New System.Windows.Forms.Button
        Me.TxtFormat = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.comType = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        CType(Me.DGrSplits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(368, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 24)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "."
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(384, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 16)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "d"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAdd
        '
        Me.btnAdd.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnAdd.Enabled = False
        Me.btnAdd.Location = New System.Drawing.Point(552, 240)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(80, 24)
        Me.btnAdd.TabIndex = 13
        Me.btnAdd.Text = "Add Row"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(336, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 24)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = ":"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(172, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 24)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = ":"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(140, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 24)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = ":"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(352, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 16)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "ss"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(204, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 24)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPaceD
        '
        Me.txtPaceD.AutoSize = False
        Me.txtPaceD.Location = New System.Drawing.Point(384, 48)
        Me.txtPaceD.MaxLength = 1
        Me.txtPaceD.Name = "txtPaceD"
        Me.txtPaceD.Size = New System.Drawing.Size(16, 20)
        Me.txtPaceD.TabIndex = 8
        Me.txtPaceD.Text = "0"
        Me.txtPaceD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPaceD.WordWrap = False
        '
        'txtPaceM
        '
        Me.txtPaceM.AutoSize = False
        Me.txtPaceM.Location = New System.Drawing.Point(328, 48)
        Me.txtPaceM.MaxLength = 1
        Me.txtPaceM.Name = "txtPaceM"
        Me.txtPaceM.Size = New System.Drawing.Size(16, 20)
        Me.txtPaceM.TabIndex = 6
        Me.txtPaceM.Text = "0"
        Me.txtPaceM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPaceM.WordWrap = False
        '
        'txtPaceSS
        '
        Me.txtPaceSS.AutoSize = False
        Me.txtPaceSS.Location = New System.Drawing.Point(352, 48)
        Me.txtPaceSS.MaxLength = 2
        Me.txtPaceSS.Name = "txtPaceSS"
        Me.txtPaceSS.Size = New System.Drawing.Size(24, 20)
        Me.txtPaceSS.TabIndex = 7
        Me.txtPaceSS.Text = "00"
        Me.txtPaceSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPaceSS.WordWrap = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(188, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 16)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "ss"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(220, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 16)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "d"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(640, 240)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 24)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "Close"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Date"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(412, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Cals"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(116, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "hh"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(156, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 16)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "mm"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTimeD
        '
        Me.txtTimeD.AutoSize = False
        Me.txtTimeD.Location = New System.Drawing.Point(220, 48)
        Me.txtTimeD.MaxLength = 1
        Me.txtTimeD.Name = "txtTimeD"
        Me.txtTimeD.Size = New System.Drawing.Size(16, 20)
        Me.txtTimeD.TabIndex = 4
        Me.txtTimeD.Text = "0"
        Me.txtTimeD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTimeD.WordWrap = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(252, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Meters"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(328, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Avg. Pace"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(128, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Time"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTimeSS
        '
        Me.txtTimeSS.AutoSize = False
        Me.txtTimeSS.Location = New System.Drawing.Point(188, 48)
        Me.txtTimeSS.MaxLength = 2
        Me.txtTimeSS.Name = "txtTimeSS"
        Me.txtTimeSS.Size = New System.Drawing.Size(24, 20)
        Me.txtTimeSS.TabIndex = 3
        Me.txtTimeSS.Text = "00"
        Me.txtTimeSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTimeSS.WordWrap = False
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(328, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 16)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "m"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTimeHH
        '
        Me.txtTimeHH.AutoSize = False
        Me.txtTimeHH.Location = New System.Drawing.Point(116, 48)
        Me.txtTimeHH.MaxLength = 3
        Me.txtTimeHH.Name = "txtTimeHH"
        Me.txtTimeHH.Size = New System.Drawing.Size(32, 20)
        Me.txtTimeHH.TabIndex = 1
        Me.txtTimeHH.Text = "0"
        Me.txtTimeHH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTimeHH.WordWrap = False
        '
        'txtMetres
        '
        Me.txtMetres.AutoSize = False
        Me.txtMetres.Location = New System.Drawing.Point(248, 48)
        Me.txtMetres.MaxLength = 7
        Me.txtMetres.Name = "txtMetres"
        Me.txtMetres.Size = New System.Drawing.Size(72, 20)
        Me.txtMetres.TabIndex = 5
        Me.txtMetres.Tag = "0"
        Me.txtMetres.Text = "0"
        Me.txtMetres.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMetres.WordWrap = False
        '
        'dtpRowDate
        '
        Me.dtpRowDate.CustomFormat = "d MMM yyyy"
        Me.dtpRowDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRowDate.Location = New System.Drawing.Point(16, 48)
        Me.dtpRowDate.Name = "dtpRowDate"
        Me.dtpRowDate.Size = New System.Drawing.Size(96, 20)
        Me.dtpRowDate.TabIndex = 0
        Me.dtpRowDate.Value = New Date(1950, 1, 1, 0, 0, 0, 0)
        '
        'txtTimeMM
        '
        Me.txtTimeMM.AutoSize = False
        Me.txtTimeMM.Location = New System.Drawing.Point(156, 48)
        Me.txtTimeMM.MaxLength = 2
        Me.txtTimeMM.Name = "txtTimeMM"
        Me.txtTimeMM.Size = New System.Drawing.Size(24, 20)
        Me.txtTimeMM.TabIndex = 2
        Me.txtTimeMM.Text = "00"
        Me.txtTimeMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTimeMM.WordWrap = False
        '
        'txtCalories
        '
        Me.txtCalories.AutoSize = False
        Me.txtCalories.Location = New System.Drawing.Point(412, 48)
        Me.txtCalories.MaxLength = 5
        Me.txtCalories.Name = "txtCalories"
        Me.txtCalories.Size = New System.Drawing.Size(36, 20)
        Me.txtCalories.TabIndex = 9
        Me.txtCalories.Tag = "0"
        Me.txtCalories.Text = "0"
        Me.txtCalories.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCalories.WordWrap = False
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(484, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(44, 16)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "Warm"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtWarmUp
        '
        Me.txtWarmUp.AutoSize = False
        Me.txtWarmUp.Location = New System.Drawing.Point(460, 48)
        Me.txtWarmUp.MaxLength = 7
        Me.txtWarmUp.Name = "txtWarmUp"
        Me.txtWarmUp.Size = New System.Drawing.Size(36, 20)
        Me.txtWarmUp.TabIndex = 10
        Me.txtWarmUp.Tag = "0"
        Me.txtWarmUp.Text = "0"
        Me.txtWarmUp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtWarmUp.WordWrap = False
        '
        'txtWarmDown
        '
        Me.txtWarmDown.AutoSize = False
        Me.txtWarmDown.Location = New System.Drawing.Point(504, 48)
        Me.txtWarmDown.MaxLength = 7
        Me.txtWarmDown.Name = "txtWarmDown"
        Me.txtWarmDown.Size = New System.Drawing.Size(36, 20)
        Me.txtWarmDown.TabIndex = 11
        Me.txtWarmDown.Tag = "0"
        Me.txtWarmDown.Text = "0"
        Me.txtWarmDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtWarmDown.WordWrap = False
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(504, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(36, 16)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "Down"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(464, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(28, 16)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "Up"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGrSplits
        '
        Me.DGrSplits.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGrSplits.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGrSplits.CaptionVisible = False
        Me.DGrSplits.DataMember = ""
        Me.DGrSplits.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DGrSplits.Location = New System.Drawing.Point(56, 84)
        Me.DGrSplits.Name = "DGrSplits"
        Me.DGrSplits.ReadOnly = True
        Me.DGrSplits.Size = New System.Drawing.Size(528, 132)
        Me.DGrSplits.TabIndex = 15
        '
        'BtnFill
        '
        Me.BtnFill.Enabled = False
        Me.BtnFill.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnFill.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFill.Location = New System.Drawing.Point(592, 152)
        Me.BtnFill.Name = "BtnFill"
        Me.BtnFill.Size = New System.Drawing.Size(80, 24)
        Me.BtnFill.TabIndex = 20
        Me.BtnFill.Text = "Fill Down"
        '
        'BtnDown
        '
        Me.BtnDown.Enabled = False
        Me.BtnDown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDown.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDown.Location = New System.Drawing.Point(640, 192)
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.Size = New System.Drawing.Size(80, 24)
        Me.BtnDown.TabIndex = 17
        Me.BtnDown.Text = "Down"
        Me.BtnDown.Visible = False
        '
        'BtnUp
        '
        Me.BtnUp.Enabled = False
        Me.BtnUp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnUp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUp.Location = New System.Drawing.Point(648, 176)
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Size = New System.Drawing.Size(80, 24)
        Me.BtnUp.TabIndex = 16
        Me.BtnUp.Text = "Up"
        Me.BtnUp.Visible = False
        '
        'BtnInsert
        '
        Me.BtnInsert.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnInsert.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnInsert.Location = New System.Drawing.Point(592, 88)
        Me.BtnInsert.Name = "BtnInsert"
        Me.BtnInsert.Size = New System.Drawing.Size(80, 24)
        Me.BtnInsert.TabIndex = 18
        Me.BtnInsert.Text = "Add Split"
        '
        'BtnRemove
        '
        Me.BtnRemove.Enabled = False
        Me.BtnRemove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnRemove.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRemove.Location = New System.Drawing.Point(592, 120)
        Me.BtnRemove.Name = "BtnRemove"
        Me.BtnRemove.Size = New System.Drawing.Size(80, 24)
        Me.BtnRemove.TabIndex = 19
        Me.BtnRemove.Text = "Remove Split"
        '
        'TxtFormat
        '
        Me.TxtFormat.AutoSize = False
        Me.TxtFormat.Location = New System.Drawing.Point(552, 48)
        Me.TxtFormat.MaxLength = 20
        Me.TxtFormat.Name = "TxtFormat"
        Me.TxtFormat.Size = New System.Drawing.Size(72, 20)
        Me.TxtFormat.TabIndex = 12
        Me.TxtFormat.Tag = "0"
        Me.TxtFormat.Text = ""
        Me.TxtFormat.WordWrap = False
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(552, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 16)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "Format"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(632, 32)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 16)
        Me.Label22.TabIndex = 24
        Me.Label22.Text = "Type"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'comType
        '
        Me.comType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comType.Location = New System.Drawing.Point(632, 48)
        Me.comType.Name = "comType"
        Me.comType.Size = New System.Drawing.Size(88, 21)
        Me.comType.TabIndex = 23
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label23.Location = New System.Drawing.Point(16, 224)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(704, 2)
        Me.Label23.TabIndex = 25
        '
        'frmRowingLogManual
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(730, 271)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.comType)
        Me.Controls.Add(Me.TxtFormat)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.BtnFill)
        Me.Controls.Add(Me.BtnDown)
        Me.Controls.Add(Me.BtnUp)
        Me.Controls.Add(Me.BtnInsert)
        Me.Controls.Add(Me.BtnRemove)
        Me.Controls.Add(Me.DGrSplits)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtWarmDown)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtWarmUp)
        Me.Controls.Add(Me.txtPaceM)
        Me.Controls.Add(Me.txtPaceD)
        Me.Controls.Add(Me.txtPaceSS)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtCalories)
        Me.Controls.Add(Me.txtMetres)
        Me.Controls.Add(Me.txtTimeD)
        Me.Controls.Add(Me.txtTimeSS)
        Me.Controls.Add(Me.txtTimeMM)
        Me.Controls.Add(Me.txtTimeHH)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpRowDate)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRowingLogManual"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Rowing Log Manual Entry"
        Me.TopMost = True
        CType(Me.DGrSplits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
