<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrainingPlanDayDetails
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTrainingPlanDayDetails))
        Me.LblTitle = New System.Windows.Forms.Label
        Me.PanDay = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.LblEmphasis = New System.Windows.Forms.Label
        Me.LblDetails = New System.Windows.Forms.Label
        Me.lblMentalEffort = New System.Windows.Forms.Label
        Me.LblHRBand = New System.Windows.Forms.Label
        Me.PicPattern = New System.Windows.Forms.PictureBox
        Me.LblStrokeBand = New System.Windows.Forms.Label
        Me.GrpTips = New System.Windows.Forms.GroupBox
        Me.LblTips = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblStrokeBandEasy = New System.Windows.Forms.Label
        Me.lblPaceBandEasy = New System.Windows.Forms.Label
        Me.lblHRBandEasy = New System.Windows.Forms.Label
        Me.lblPaceBand = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnPrint = New System.Windows.Forms.Button
        Me.LblWeek = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.BtnShow = New System.Windows.Forms.Button
        Me.LblPattern = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GrpTips.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblTitle
        '
        Me.LblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LblTitle.Location = New System.Drawing.Point(8, 8)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(564, 23)
        Me.LblTitle.TabIndex = 7
        Me.LblTitle.Text = "5,000m Slow Pressure"
        '
        'PanDay
        '
        Me.PanDay.BackColor = System.Drawing.SystemColors.Window
        Me.PanDay.Location = New System.Drawing.Point(590, 10)
        Me.PanDay.Name = "PanDay"
        Me.PanDay.Size = New System.Drawing.Size(80, 35)
        Me.PanDay.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label10.Location = New System.Drawing.Point(8, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 20)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Mental Effort:"
        '
        'LblEmphasis
        '
        Me.LblEmphasis.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEmphasis.Location = New System.Drawing.Point(154, 42)
        Me.LblEmphasis.Name = "LblEmphasis"
        Me.LblEmphasis.Size = New System.Drawing.Size(294, 20)
        Me.LblEmphasis.TabIndex = 1
        '
        'LblDetails
        '
        Me.LblDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDetails.ForeColor = System.Drawing.Color.Black
        Me.LblDetails.Location = New System.Drawing.Point(10, 22)
        Me.LblDetails.Name = "LblDetails"
        Me.LblDetails.Size = New System.Drawing.Size(646, 84)
        Me.LblDetails.TabIndex = 0
        Me.LblDetails.Text = "Details"
        '
        'lblMentalEffort
        '
        Me.lblMentalEffort.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMentalEffort.Location = New System.Drawing.Point(154, 64)
        Me.lblMentalEffort.Name = "lblMentalEffort"
        Me.lblMentalEffort.Size = New System.Drawing.Size(294, 20)
        Me.lblMentalEffort.TabIndex = 1
        '
        'LblHRBand
        '
        Me.LblHRBand.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHRBand.ForeColor = System.Drawing.Color.Red
        Me.LblHRBand.Location = New System.Drawing.Point(280, 52)
        Me.LblHRBand.Name = "LblHRBand"
        Me.LblHRBand.Size = New System.Drawing.Size(162, 24)
        Me.LblHRBand.TabIndex = 7
        Me.LblHRBand.Text = "130 - 144"
        Me.LblHRBand.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicPattern
        '
        Me.PicPattern.Location = New System.Drawing.Point(290, 108)
        Me.PicPattern.Name = "PicPattern"
        Me.PicPattern.Size = New System.Drawing.Size(274, 22)
        Me.PicPattern.TabIndex = 10
        Me.PicPattern.TabStop = False
        '
        'LblStrokeBand
        '
        Me.LblStrokeBand.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStrokeBand.ForeColor = System.Drawing.Color.Black
        Me.LblStrokeBand.Location = New System.Drawing.Point(112, 52)
        Me.LblStrokeBand.Name = "LblStrokeBand"
        Me.LblStrokeBand.Size = New System.Drawing.Size(162, 24)
        Me.LblStrokeBand.TabIndex = 7
        Me.LblStrokeBand.Text = "18 - 22"
        Me.LblStrokeBand.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GrpTips
        '
        Me.GrpTips.BackColor = System.Drawing.Color.Transparent
        Me.GrpTips.Controls.Add(Me.LblTips)
        Me.GrpTips.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpTips.ForeColor = System.Drawing.SystemColors.GrayText
        Me.GrpTips.Location = New System.Drawing.Point(8, 374)
        Me.GrpTips.Name = "GrpTips"
        Me.GrpTips.Size = New System.Drawing.Size(666, 116)
        Me.GrpTips.TabIndex = 5
        Me.GrpTips.TabStop = False
        Me.GrpTips.Text = "Tips"
        '
        'LblTips
        '
        Me.LblTips.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTips.ForeColor = System.Drawing.Color.Black
        Me.LblTips.Location = New System.Drawing.Point(10, 22)
        Me.LblTips.Name = "LblTips"
        Me.LblTips.Size = New System.Drawing.Size(646, 86)
        Me.LblTips.TabIndex = 3
        Me.LblTips.Text = "Tips"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.lblStrokeBandEasy)
        Me.GroupBox2.Controls.Add(Me.lblPaceBandEasy)
        Me.GroupBox2.Controls.Add(Me.lblHRBandEasy)
        Me.GroupBox2.Controls.Add(Me.LblStrokeBand)
        Me.GroupBox2.Controls.Add(Me.lblPaceBand)
        Me.GroupBox2.Controls.Add(Me.LblHRBand)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.GrayText
        Me.GroupBox2.Location = New System.Drawing.Point(8, 140)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(612, 106)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Targets"
        '
        'lblStrokeBandEasy
        '
        Me.lblStrokeBandEasy.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStrokeBandEasy.ForeColor = System.Drawing.Color.Black
        Me.lblStrokeBandEasy.Location = New System.Drawing.Point(112, 78)
        Me.lblStrokeBandEasy.Name = "lblStrokeBandEasy"
        Me.lblStrokeBandEasy.Size = New System.Drawing.Size(162, 24)
        Me.lblStrokeBandEasy.TabIndex = 10
        Me.lblStrokeBandEasy.Text = "18 - 22"
        Me.lblStrokeBandEasy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPaceBandEasy
        '
        Me.lblPaceBandEasy.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaceBandEasy.ForeColor = System.Drawing.Color.Blue
        Me.lblPaceBandEasy.Location = New System.Drawing.Point(448, 78)
        Me.lblPaceBandEasy.Name = "lblPaceBandEasy"
        Me.lblPaceBandEasy.Size = New System.Drawing.Size(162, 24)
        Me.lblPaceBandEasy.TabIndex = 9
        Me.lblPaceBandEasy.Text = "2:04 - 2:00"
        Me.lblPaceBandEasy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHRBandEasy
        '
        Me.lblHRBandEasy.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHRBandEasy.ForeColor = System.Drawing.Color.Red
        Me.lblHRBandEasy.Location = New System.Drawing.Point(280, 78)
        Me.lblHRBandEasy.Name = "lblHRBandEasy"
        Me.lblHRBandEasy.Size = New System.Drawing.Size(162, 24)
        Me.lblHRBandEasy.TabIndex = 8
        Me.lblHRBandEasy.Text = "130 - 144"
        Me.lblHRBandEasy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPaceBand
        '
        Me.lblPaceBand.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaceBand.ForeColor = System.Drawing.Color.Blue
        Me.lblPaceBand.Location = New System.Drawing.Point(448, 52)
        Me.lblPaceBand.Name = "lblPaceBand"
        Me.lblPaceBand.Size = New System.Drawing.Size(162, 24)
        Me.lblPaceBand.TabIndex = 7
        Me.lblPaceBand.Text = "2:04 - 2:00"
        Me.lblPaceBand.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LblDetails)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.GroupBox3.Location = New System.Drawing.Point(8, 258)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(666, 112)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Details"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Window
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(590, 94)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(82, 24)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel2.Location = New System.Drawing.Point(8, 32)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(568, 3)
        Me.Panel2.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label5.Location = New System.Drawing.Point(8, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Week:"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label6.Location = New System.Drawing.Point(8, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 20)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Pattern:"
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.SystemColors.Window
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(590, 60)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(82, 24)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "Print..."
        '
        'LblWeek
        '
        Me.LblWeek.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblWeek.Location = New System.Drawing.Point(154, 86)
        Me.LblWeek.Name = "LblWeek"
        Me.LblWeek.Size = New System.Drawing.Size(294, 20)
        Me.LblWeek.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label2.Location = New System.Drawing.Point(8, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Emphasis:"
        '
        'BtnShow
        '
        Me.BtnShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnShow.Location = New System.Drawing.Point(630, 196)
        Me.BtnShow.Name = "BtnShow"
        Me.BtnShow.Size = New System.Drawing.Size(42, 46)
        Me.BtnShow.TabIndex = 11
        Me.BtnShow.Tag = "524"
        Me.BtnShow.Text = "show more"
        '
        'LblPattern
        '
        Me.LblPattern.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPattern.Location = New System.Drawing.Point(154, 108)
        Me.LblPattern.Name = "LblPattern"
        Me.LblPattern.Size = New System.Drawing.Size(130, 20)
        Me.LblPattern.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label1.Location = New System.Drawing.Point(112, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(162, 24)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Stroke (spm)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label3.Location = New System.Drawing.Point(448, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 24)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Pace (/500m)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label4.Location = New System.Drawing.Point(280, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(162, 24)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "HR (bpm)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label7.Location = New System.Drawing.Point(8, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 24)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Active:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label8.Location = New System.Drawing.Point(8, 78)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 24)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Recovery:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmTrainingPlanDayDetails
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(684, 251)
        Me.Controls.Add(Me.LblPattern)
        Me.Controls.Add(Me.BtnShow)
        Me.Controls.Add(Me.PicPattern)
        Me.Controls.Add(Me.LblWeek)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.GrpTips)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblMentalEffort)
        Me.Controls.Add(Me.LblEmphasis)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PanDay)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrainingPlanDayDetails"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "Details"
        Me.GrpTips.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
