<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uclUserSettingsTab
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnCustomSessionStudio As System.Windows.Forms.Button
    Friend WithEvents pnlCheckList As System.Windows.Forms.Panel
    Friend WithEvents ChkTrainingDet As System.Windows.Forms.CheckBox
    Friend WithEvents txtCheckList As System.Windows.Forms.TextBox
    Friend WithEvents lblCheckList As System.Windows.Forms.Label
    Friend WithEvents chkUseCheckList As System.Windows.Forms.CheckBox
    Friend WithEvents btnPaceBoatStudio As System.Windows.Forms.Button
    Friend WithEvents PanDefaults As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudAutoAdvance As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAutoAdvance As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents pnlHRMType As System.Windows.Forms.Panel
    Friend WithEvents rdbHRMOnline As System.Windows.Forms.RadioButton
    Friend WithEvents rdbHRMNone As System.Windows.Forms.RadioButton
    Friend WithEvents rdbHRMWatch As System.Windows.Forms.RadioButton
    Friend WithEvents lblHRM As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkSaveStrokes As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudInternetStartDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCustomSessionStudio = New System.Windows.Forms.Button
        Me.pnlCheckList = New System.Windows.Forms.Panel
        Me.ChkTrainingDet = New System.Windows.Forms.CheckBox
        Me.txtCheckList = New System.Windows.Forms.TextBox
        Me.lblCheckList = New System.Windows.Forms.Label
        Me.chkUseCheckList = New System.Windows.Forms.CheckBox
        Me.btnPaceBoatStudio = New System.Windows.Forms.Button
        Me.PanDefaults = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudInternetStartDelay = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudAutoAdvance = New System.Windows.Forms.NumericUpDown
        Me.lblAutoAdvance = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.pnlHRMType = New System.Windows.Forms.Panel
        Me.rdbHRMOnline = New System.Windows.Forms.RadioButton
        Me.rdbHRMNone = New System.Windows.Forms.RadioButton
        Me.rdbHRMWatch = New System.Windows.Forms.RadioButton
        Me.lblHRM = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkSaveStrokes = New System.Windows.Forms.CheckBox
        Me.pnlCheckList.SuspendLayout()
        Me.PanDefaults.SuspendLayout()
        CType(Me.nudInternetStartDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAutoAdvance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHRMType.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCustomSessionStudio
        '
        Me.btnCustomSessionStudio.BackColor = System.Drawing.Color.LightCoral
        Me.btnCustomSessionStudio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCustomSessionStudio.Location = New System.Drawing.Point(364, 252)
        Me.btnCustomSessionStudio.Name = "btnCustomSessionStudio"
        Me.btnCustomSessionStudio.Size = New System.Drawing.Size(288, 32)
        Me.btnCustomSessionStudio.TabIndex = 2
        Me.btnCustomSessionStudio.Text = "Custom Row Studio"
        '
        'pnlCheckList
        '
        Me.pnlCheckList.BackColor = System.Drawing.Color.Transparent
        Me.pnlCheckList.Controls.Add(Me.ChkTrainingDet)
        Me.pnlCheckList.Controls.Add(Me.txtCheckList)
        Me.pnlCheckList.Controls.Add(Me.lblCheckList)
        Me.pnlCheckList.Controls.Add(Me.chkUseCheckList)
        Me.pnlCheckList.Location = New System.Drawing.Point(348, 12)
        Me.pnlCheckList.Name = "pnlCheckList"
        Me.pnlCheckList.Size = New System.Drawing.Size(312, 232)
        Me.pnlCheckList.TabIndex = 1
        '
        'ChkTrainingDet
        '
        Me.ChkTrainingDet.Location = New System.Drawing.Point(32, 208)
        Me.ChkTrainingDet.Name = "ChkTrainingDet"
        Me.ChkTrainingDet.Size = New System.Drawing.Size(168, 24)
        Me.ChkTrainingDet.TabIndex = 6
        Me.ChkTrainingDet.Text = "Display Training Details"
        '
        'txtCheckList
        '
        Me.txtCheckList.Location = New System.Drawing.Point(16, 24)
        Me.txtCheckList.Multiline = True
        Me.txtCheckList.Name = "txtCheckList"
        Me.txtCheckList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCheckList.Size = New System.Drawing.Size(288, 152)
        Me.txtCheckList.TabIndex = 4
        Me.txtCheckList.Text = ""
        '
        'lblCheckList
        '
        Me.lblCheckList.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckList.Location = New System.Drawing.Point(16, 0)
        Me.lblCheckList.Name = "lblCheckList"
        Me.lblCheckList.Size = New System.Drawing.Size(200, 24)
        Me.lblCheckList.TabIndex = 18
        Me.lblCheckList.Text = "My Pre-Row Checklist:"
        '
        'chkUseCheckList
        '
        Me.chkUseCheckList.Location = New System.Drawing.Point(32, 184)
        Me.chkUseCheckList.Name = "chkUseCheckList"
        Me.chkUseCheckList.Size = New System.Drawing.Size(96, 24)
        Me.chkUseCheckList.TabIndex = 5
        Me.chkUseCheckList.Text = "Use Checklist"
        '
        'btnPaceBoatStudio
        '
        Me.btnPaceBoatStudio.BackColor = System.Drawing.Color.LightCoral
        Me.btnPaceBoatStudio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPaceBoatStudio.Location = New System.Drawing.Point(364, 300)
        Me.btnPaceBoatStudio.Name = "btnPaceBoatStudio"
        Me.btnPaceBoatStudio.Size = New System.Drawing.Size(288, 32)
        Me.btnPaceBoatStudio.TabIndex = 3
        Me.btnPaceBoatStudio.Text = "Pace Boat Studio"
        '
        'PanDefaults
        '
        Me.PanDefaults.BackColor = System.Drawing.Color.Transparent
        Me.PanDefaults.Controls.Add(Me.Label5)
        Me.PanDefaults.Controls.Add(Me.Label4)
        Me.PanDefaults.Controls.Add(Me.nudInternetStartDelay)
        Me.PanDefaults.Controls.Add(Me.Label3)
        Me.PanDefaults.Controls.Add(Me.Label2)
        Me.PanDefaults.Controls.Add(Me.Label1)
        Me.PanDefaults.Controls.Add(Me.nudAutoAdvance)
        Me.PanDefaults.Controls.Add(Me.lblAutoAdvance)
        Me.PanDefaults.Controls.Add(Me.Label34)
        Me.PanDefaults.Controls.Add(Me.pnlHRMType)
        Me.PanDefaults.Controls.Add(Me.lblHRM)
        Me.PanDefaults.Controls.Add(Me.Label11)
        Me.PanDefaults.Controls.Add(Me.chkSaveStrokes)
        Me.PanDefaults.Location = New System.Drawing.Point(12, 12)
        Me.PanDefaults.Name = "PanDefaults"
        Me.PanDefaults.Size = New System.Drawing.Size(328, 328)
        Me.PanDefaults.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(120, 224)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(216, 16)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "(set to 0 if you do not want delay the start)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(168, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "seconds"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudInternetStartDelay
        '
        Me.nudInternetStartDelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudInternetStartDelay.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudInternetStartDelay.Location = New System.Drawing.Point(120, 196)
        Me.nudInternetStartDelay.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudInternetStartDelay.Name = "nudInternetStartDelay"
        Me.nudInternetStartDelay.Size = New System.Drawing.Size(44, 23)
        Me.nudInternetStartDelay.TabIndex = 3
        Me.nudInternetStartDelay.Tag = ""
        Me.nudInternetStartDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudInternetStartDelay.Value = New Decimal(New Integer() {59, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Internet Start Delay:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(120, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(216, 16)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "(set to 0 if you do not want Auto Advance)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(168, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "seconds"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudAutoAdvance
        '
        Me.nudAutoAdvance.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAutoAdvance.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudAutoAdvance.Location = New System.Drawing.Point(120, 140)
        Me.nudAutoAdvance.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudAutoAdvance.Name = "nudAutoAdvance"
        Me.nudAutoAdvance.Size = New System.Drawing.Size(44, 23)
        Me.nudAutoAdvance.TabIndex = 2
        Me.nudAutoAdvance.Tag = ""
        Me.nudAutoAdvance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudAutoAdvance.Value = New Decimal(New Integer() {59, 0, 0, 0})
        '
        'lblAutoAdvance
        '
        Me.lblAutoAdvance.Location = New System.Drawing.Point(16, 144)
        Me.lblAutoAdvance.Name = "lblAutoAdvance"
        Me.lblAutoAdvance.Size = New System.Drawing.Size(80, 16)
        Me.lblAutoAdvance.TabIndex = 22
        Me.lblAutoAdvance.Text = "Auto Advance:"
        Me.lblAutoAdvance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(16, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(192, 24)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "My Heartrate Monitor"
        '
        'pnlHRMType
        '
        Me.pnlHRMType.Controls.Add(Me.rdbHRMOnline)
        Me.pnlHRMType.Controls.Add(Me.rdbHRMNone)
        Me.pnlHRMType.Controls.Add(Me.rdbHRMWatch)
        Me.pnlHRMType.Location = New System.Drawing.Point(128, 32)
        Me.pnlHRMType.Name = "pnlHRMType"
        Me.pnlHRMType.Size = New System.Drawing.Size(200, 24)
        Me.pnlHRMType.TabIndex = 0
        '
        'rdbHRMOnline
        '
        Me.rdbHRMOnline.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbHRMOnline.Location = New System.Drawing.Point(128, 0)
        Me.rdbHRMOnline.Name = "rdbHRMOnline"
        Me.rdbHRMOnline.Size = New System.Drawing.Size(64, 24)
        Me.rdbHRMOnline.TabIndex = 2
        Me.rdbHRMOnline.Text = "Online"
        '
        'rdbHRMNone
        '
        Me.rdbHRMNone.Checked = True
        Me.rdbHRMNone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbHRMNone.Location = New System.Drawing.Point(8, 0)
        Me.rdbHRMNone.Name = "rdbHRMNone"
        Me.rdbHRMNone.Size = New System.Drawing.Size(48, 24)
        Me.rdbHRMNone.TabIndex = 0
        Me.rdbHRMNone.TabStop = True
        Me.rdbHRMNone.Text = "None"
        '
        'rdbHRMWatch
        '
        Me.rdbHRMWatch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbHRMWatch.Location = New System.Drawing.Point(64, 0)
        Me.rdbHRMWatch.Name = "rdbHRMWatch"
        Me.rdbHRMWatch.Size = New System.Drawing.Size(64, 24)
        Me.rdbHRMWatch.TabIndex = 1
        Me.rdbHRMWatch.Text = "Watch"
        '
        'lblHRM
        '
        Me.lblHRM.Location = New System.Drawing.Point(16, 32)
        Me.lblHRM.Name = "lblHRM"
        Me.lblHRM.Size = New System.Drawing.Size(88, 16)
        Me.lblHRM.TabIndex = 1
        Me.lblHRM.Text = "HRM Type:"
        Me.lblHRM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(184, 24)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "My Session Defaults"
        '
        'chkSaveStrokes
        '
        Me.chkSaveStrokes.Location = New System.Drawing.Point(16, 104)
        Me.chkSaveStrokes.Name = "chkSaveStrokes"
        Me.chkSaveStrokes.Size = New System.Drawing.Size(272, 24)
        Me.chkSaveStrokes.TabIndex = 1
        Me.chkSaveStrokes.Text = "Save Strokes by Default (excludes Just Rows)"
        '
        'uclUserSettingsTab
        '
        Me.Controls.Add(Me.btnCustomSessionStudio)
        Me.Controls.Add(Me.pnlCheckList)
        Me.Controls.Add(Me.btnPaceBoatStudio)
        Me.Controls.Add(Me.PanDefaults)
        Me.Name = "uclUserSettingsTab"
        Me.Size = New System.Drawing.Size(672, 352)
        Me.pnlCheckList.ResumeLayout(False)
        Me.PanDefaults.ResumeLayout(False)
        CType(Me.nudInternetStartDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAutoAdvance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHRMType.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
