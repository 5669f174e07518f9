<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrainingPlanDayDetails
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

    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents LblTips As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LblDetails As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblWeekLabel As System.Windows.Forms.Label
    Friend WithEvents lblPatternLabel As System.Windows.Forms.Label
    Friend WithEvents lblMentalEffortLabel As System.Windows.Forms.Label
    Friend WithEvents LblEmphasis As System.Windows.Forms.Label
    Friend WithEvents lblEmphasisLabel As System.Windows.Forms.Label
    Friend WithEvents lblMentalEffort As System.Windows.Forms.Label
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents LblHRBand As System.Windows.Forms.Label
    Friend WithEvents lblPaceBand As System.Windows.Forms.Label
    Friend WithEvents LblStrokeBand As System.Windows.Forms.Label
    Friend WithEvents LblWeek As System.Windows.Forms.Label
    Friend WithEvents PanDay As System.Windows.Forms.Panel
    Friend WithEvents BtnShow As System.Windows.Forms.Button
    Friend WithEvents GrpTips As System.Windows.Forms.GroupBox
    Friend WithEvents PicPattern As System.Windows.Forms.PictureBox
    Friend WithEvents LblPattern As System.Windows.Forms.Label
    Friend WithEvents lblStrokeBandEasy As System.Windows.Forms.Label
    Friend WithEvents lblPaceBandEasy As System.Windows.Forms.Label
    Friend WithEvents lblHRBandEasy As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblActiveLabel As System.Windows.Forms.Label
    Friend WithEvents tmrCountdown As System.Windows.Forms.Timer
    Friend WithEvents lblRecoveryLabel As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrainingPlanDayDetails))
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.PanDay = New System.Windows.Forms.Panel()
        Me.lblMentalEffortLabel = New System.Windows.Forms.Label()
        Me.LblEmphasis = New System.Windows.Forms.Label()
        Me.LblDetails = New System.Windows.Forms.Label()
        Me.lblMentalEffort = New System.Windows.Forms.Label()
        Me.LblHRBand = New System.Windows.Forms.Label()
        Me.PicPattern = New System.Windows.Forms.PictureBox()
        Me.LblStrokeBand = New System.Windows.Forms.Label()
        Me.GrpTips = New System.Windows.Forms.GroupBox()
        Me.LblTips = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblRecoveryLabel = New System.Windows.Forms.Label()
        Me.lblActiveLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblStrokeBandEasy = New System.Windows.Forms.Label()
        Me.lblPaceBandEasy = New System.Windows.Forms.Label()
        Me.lblHRBandEasy = New System.Windows.Forms.Label()
        Me.lblPaceBand = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblWeekLabel = New System.Windows.Forms.Label()
        Me.lblPatternLabel = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.LblWeek = New System.Windows.Forms.Label()
        Me.lblEmphasisLabel = New System.Windows.Forms.Label()
        Me.BtnShow = New System.Windows.Forms.Button()
        Me.LblPattern = New System.Windows.Forms.Label()
        Me.tmrCountdown = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PicPattern, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpTips.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        resources.ApplyResources(Me.LblTitle, "LblTitle")
        Me.LblTitle.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LblTitle.Name = "LblTitle"
        Me.PanDay.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.PanDay, "PanDay")
        Me.PanDay.Name = "PanDay"
        resources.ApplyResources(Me.lblMentalEffortLabel, "lblMentalEffortLabel")
        Me.lblMentalEffortLabel.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblMentalEffortLabel.Name = "lblMentalEffortLabel"
        resources.ApplyResources(Me.LblEmphasis, "LblEmphasis")
        Me.LblEmphasis.Name = "LblEmphasis"
        resources.ApplyResources(Me.LblDetails, "LblDetails")
        Me.LblDetails.ForeColor = System.Drawing.Color.Black
        Me.LblDetails.Name = "LblDetails"
        resources.ApplyResources(Me.lblMentalEffort, "lblMentalEffort")
        Me.lblMentalEffort.Name = "lblMentalEffort"
        resources.ApplyResources(Me.LblHRBand, "LblHRBand")
        Me.LblHRBand.ForeColor = System.Drawing.Color.Red
        Me.LblHRBand.Name = "LblHRBand"
        resources.ApplyResources(Me.PicPattern, "PicPattern")
        Me.PicPattern.Name = "PicPattern"
        Me.PicPattern.TabStop = False
        resources.ApplyResources(Me.LblStrokeBand, "LblStrokeBand")
        Me.LblStrokeBand.ForeColor = System.Drawing.Color.Black
        Me.LblStrokeBand.Name = "LblStrokeBand"
        Me.GrpTips.BackColor = System.Drawing.Color.Transparent
        Me.GrpTips.Controls.Add(Me.LblTips)
        resources.ApplyResources(Me.GrpTips, "GrpTips")
        Me.GrpTips.ForeColor = System.Drawing.SystemColors.GrayText
        Me.GrpTips.Name = "GrpTips"
        Me.GrpTips.TabStop = False
        resources.ApplyResources(Me.LblTips, "LblTips")
        Me.LblTips.ForeColor = System.Drawing.Color.Black
        Me.LblTips.Name = "LblTips"
        Me.GroupBox2.Controls.Add(Me.lblRecoveryLabel)
        Me.GroupBox2.Controls.Add(Me.lblActiveLabel)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.lblStrokeBandEasy)
        Me.GroupBox2.Controls.Add(Me.lblPaceBandEasy)
        Me.GroupBox2.Controls.Add(Me.lblHRBandEasy)
        Me.GroupBox2.Controls.Add(Me.LblStrokeBand)
        Me.GroupBox2.Controls.Add(Me.lblPaceBand)
        Me.GroupBox2.Controls.Add(Me.LblHRBand)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.GrayText
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        resources.ApplyResources(Me.lblRecoveryLabel, "lblRecoveryLabel")
        Me.lblRecoveryLabel.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblRecoveryLabel.Name = "lblRecoveryLabel"
        resources.ApplyResources(Me.lblActiveLabel, "lblActiveLabel")
        Me.lblActiveLabel.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblActiveLabel.Name = "lblActiveLabel"
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label1.Name = "Label1"
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label3.Name = "Label3"
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label4.Name = "Label4"
        resources.ApplyResources(Me.lblStrokeBandEasy, "lblStrokeBandEasy")
        Me.lblStrokeBandEasy.ForeColor = System.Drawing.Color.Black
        Me.lblStrokeBandEasy.Name = "lblStrokeBandEasy"
        resources.ApplyResources(Me.lblPaceBandEasy, "lblPaceBandEasy")
        Me.lblPaceBandEasy.ForeColor = System.Drawing.Color.Blue
        Me.lblPaceBandEasy.Name = "lblPaceBandEasy"
        resources.ApplyResources(Me.lblHRBandEasy, "lblHRBandEasy")
        Me.lblHRBandEasy.ForeColor = System.Drawing.Color.Red
        Me.lblHRBandEasy.Name = "lblHRBandEasy"
        resources.ApplyResources(Me.lblPaceBand, "lblPaceBand")
        Me.lblPaceBand.ForeColor = System.Drawing.Color.Blue
        Me.lblPaceBand.Name = "lblPaceBand"
        Me.GroupBox3.Controls.Add(Me.LblDetails)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        Me.btnClose.BackColor = System.Drawing.SystemColors.Window
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = False
        Me.Panel2.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        resources.ApplyResources(Me.lblWeekLabel, "lblWeekLabel")
        Me.lblWeekLabel.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblWeekLabel.Name = "lblWeekLabel"
        resources.ApplyResources(Me.lblPatternLabel, "lblPatternLabel")
        Me.lblPatternLabel.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblPatternLabel.Name = "lblPatternLabel"
        Me.btnPrint.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.UseVisualStyleBackColor = False
        resources.ApplyResources(Me.LblWeek, "LblWeek")
        Me.LblWeek.Name = "LblWeek"
        resources.ApplyResources(Me.lblEmphasisLabel, "lblEmphasisLabel")
        Me.lblEmphasisLabel.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblEmphasisLabel.Name = "lblEmphasisLabel"
        resources.ApplyResources(Me.BtnShow, "BtnShow")
        Me.BtnShow.Name = "BtnShow"
        Me.BtnShow.Tag = "529"
        resources.ApplyResources(Me.LblPattern, "LblPattern")
        Me.LblPattern.Name = "LblPattern"
        Me.tmrCountdown.Interval = 1000
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.LblPattern)
        Me.Controls.Add(Me.BtnShow)
        Me.Controls.Add(Me.PicPattern)
        Me.Controls.Add(Me.LblWeek)
        Me.Controls.Add(Me.lblPatternLabel)
        Me.Controls.Add(Me.lblWeekLabel)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.GrpTips)
        Me.Controls.Add(Me.lblMentalEffortLabel)
        Me.Controls.Add(Me.lblMentalEffort)
        Me.Controls.Add(Me.LblEmphasis)
        Me.Controls.Add(Me.lblEmphasisLabel)
        Me.Controls.Add(Me.PanDay)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTrainingPlanDayDetails"
        Me.Tag = ""
        CType(Me.PicPattern, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpTips.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
