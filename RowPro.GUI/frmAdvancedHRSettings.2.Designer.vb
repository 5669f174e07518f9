<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvancedHRSettings
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAdvancedHRSettings))
        Me.pnlSelections = New System.Windows.Forms.Panel
        Me.rdbDecline = New System.Windows.Forms.RadioButton
        Me.rdbAccept = New System.Windows.Forms.RadioButton
        Me.rtbMedicalWarning = New System.Windows.Forms.RichTextBox
        Me.lblIaccept = New System.Windows.Forms.Label
        Me.lblMedicalWarning = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.nudATHR = New System.Windows.Forms.NumericUpDown
        Me.nudMaxHR = New System.Windows.Forms.NumericUpDown
        Me.rdbATHR = New System.Windows.Forms.RadioButton
        Me.rdbMaxHR = New System.Windows.Forms.RadioButton
        Me.rdbDefaults = New System.Windows.Forms.RadioButton
        Me.ttpAdvancedHRSettings = New System.Windows.Forms.ToolTip(Me.components)
        Me.rdbConconi = New System.Windows.Forms.RadioButton
        Me.comTestSelector = New System.Windows.Forms.ComboBox
        Me.pnlSelections.SuspendLayout()
        CType(Me.nudATHR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxHR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlSelections
        '
        Me.pnlSelections.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSelections.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSelections.Controls.Add(Me.rdbDecline)
        Me.pnlSelections.Controls.Add(Me.rdbAccept)
        Me.pnlSelections.Controls.Add(Me.rtbMedicalWarning)
        Me.pnlSelections.Controls.Add(Me.lblIaccept)
        Me.pnlSelections.Controls.Add(Me.lblMedicalWarning)
        Me.pnlSelections.Location = New System.Drawing.Point(10, 9)
        Me.pnlSelections.Name = "pnlSelections"
        Me.pnlSelections.Size = New System.Drawing.Size(595, 397)
        Me.pnlSelections.TabIndex = 30
        '
        'rdbDecline
        '
        Me.rdbDecline.Checked = True
        Me.rdbDecline.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbDecline.ForeColor = System.Drawing.Color.White
        Me.rdbDecline.Location = New System.Drawing.Point(137, 323)
        Me.rdbDecline.Name = "rdbDecline"
        Me.rdbDecline.Size = New System.Drawing.Size(362, 28)
        Me.rdbDecline.TabIndex = 7
        Me.rdbDecline.TabStop = True
        Me.rdbDecline.Text = "I do not accept the conditions above."
        '
        'rdbAccept
        '
        Me.rdbAccept.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAccept.ForeColor = System.Drawing.Color.White
        Me.rdbAccept.Location = New System.Drawing.Point(137, 295)
        Me.rdbAccept.Name = "rdbAccept"
        Me.rdbAccept.Size = New System.Drawing.Size(429, 28)
        Me.rdbAccept.TabIndex = 2
        Me.rdbAccept.Text = "I have read and accept the conditions above."
        '
        'rtbMedicalWarning
        '
        Me.rtbMedicalWarning.BackColor = System.Drawing.SystemColors.Info
        Me.rtbMedicalWarning.DetectUrls = False
        Me.rtbMedicalWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbMedicalWarning.HideSelection = False
        Me.rtbMedicalWarning.Location = New System.Drawing.Point(10, 46)
        Me.rtbMedicalWarning.Name = "rtbMedicalWarning"
        Me.rtbMedicalWarning.ReadOnly = True
        Me.rtbMedicalWarning.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbMedicalWarning.Size = New System.Drawing.Size(568, 240)
        Me.rtbMedicalWarning.TabIndex = 5
        Me.rtbMedicalWarning.TabStop = False
        Me.rtbMedicalWarning.Text = ""
        '
        'lblIaccept
        '
        Me.lblIaccept.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIaccept.ForeColor = System.Drawing.Color.White
        Me.lblIaccept.Location = New System.Drawing.Point(10, 365)
        Me.lblIaccept.Name = "lblIaccept"
        Me.lblIaccept.Size = New System.Drawing.Size(585, 18)
        Me.lblIaccept.TabIndex = 4
        Me.lblIaccept.Text = "You must accept the Medical Warning above before changing your HR settings."
        Me.lblIaccept.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMedicalWarning
        '
        Me.lblMedicalWarning.BackColor = System.Drawing.Color.Transparent
        Me.lblMedicalWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedicalWarning.ForeColor = System.Drawing.Color.Red
        Me.lblMedicalWarning.Location = New System.Drawing.Point(10, 9)
        Me.lblMedicalWarning.Name = "lblMedicalWarning"
        Me.lblMedicalWarning.Size = New System.Drawing.Size(326, 37)
        Me.lblMedicalWarning.TabIndex = 3
        Me.lblMedicalWarning.Text = "Important Medical Warning!"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(485, 517)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(115, 32)
        Me.btnCancel.TabIndex = 29
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Enabled = False
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(485, 471)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(115, 32)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'nudATHR
        '
        Me.nudATHR.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.nudATHR.Location = New System.Drawing.Point(173, 489)
        Me.nudATHR.Maximum = New Decimal(New Integer() {220, 0, 0, 0})
        Me.nudATHR.Name = "nudATHR"
        Me.nudATHR.Size = New System.Drawing.Size(67, 26)
        Me.nudATHR.TabIndex = 1
        Me.ttpAdvancedHRSettings.SetToolTip(Me.nudATHR, "Set your own AT HR.")
        Me.nudATHR.Value = New Decimal(New Integer() {150, 0, 0, 0})
        Me.nudATHR.Visible = False
        '
        'nudMaxHR
        '
        Me.nudMaxHR.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.nudMaxHR.Location = New System.Drawing.Point(173, 457)
        Me.nudMaxHR.Maximum = New Decimal(New Integer() {220, 0, 0, 0})
        Me.nudMaxHR.Name = "nudMaxHR"
        Me.nudMaxHR.Size = New System.Drawing.Size(67, 26)
        Me.nudMaxHR.TabIndex = 0
        Me.ttpAdvancedHRSettings.SetToolTip(Me.nudMaxHR, "Set your own Max HR.")
        Me.nudMaxHR.Value = New Decimal(New Integer() {150, 0, 0, 0})
        Me.nudMaxHR.Visible = False
        '
        'rdbATHR
        '
        Me.rdbATHR.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbATHR.Location = New System.Drawing.Point(67, 489)
        Me.rdbATHR.Name = "rdbATHR"
        Me.rdbATHR.Size = New System.Drawing.Size(106, 28)
        Me.rdbATHR.TabIndex = 33
        Me.rdbATHR.Text = "AT HR"
        Me.ttpAdvancedHRSettings.SetToolTip(Me.rdbATHR, "Allows you to set your own AT HR, if known.")
        '
        'rdbMaxHR
        '
        Me.rdbMaxHR.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbMaxHR.Location = New System.Drawing.Point(67, 457)
        Me.rdbMaxHR.Name = "rdbMaxHR"
        Me.rdbMaxHR.Size = New System.Drawing.Size(106, 28)
        Me.rdbMaxHR.TabIndex = 32
        Me.rdbMaxHR.Text = "Max HR"
        Me.ttpAdvancedHRSettings.SetToolTip(Me.rdbMaxHR, "Allows you to set your own Max HR, if known.")
        '
        'rdbDefaults
        '
        Me.rdbDefaults.Checked = True
        Me.rdbDefaults.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbDefaults.Location = New System.Drawing.Point(67, 425)
        Me.rdbDefaults.Name = "rdbDefaults"
        Me.rdbDefaults.Size = New System.Drawing.Size(269, 27)
        Me.rdbDefaults.TabIndex = 35
        Me.rdbDefaults.TabStop = True
        Me.rdbDefaults.Text = "Age Based Defaults"
        Me.ttpAdvancedHRSettings.SetToolTip(Me.rdbDefaults, "Uses the ""220 - Age"" based formula to find the Max HR.  This is the recommended a" & _
                "pproach, unless you have had your Rowing Max HR or AT HR calculated for you rece" & _
                "ntly.")
        Me.ttpAdvancedHRSettings.AutoPopDelay = 7000
        Me.ttpAdvancedHRSettings.InitialDelay = 500
        Me.ttpAdvancedHRSettings.ReshowDelay = 100
        '
        'rdbConconi
        '
        Me.rdbConconi.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbConconi.Location = New System.Drawing.Point(67, 522)
        Me.rdbConconi.Name = "rdbConconi"
        Me.rdbConconi.Size = New System.Drawing.Size(106, 27)
        Me.rdbConconi.TabIndex = 36
        Me.rdbConconi.Text = "Conconi"
        Me.ttpAdvancedHRSettings.SetToolTip(Me.rdbConconi, "Allows you to set your own AT HR, if known.")
        '
        'comTestSelector
        '
        Me.comTestSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comTestSelector.DropDownWidth = 208
        Me.comTestSelector.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comTestSelector.Location = New System.Drawing.Point(173, 522)
        Me.comTestSelector.Name = "comTestSelector"
        Me.comTestSelector.Size = New System.Drawing.Size(278, 25)
        Me.comTestSelector.TabIndex = 37
        Me.comTestSelector.Visible = False
        '
        'frmAdvancedHRSettings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(612, 561)
        Me.Controls.Add(Me.comTestSelector)
        Me.Controls.Add(Me.rdbConconi)
        Me.Controls.Add(Me.rdbDefaults)
        Me.Controls.Add(Me.rdbATHR)
        Me.Controls.Add(Me.rdbMaxHR)
        Me.Controls.Add(Me.nudMaxHR)
        Me.Controls.Add(Me.nudATHR)
        Me.Controls.Add(Me.pnlSelections)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdvancedHRSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Advanced HR Settings"
        Me.TopMost = True
        Me.pnlSelections.ResumeLayout(False)
        CType(Me.nudATHR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxHR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region
End Class
