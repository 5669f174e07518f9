Option Explicit On 

Partial Public Class frmRowingLogManual

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents dtpRowDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTimeHH As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeMM As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeSS As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeD As System.Windows.Forms.TextBox
    Friend WithEvents txtMetres As System.Windows.Forms.TextBox
    Friend WithEvents txtCalories As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtPaceD As System.Windows.Forms.TextBox
    Friend WithEvents txtPaceSS As System.Windows.Forms.TextBox
    Friend WithEvents txtPaceM As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtWarmUp As System.Windows.Forms.TextBox
    Friend WithEvents txtWarmDown As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents BtnFill As System.Windows.Forms.Button
    Friend WithEvents BtnDown As System.Windows.Forms.Button
    Friend WithEvents BtnUp As System.Windows.Forms.Button
    Friend WithEvents BtnRemove As System.Windows.Forms.Button
    Friend WithEvents DGrSplits As System.Windows.Forms.DataGrid
    Friend WithEvents BtnInsert As System.Windows.Forms.Button
    Friend WithEvents TxtFormat As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents comType As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRowingLogManual))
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
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'btnAdd
        '
        Me.btnAdd.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'txtPaceD
        '
        resources.ApplyResources(Me.txtPaceD, "txtPaceD")
        Me.txtPaceD.Name = "txtPaceD"
        '
        'txtPaceM
        '
        resources.ApplyResources(Me.txtPaceM, "txtPaceM")
        Me.txtPaceM.Name = "txtPaceM"
        '
        'txtPaceSS
        '
        resources.ApplyResources(Me.txtPaceSS, "txtPaceSS")
        Me.txtPaceSS.Name = "txtPaceSS"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtTimeD
        '
        resources.ApplyResources(Me.txtTimeD, "txtTimeD")
        Me.txtTimeD.Name = "txtTimeD"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtTimeSS
        '
        resources.ApplyResources(Me.txtTimeSS, "txtTimeSS")
        Me.txtTimeSS.Name = "txtTimeSS"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'txtTimeHH
        '
        resources.ApplyResources(Me.txtTimeHH, "txtTimeHH")
        Me.txtTimeHH.Name = "txtTimeHH"
        '
        'txtMetres
        '
        resources.ApplyResources(Me.txtMetres, "txtMetres")
        Me.txtMetres.Name = "txtMetres"
        Me.txtMetres.Tag = "0"
        '
        'dtpRowDate
        '
        resources.ApplyResources(Me.dtpRowDate, "dtpRowDate")
        Me.dtpRowDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRowDate.Name = "dtpRowDate"
        Me.dtpRowDate.Value = New Date(1950, 1, 1, 0, 0, 0, 0)
        '
        'txtTimeMM
        '
        resources.ApplyResources(Me.txtTimeMM, "txtTimeMM")
        Me.txtTimeMM.Name = "txtTimeMM"
        '
        'txtCalories
        '
        resources.ApplyResources(Me.txtCalories, "txtCalories")
        Me.txtCalories.Name = "txtCalories"
        Me.txtCalories.Tag = "0"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'txtWarmUp
        '
        resources.ApplyResources(Me.txtWarmUp, "txtWarmUp")
        Me.txtWarmUp.Name = "txtWarmUp"
        Me.txtWarmUp.Tag = "0"
        '
        'txtWarmDown
        '
        resources.ApplyResources(Me.txtWarmDown, "txtWarmDown")
        Me.txtWarmDown.Name = "txtWarmDown"
        Me.txtWarmDown.Tag = "0"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'DGrSplits
        '
        Me.DGrSplits.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGrSplits.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGrSplits.CaptionVisible = False
        Me.DGrSplits.DataMember = ""
        Me.DGrSplits.HeaderForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.DGrSplits, "DGrSplits")
        Me.DGrSplits.Name = "DGrSplits"
        Me.DGrSplits.ReadOnly = True
        '
        'BtnFill
        '
        resources.ApplyResources(Me.BtnFill, "BtnFill")
        Me.BtnFill.Name = "BtnFill"
        '
        'BtnDown
        '
        resources.ApplyResources(Me.BtnDown, "BtnDown")
        Me.BtnDown.Name = "BtnDown"
        '
        'BtnUp
        '
        resources.ApplyResources(Me.BtnUp, "BtnUp")
        Me.BtnUp.Name = "BtnUp"
        '
        'BtnInsert
        '
        resources.ApplyResources(Me.BtnInsert, "BtnInsert")
        Me.BtnInsert.Name = "BtnInsert"
        '
        'BtnRemove
        '
        resources.ApplyResources(Me.BtnRemove, "BtnRemove")
        Me.BtnRemove.Name = "BtnRemove"
        '
        'TxtFormat
        '
        resources.ApplyResources(Me.TxtFormat, "TxtFormat")
        Me.TxtFormat.Name = "TxtFormat"
        Me.TxtFormat.Tag = "0"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'comType
        '
        Me.comType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.comType, "comType")
        Me.comType.Name = "comType"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'frmRowingLogManual
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btnClose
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
        Me.Name = "frmRowingLogManual"
        CType(Me.DGrSplits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
