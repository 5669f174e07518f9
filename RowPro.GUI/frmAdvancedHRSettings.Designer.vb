<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvancedHRSettings
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pnlSelections As System.Windows.Forms.Panel
    Friend WithEvents rdbDecline As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAccept As System.Windows.Forms.RadioButton
    Friend WithEvents rtbMedicalWarning As System.Windows.Forms.RichTextBox
    Friend WithEvents lblIaccept As System.Windows.Forms.Label
    Friend WithEvents lblMedicalWarning As System.Windows.Forms.Label
    Friend WithEvents nudATHR As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMaxHR As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdbMaxHR As System.Windows.Forms.RadioButton
    Friend WithEvents rdbATHR As System.Windows.Forms.RadioButton
    Friend WithEvents rdbDefaults As System.Windows.Forms.RadioButton
    Friend WithEvents ttpAdvancedHRSettings As System.Windows.Forms.ToolTip
    Friend WithEvents rdbConconi As System.Windows.Forms.RadioButton
    Friend WithEvents comTestSelector As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdvancedHRSettings))
        Me.pnlSelections = New System.Windows.Forms.Panel
        Me.rdbDecline = New System.Windows.Forms.RadioButton
        Me.rdbAccept = New System.Windows.Forms.RadioButton
        Me.rtbMedicalWarning = New System.Windows.Forms.RichTextBox
        Me.lblIaccept = New System.Windows.Forms.Label
        Me.lblMedicalWarning = New System.Windows.Forms.Label
        Me.nudATHR = New System.Windows.Forms.NumericUpDown
        Me.nudMaxHR = New System.Windows.Forms.NumericUpDown
        Me.rdbATHR = New System.Windows.Forms.RadioButton
        Me.rdbMaxHR = New System.Windows.Forms.RadioButton
        Me.rdbDefaults = New System.Windows.Forms.RadioButton
        Me.ttpAdvancedHRSettings = New System.Windows.Forms.ToolTip(Me.components)
        Me.rdbConconi = New System.Windows.Forms.RadioButton
        Me.comTestSelector = New System.Windows.Forms.ComboBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlSelections.SuspendLayout()
        CType(Me.nudATHR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxHR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlSelections
        '
        Me.pnlSelections.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSelections.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSelections.Controls.Add(Me.rdbDecline)
        Me.pnlSelections.Controls.Add(Me.rdbAccept)
        Me.pnlSelections.Controls.Add(Me.rtbMedicalWarning)
        Me.pnlSelections.Controls.Add(Me.lblIaccept)
        Me.pnlSelections.Controls.Add(Me.lblMedicalWarning)
        resources.ApplyResources(Me.pnlSelections, "pnlSelections")
        Me.pnlSelections.Name = "pnlSelections"
        '
        'rdbDecline
        '
        Me.rdbDecline.Checked = True
        resources.ApplyResources(Me.rdbDecline, "rdbDecline")
        Me.rdbDecline.ForeColor = System.Drawing.Color.White
        Me.rdbDecline.Name = "rdbDecline"
        Me.rdbDecline.TabStop = True
        '
        'rdbAccept
        '
        resources.ApplyResources(Me.rdbAccept, "rdbAccept")
        Me.rdbAccept.ForeColor = System.Drawing.Color.White
        Me.rdbAccept.Name = "rdbAccept"
        '
        'rtbMedicalWarning
        '
        Me.rtbMedicalWarning.BackColor = System.Drawing.SystemColors.Info
        Me.rtbMedicalWarning.DetectUrls = False
        resources.ApplyResources(Me.rtbMedicalWarning, "rtbMedicalWarning")
        Me.rtbMedicalWarning.HideSelection = False
        Me.rtbMedicalWarning.Name = "rtbMedicalWarning"
        Me.rtbMedicalWarning.ReadOnly = True
        Me.rtbMedicalWarning.TabStop = False
        '
        'lblIaccept
        '
        resources.ApplyResources(Me.lblIaccept, "lblIaccept")
        Me.lblIaccept.ForeColor = System.Drawing.Color.White
        Me.lblIaccept.Name = "lblIaccept"
        '
        'lblMedicalWarning
        '
        Me.lblMedicalWarning.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblMedicalWarning, "lblMedicalWarning")
        Me.lblMedicalWarning.ForeColor = System.Drawing.Color.Red
        Me.lblMedicalWarning.Name = "lblMedicalWarning"
        '
        'nudATHR
        '
        resources.ApplyResources(Me.nudATHR, "nudATHR")
        Me.nudATHR.Maximum = New Decimal(New Integer() {220, 0, 0, 0})
        Me.nudATHR.Name = "nudATHR"
        Me.ttpAdvancedHRSettings.SetToolTip(Me.nudATHR, resources.GetString("nudATHR.ToolTip"))
        Me.nudATHR.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'nudMaxHR
        '
        resources.ApplyResources(Me.nudMaxHR, "nudMaxHR")
        Me.nudMaxHR.Maximum = New Decimal(New Integer() {220, 0, 0, 0})
        Me.nudMaxHR.Name = "nudMaxHR"
        Me.ttpAdvancedHRSettings.SetToolTip(Me.nudMaxHR, resources.GetString("nudMaxHR.ToolTip"))
        Me.nudMaxHR.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'rdbATHR
        '
        resources.ApplyResources(Me.rdbATHR, "rdbATHR")
        Me.rdbATHR.Name = "rdbATHR"
        Me.ttpAdvancedHRSettings.SetToolTip(Me.rdbATHR, resources.GetString("rdbATHR.ToolTip"))
        '
        'rdbMaxHR
        '
        resources.ApplyResources(Me.rdbMaxHR, "rdbMaxHR")
        Me.rdbMaxHR.Name = "rdbMaxHR"
        Me.ttpAdvancedHRSettings.SetToolTip(Me.rdbMaxHR, resources.GetString("rdbMaxHR.ToolTip"))
        '
        'rdbDefaults
        '
        Me.rdbDefaults.Checked = True
        resources.ApplyResources(Me.rdbDefaults, "rdbDefaults")
        Me.rdbDefaults.Name = "rdbDefaults"
        Me.rdbDefaults.TabStop = True
        Me.ttpAdvancedHRSettings.SetToolTip(Me.rdbDefaults, resources.GetString("rdbDefaults.ToolTip"))
        '
        'ttpAdvancedHRSettings
        '
        resources.ApplyResources(Me.ttpAdvancedHRSettings, "ttpAdvancedHRSettings")
        '
        'rdbConconi
        '
        resources.ApplyResources(Me.rdbConconi, "rdbConconi")
        Me.rdbConconi.Name = "rdbConconi"
        Me.ttpAdvancedHRSettings.SetToolTip(Me.rdbConconi, resources.GetString("rdbConconi.ToolTip"))
        '
        'comTestSelector
        '
        Me.comTestSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comTestSelector.DropDownWidth = 208
        resources.ApplyResources(Me.comTestSelector, "comTestSelector")
        Me.comTestSelector.Name = "comTestSelector"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmAdvancedHRSettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.comTestSelector)
        Me.Controls.Add(Me.rdbConconi)
        Me.Controls.Add(Me.rdbDefaults)
        Me.Controls.Add(Me.rdbATHR)
        Me.Controls.Add(Me.rdbMaxHR)
        Me.Controls.Add(Me.nudMaxHR)
        Me.Controls.Add(Me.nudATHR)
        Me.Controls.Add(Me.pnlSelections)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Name = "frmAdvancedHRSettings"
        Me.pnlSelections.ResumeLayout(False)
        CType(Me.nudATHR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxHR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
