<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActivationWizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents rdbActivate As System.Windows.Forms.RadioButton
    Friend WithEvents rdbEvaluate As System.Windows.Forms.RadioButton
    Friend WithEvents lblActivate As System.Windows.Forms.Label
    Friend WithEvents lblEvaluate As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents pnlWelcome As System.Windows.Forms.Panel
    Friend WithEvents pnlMethod As System.Windows.Forms.Panel
    Friend WithEvents lblManual As System.Windows.Forms.Label
    Friend WithEvents lblOnline As System.Windows.Forms.Label
    Friend WithEvents rdbManual As System.Windows.Forms.RadioButton
    Friend WithEvents rdbOnline As System.Windows.Forms.RadioButton
    Friend WithEvents txtEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblEmailAddress As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblDeactivate As System.Windows.Forms.Label
    Friend WithEvents rdbDeactivate As System.Windows.Forms.RadioButton
    Friend WithEvents lblExtendEvaluation As System.Windows.Forms.Label
    Friend WithEvents rdbExtendEvaluation As System.Windows.Forms.RadioButton
    Friend WithEvents pnlConfirmation As System.Windows.Forms.Panel
    Friend WithEvents lblRemaining As System.Windows.Forms.Label
    Friend WithEvents lblTriesLeft As System.Windows.Forms.Label
    Friend WithEvents lblConfirmationHeader As System.Windows.Forms.Label
    Friend WithEvents chkRemember As System.Windows.Forms.CheckBox
    Friend WithEvents lblWelcomeText As System.Windows.Forms.Label
    Friend WithEvents lblWelcomeHeader As System.Windows.Forms.Label
    Friend WithEvents btnExecute As System.Windows.Forms.Button
    Friend WithEvents ucLicenseCertificate As Rowpro.GUI.ucLicenseCertificate
    Friend WithEvents pnlOnline As System.Windows.Forms.Panel
    Friend WithEvents pnlManual As System.Windows.Forms.Panel
    Friend WithEvents txtLicensedTo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSerialNo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSerialNo1 As System.Windows.Forms.TextBox
    Friend WithEvents txtProductKey2 As System.Windows.Forms.TextBox
    Friend WithEvents txtProductKey1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblOnlineHeader As System.Windows.Forms.Label
    Friend WithEvents lblManualHeader As System.Windows.Forms.Label
    Friend WithEvents picAlert As System.Windows.Forms.Label
    Friend WithEvents lblConfirmationText As System.Windows.Forms.Label
    Friend WithEvents lblMethodHeader As System.Windows.Forms.Label
    Friend WithEvents lblManualText As System.Windows.Forms.Label
    Friend WithEvents pnlActivateManually As System.Windows.Forms.Panel
    Friend WithEvents rdbRunRowPro As System.Windows.Forms.RadioButton
    Friend WithEvents lblRunRowPro As System.Windows.Forms.Label
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents llbAssist As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMethodText As System.Windows.Forms.Label
    Friend WithEvents lblOnlineText As System.Windows.Forms.Label
    Friend WithEvents lblManualProductKey As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmActivationWizard))
        Me.pnlWelcome = New System.Windows.Forms.Panel
        Me.lblRunRowPro = New System.Windows.Forms.Label
        Me.rdbRunRowPro = New System.Windows.Forms.RadioButton
        Me.lblRemaining = New System.Windows.Forms.Label
        Me.lblTriesLeft = New System.Windows.Forms.Label
        Me.lblExtendEvaluation = New System.Windows.Forms.Label
        Me.rdbExtendEvaluation = New System.Windows.Forms.RadioButton
        Me.lblDeactivate = New System.Windows.Forms.Label
        Me.rdbDeactivate = New System.Windows.Forms.RadioButton
        Me.lblWelcomeHeader = New System.Windows.Forms.Label
        Me.lblEvaluate = New System.Windows.Forms.Label
        Me.lblActivate = New System.Windows.Forms.Label
        Me.rdbEvaluate = New System.Windows.Forms.RadioButton
        Me.rdbActivate = New System.Windows.Forms.RadioButton
        Me.lblWelcomeText = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.pnlMethod = New System.Windows.Forms.Panel
        Me.lblMethodText = New System.Windows.Forms.Label
        Me.lblMethodHeader = New System.Windows.Forms.Label
        Me.lblManual = New System.Windows.Forms.Label
        Me.lblOnline = New System.Windows.Forms.Label
        Me.rdbManual = New System.Windows.Forms.RadioButton
        Me.rdbOnline = New System.Windows.Forms.RadioButton
        Me.pnlOnline = New System.Windows.Forms.Panel
        Me.chkRemember = New System.Windows.Forms.CheckBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.lblEmailAddress = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtEmailAddress = New System.Windows.Forms.TextBox
        Me.lblOnlineText = New System.Windows.Forms.Label
        Me.lblOnlineHeader = New System.Windows.Forms.Label
        Me.pnlConfirmation = New System.Windows.Forms.Panel
        Me.ucLicenseCertificate = New Rowpro.GUI.ucLicenseCertificate
        Me.lblConfirmationText = New System.Windows.Forms.Label
        Me.lblConfirmationHeader = New System.Windows.Forms.Label
        Me.btnExecute = New System.Windows.Forms.Button
        Me.pnlManual = New System.Windows.Forms.Panel
        Me.pnlActivateManually = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtProductKey2 = New System.Windows.Forms.TextBox
        Me.txtProductKey1 = New System.Windows.Forms.TextBox
        Me.txtLicensedTo = New System.Windows.Forms.TextBox
        Me.lblManualProductKey = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtSerialNo2 = New System.Windows.Forms.TextBox
        Me.txtSerialNo1 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblManualText = New System.Windows.Forms.Label
        Me.lblManualHeader = New System.Windows.Forms.Label
        Me.picAlert = New System.Windows.Forms.Label
        Me.lblError = New System.Windows.Forms.Label
        Me.llbAssist = New System.Windows.Forms.LinkLabel
        Me.pnlWelcome.SuspendLayout()
        Me.pnlMethod.SuspendLayout()
        Me.pnlOnline.SuspendLayout()
        Me.pnlConfirmation.SuspendLayout()
        Me.pnlManual.SuspendLayout()
        Me.pnlActivateManually.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlWelcome
        '
        Me.pnlWelcome.Controls.Add(Me.lblRunRowPro)
        Me.pnlWelcome.Controls.Add(Me.rdbRunRowPro)
        Me.pnlWelcome.Controls.Add(Me.lblRemaining)
        Me.pnlWelcome.Controls.Add(Me.lblTriesLeft)
        Me.pnlWelcome.Controls.Add(Me.lblExtendEvaluation)
        Me.pnlWelcome.Controls.Add(Me.rdbExtendEvaluation)
        Me.pnlWelcome.Controls.Add(Me.lblDeactivate)
        Me.pnlWelcome.Controls.Add(Me.rdbDeactivate)
        Me.pnlWelcome.Controls.Add(Me.lblWelcomeHeader)
        Me.pnlWelcome.Controls.Add(Me.lblEvaluate)
        Me.pnlWelcome.Controls.Add(Me.lblActivate)
        Me.pnlWelcome.Controls.Add(Me.rdbEvaluate)
        Me.pnlWelcome.Controls.Add(Me.rdbActivate)
        Me.pnlWelcome.Controls.Add(Me.lblWelcomeText)
        Me.pnlWelcome.Location = New System.Drawing.Point(8, 0)
        Me.pnlWelcome.Name = "pnlWelcome"
        Me.pnlWelcome.Size = New System.Drawing.Size(88, 304)
        Me.pnlWelcome.TabIndex = 0
        Me.pnlWelcome.Tag = "pnlWelcome"
        Me.pnlWelcome.Visible = False
        '
        'lblRunRowPro
        '
        Me.lblRunRowPro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRunRowPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRunRowPro.Location = New System.Drawing.Point(192, 272)
        Me.lblRunRowPro.Name = "lblRunRowPro"
        Me.lblRunRowPro.Size = New System.Drawing.Size(328, 40)
        Me.lblRunRowPro.TabIndex = 34
        Me.lblRunRowPro.Tag = "5"
        Me.lblRunRowPro.Text = "Close the Activation Wizard and run RowPro."
        '
        'rdbRunRowPro
        '
        Me.rdbRunRowPro.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbRunRowPro.BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(255, Byte))
        Me.rdbRunRowPro.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbRunRowPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbRunRowPro.Location = New System.Drawing.Point(56, 272)
        Me.rdbRunRowPro.Name = "rdbRunRowPro"
        Me.rdbRunRowPro.Size = New System.Drawing.Size(120, 40)
        Me.rdbRunRowPro.TabIndex = 33
        Me.rdbRunRowPro.Tag = "5"
        Me.rdbRunRowPro.Text = "Run RowPro "
        Me.rdbRunRowPro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRemaining
        '
        Me.lblRemaining.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemaining.Location = New System.Drawing.Point(352, 96)
        Me.lblRemaining.Name = "lblRemaining"
        Me.lblRemaining.Size = New System.Drawing.Size(136, 32)
        Me.lblRemaining.TabIndex = 10
        Me.lblRemaining.Text = "Number remaining:"
        Me.lblRemaining.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRemaining.Visible = False
        '
        'lblTriesLeft
        '
        Me.lblTriesLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTriesLeft.Location = New System.Drawing.Point(488, 88)
        Me.lblTriesLeft.Name = "lblTriesLeft"
        Me.lblTriesLeft.Size = New System.Drawing.Size(64, 40)
        Me.lblTriesLeft.TabIndex = 11
        Me.lblTriesLeft.Text = "10"
        Me.lblTriesLeft.Visible = False
        '
        'lblExtendEvaluation
        '
        Me.lblExtendEvaluation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExtendEvaluation.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtendEvaluation.Location = New System.Drawing.Point(192, 216)
        Me.lblExtendEvaluation.Name = "lblExtendEvaluation"
        Me.lblExtendEvaluation.Size = New System.Drawing.Size(328, 40)
        Me.lblExtendEvaluation.TabIndex = 9
        Me.lblExtendEvaluation.Tag = "3"
        Me.lblExtendEvaluation.Text = "This option enables you to extend the evaluation."
        '
        'rdbExtendEvaluation
        '
        Me.rdbExtendEvaluation.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbExtendEvaluation.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(192, Byte))
        Me.rdbExtendEvaluation.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbExtendEvaluation.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbExtendEvaluation.Location = New System.Drawing.Point(56, 216)
        Me.rdbExtendEvaluation.Name = "rdbExtendEvaluation"
        Me.rdbExtendEvaluation.Size = New System.Drawing.Size(120, 40)
        Me.rdbExtendEvaluation.TabIndex = 8
        Me.rdbExtendEvaluation.Tag = "3"
        Me.rdbExtendEvaluation.Text = "Extend Evaluation "
        Me.rdbExtendEvaluation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDeactivate
        '
        Me.lblDeactivate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDeactivate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeactivate.Location = New System.Drawing.Point(192, 248)
        Me.lblDeactivate.Name = "lblDeactivate"
        Me.lblDeactivate.Size = New System.Drawing.Size(328, 40)
        Me.lblDeactivate.TabIndex = 7
        Me.lblDeactivate.Tag = "4"
        Me.lblDeactivate.Text = "This option enables you to deactivate RowPro, and then activate it on another PC."
        '
        'rdbDeactivate
        '
        Me.rdbDeactivate.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbDeactivate.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(128, Byte))
        Me.rdbDeactivate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbDeactivate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbDeactivate.Location = New System.Drawing.Point(56, 248)
        Me.rdbDeactivate.Name = "rdbDeactivate"
        Me.rdbDeactivate.Size = New System.Drawing.Size(120, 40)
        Me.rdbDeactivate.TabIndex = 6
        Me.rdbDeactivate.Tag = "4"
        Me.rdbDeactivate.Text = "Deactivate "
        Me.rdbDeactivate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWelcomeHeader
        '
        Me.lblWelcomeHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWelcomeHeader.Location = New System.Drawing.Point(16, 16)
        Me.lblWelcomeHeader.Name = "lblWelcomeHeader"
        Me.lblWelcomeHeader.Size = New System.Drawing.Size(560, 24)
        Me.lblWelcomeHeader.TabIndex = 4
        Me.lblWelcomeHeader.Text = "Welcome to the RowPro Activation Wizard!"
        '
        'lblEvaluate
        '
        Me.lblEvaluate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEvaluate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEvaluate.Location = New System.Drawing.Point(192, 184)
        Me.lblEvaluate.Name = "lblEvaluate"
        Me.lblEvaluate.Size = New System.Drawing.Size(328, 40)
        Me.lblEvaluate.TabIndex = 3
        Me.lblEvaluate.Tag = "2"
        Me.lblEvaluate.Text = "This option enables you to evaluate RowPro 10 times free of charge."
        '
        'lblActivate
        '
        Me.lblActivate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblActivate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivate.Location = New System.Drawing.Point(192, 152)
        Me.lblActivate.Name = "lblActivate"
        Me.lblActivate.Size = New System.Drawing.Size(328, 40)
        Me.lblActivate.TabIndex = 2
        Me.lblActivate.Tag = "1"
        Me.lblActivate.Text = "This option enables you to activate RowPro for full use."
        '
        'rdbEvaluate
        '
        Me.rdbEvaluate.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbEvaluate.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        Me.rdbEvaluate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbEvaluate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbEvaluate.Location = New System.Drawing.Point(56, 184)
        Me.rdbEvaluate.Name = "rdbEvaluate"
        Me.rdbEvaluate.Size = New System.Drawing.Size(120, 40)
        Me.rdbEvaluate.TabIndex = 1
        Me.rdbEvaluate.Tag = "2"
        Me.rdbEvaluate.Text = "Evaluate "
        Me.rdbEvaluate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdbActivate
        '
        Me.rdbActivate.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbActivate.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(192, Byte))
        Me.rdbActivate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbActivate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbActivate.Location = New System.Drawing.Point(56, 152)
        Me.rdbActivate.Name = "rdbActivate"
        Me.rdbActivate.Size = New System.Drawing.Size(120, 40)
        Me.rdbActivate.TabIndex = 0
        Me.rdbActivate.Tag = "1"
        Me.rdbActivate.Text = "Activate "
        Me.rdbActivate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWelcomeText
        '
        Me.lblWelcomeText.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWelcomeText.Location = New System.Drawing.Point(16, 56)
        Me.lblWelcomeText.Name = "lblWelcomeText"
        Me.lblWelcomeText.Size = New System.Drawing.Size(536, 88)
        Me.lblWelcomeText.TabIndex = 5
        Me.lblWelcomeText.Text = "The RowPro Activation Wizard will guide you through the process of enabling you to use RowPro."
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(472, 360)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 32)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Exit "
        '
        'btnPrevious
        '
        Me.btnPrevious.Enabled = False
        Me.btnPrevious.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.Location = New System.Drawing.Point(16, 360)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(72, 32)
        Me.btnPrevious.TabIndex = 2
        Me.btnPrevious.Tag = "Prev"
        Me.btnPrevious.Text = "Prev "
        '
        'btnNext
        '
        Me.btnNext.Enabled = False
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Location = New System.Drawing.Point(96, 360)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 32)
        Me.btnNext.TabIndex = 3
        Me.btnNext.Tag = "Next"
        Me.btnNext.Text = "Next "
        '
        'pnlMethod
        '
        Me.pnlMethod.Controls.Add(Me.lblMethodText)
        Me.pnlMethod.Controls.Add(Me.lblMethodHeader)
        Me.pnlMethod.Controls.Add(Me.lblManual)
        Me.pnlMethod.Controls.Add(Me.lblOnline)
        Me.pnlMethod.Controls.Add(Me.rdbManual)
        Me.pnlMethod.Controls.Add(Me.rdbOnline)
        Me.pnlMethod.Location = New System.Drawing.Point(104, 0)
        Me.pnlMethod.Name = "pnlMethod"
        Me.pnlMethod.Size = New System.Drawing.Size(128, 304)
        Me.pnlMethod.TabIndex = 5
        Me.pnlMethod.Tag = "pnlMethod"
        Me.pnlMethod.Visible = False
        '
        'lblMethodText
        '
        Me.lblMethodText.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMethodText.Location = New System.Drawing.Point(16, 56)
        Me.lblMethodText.Name = "lblMethodText"
        Me.lblMethodText.Size = New System.Drawing.Size(544, 88)
        Me.lblMethodText.TabIndex = 5
        Me.lblMethodText.Text = "When you activate Online, RowPro connects directly to the Activation Server at www.solvonix.com and activates itself automatically.  When you activate Manually, you will use your browser to enter your RowPro Serial Number and get your Activation Key."
        '
        'lblMethodHeader
        '
        Me.lblMethodHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMethodHeader.Location = New System.Drawing.Point(16, 16)
        Me.lblMethodHeader.Name = "lblMethodHeader"
        Me.lblMethodHeader.Size = New System.Drawing.Size(528, 24)
        Me.lblMethodHeader.TabIndex = 4
        Me.lblMethodHeader.Text = "Choose to Activate RowPro Online or Manually"
        '
        'lblManual
        '
        Me.lblManual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManual.Location = New System.Drawing.Point(192, 208)
        Me.lblManual.Name = "lblManual"
        Me.lblManual.Size = New System.Drawing.Size(328, 40)
        Me.lblManual.TabIndex = 3
        Me.lblManual.Tag = "2"
        Me.lblManual.Text = "To use this option, you will need a browser connected to the Internet on any PC."
        '
        'lblOnline
        '
        Me.lblOnline.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOnline.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOnline.Location = New System.Drawing.Point(192, 152)
        Me.lblOnline.Name = "lblOnline"
        Me.lblOnline.Size = New System.Drawing.Size(328, 40)
        Me.lblOnline.TabIndex = 2
        Me.lblOnline.Tag = "1"
        Me.lblOnline.Text = "To use this option, this PC must be connected to the Internet."
        '
        'rdbManual
        '
        Me.rdbManual.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbManual.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(255, Byte))
        Me.rdbManual.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbManual.Location = New System.Drawing.Point(56, 208)
        Me.rdbManual.Name = "rdbManual"
        Me.rdbManual.Size = New System.Drawing.Size(120, 40)
        Me.rdbManual.TabIndex = 1
        Me.rdbManual.Tag = "2"
        Me.rdbManual.Text = "Manual "
        Me.rdbManual.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdbOnline
        '
        Me.rdbOnline.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbOnline.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(192, Byte))
        Me.rdbOnline.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbOnline.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbOnline.Location = New System.Drawing.Point(56, 152)
        Me.rdbOnline.Name = "rdbOnline"
        Me.rdbOnline.Size = New System.Drawing.Size(120, 40)
        Me.rdbOnline.TabIndex = 0
        Me.rdbOnline.Tag = "1"
        Me.rdbOnline.Text = "Online "
        Me.rdbOnline.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlOnline
        '
        Me.pnlOnline.Controls.Add(Me.chkRemember)
        Me.pnlOnline.Controls.Add(Me.lblPassword)
        Me.pnlOnline.Controls.Add(Me.lblEmailAddress)
        Me.pnlOnline.Controls.Add(Me.txtPassword)
        Me.pnlOnline.Controls.Add(Me.txtEmailAddress)
        Me.pnlOnline.Controls.Add(Me.lblOnlineText)
        Me.pnlOnline.Controls.Add(Me.lblOnlineHeader)
        Me.pnlOnline.Location = New System.Drawing.Point(240, 0)
        Me.pnlOnline.Name = "pnlOnline"
        Me.pnlOnline.Size = New System.Drawing.Size(104, 304)
        Me.pnlOnline.TabIndex = 6
        Me.pnlOnline.Tag = "pnlOnline"
        Me.pnlOnline.Visible = False
        '
        'chkRemember
        '
        Me.chkRemember.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemember.Location = New System.Drawing.Point(152, 232)
        Me.chkRemember.Name = "chkRemember"
        Me.chkRemember.Size = New System.Drawing.Size(208, 24)
        Me.chkRemember.TabIndex = 10
        Me.chkRemember.Text = "Remember Email Address"
        '
        'lblPassword
        '
        Me.lblPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(24, 192)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(112, 24)
        Me.lblPassword.TabIndex = 9
        Me.lblPassword.Text = "Password:"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmailAddress
        '
        Me.lblEmailAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailAddress.Location = New System.Drawing.Point(24, 152)
        Me.lblEmailAddress.Name = "lblEmailAddress"
        Me.lblEmailAddress.Size = New System.Drawing.Size(112, 24)
        Me.lblEmailAddress.TabIndex = 8
        Me.lblEmailAddress.Text = "Email Address:"
        Me.lblEmailAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(152, 192)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(152, 23)
        Me.txtPassword.TabIndex = 7
        Me.txtPassword.Text = ""
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailAddress.Location = New System.Drawing.Point(152, 152)
        Me.txtEmailAddress.Name = "txtEmailAddress"
        Me.txtEmailAddress.Size = New System.Drawing.Size(312, 23)
        Me.txtEmailAddress.TabIndex = 6
        Me.txtEmailAddress.Text = ""
        '
        'lblOnlineText
        '
        Me.lblOnlineText.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOnlineText.Location = New System.Drawing.Point(16, 56)
        Me.lblOnlineText.Name = "lblOnlineText"
        Me.lblOnlineText.Size = New System.Drawing.Size(536, 88)
        Me.lblOnlineText.TabIndex = 5
        Me.lblOnlineText.Text = "Can you please confirm that the information below is correct, or fill it in if required."
        '
        'lblOnlineHeader
        '
        Me.lblOnlineHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOnlineHeader.Location = New System.Drawing.Point(16, 16)
        Me.lblOnlineHeader.Name = "lblOnlineHeader"
        Me.lblOnlineHeader.Size = New System.Drawing.Size(528, 24)
        Me.lblOnlineHeader.TabIndex = 4
        Me.lblOnlineHeader.Text = "Activate Online"
        '
        'pnlConfirmation
        '
        Me.pnlConfirmation.Controls.Add(Me.ucLicenseCertificate)
        Me.pnlConfirmation.Controls.Add(Me.lblConfirmationText)
        Me.pnlConfirmation.Controls.Add(Me.lblConfirmationHeader)
        Me.pnlConfirmation.Location = New System.Drawing.Point(496, 0)
        Me.pnlConfirmation.Name = "pnlConfirmation"
        Me.pnlConfirmation.Size = New System.Drawing.Size(72, 304)
        Me.pnlConfirmation.TabIndex = 7
        Me.pnlConfirmation.Tag = "pnlConfirmation"
        Me.pnlConfirmation.Visible = False
        '
        'ucLicenseCertificate
        '
        Me.ucLicenseCertificate.Location = New System.Drawing.Point(16, 104)
        Me.ucLicenseCertificate.Name = "ucLicenseCertificate"
        Me.ucLicenseCertificate.Size = New System.Drawing.Size(527, 191)
        Me.ucLicenseCertificate.TabIndex = 6
        '
        'lblConfirmationText
        '
        Me.lblConfirmationText.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfirmationText.Location = New System.Drawing.Point(16, 56)
        Me.lblConfirmationText.Name = "lblConfirmationText"
        Me.lblConfirmationText.Size = New System.Drawing.Size(568, 48)
        Me.lblConfirmationText.TabIndex = 5
        Me.lblConfirmationText.Text = "The activation was successful."
        '
        'lblConfirmationHeader
        '
        Me.lblConfirmationHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfirmationHeader.Location = New System.Drawing.Point(16, 16)
        Me.lblConfirmationHeader.Name = "lblConfirmationHeader"
        Me.lblConfirmationHeader.Size = New System.Drawing.Size(528, 24)
        Me.lblConfirmationHeader.TabIndex = 4
        Me.lblConfirmationHeader.Text = "Activation Completed"
        '
        'btnExecute
        '
        Me.btnExecute.BackColor = System.Drawing.Color.LightCoral
        Me.btnExecute.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExecute.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExecute.Location = New System.Drawing.Point(200, 360)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(240, 32)
        Me.btnExecute.TabIndex = 8
        Me.btnExecute.Text = "Process "
        Me.btnExecute.Visible = False
        '
        'pnlManual
        '
        Me.pnlManual.Controls.Add(Me.pnlActivateManually)
        Me.pnlManual.Controls.Add(Me.txtSerialNo2)
        Me.pnlManual.Controls.Add(Me.txtSerialNo1)
        Me.pnlManual.Controls.Add(Me.Label13)
        Me.pnlManual.Controls.Add(Me.Label14)
        Me.pnlManual.Controls.Add(Me.lblManualText)
        Me.pnlManual.Controls.Add(Me.lblManualHeader)
        Me.pnlManual.Location = New System.Drawing.Point(352, 0)
        Me.pnlManual.Name = "pnlManual"
        Me.pnlManual.Size = New System.Drawing.Size(136, 304)
        Me.pnlManual.TabIndex = 9
        Me.pnlManual.Tag = "pnlManual"
        Me.pnlManual.Visible = False
        '
        'pnlActivateManually
        '
        Me.pnlActivateManually.Controls.Add(Me.Label11)
        Me.pnlActivateManually.Controls.Add(Me.txtProductKey2)
        Me.pnlActivateManually.Controls.Add(Me.txtProductKey1)
        Me.pnlActivateManually.Controls.Add(Me.txtLicensedTo)
        Me.pnlActivateManually.Controls.Add(Me.lblManualProductKey)
        Me.pnlActivateManually.Controls.Add(Me.Label10)
        Me.pnlActivateManually.Location = New System.Drawing.Point(24, 184)
        Me.pnlActivateManually.Name = "pnlActivateManually"
        Me.pnlActivateManually.Size = New System.Drawing.Size(496, 88)
        Me.pnlActivateManually.TabIndex = 32
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(256, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 23)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "- "
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtProductKey2
        '
        Me.txtProductKey2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProductKey2.Location = New System.Drawing.Point(272, 16)
        Me.txtProductKey2.Name = "txtProductKey2"
        Me.txtProductKey2.Size = New System.Drawing.Size(128, 24)
        Me.txtProductKey2.TabIndex = 22
        Me.txtProductKey2.Text = ""
        '
        'txtProductKey1
        '
        Me.txtProductKey1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProductKey1.Location = New System.Drawing.Point(128, 16)
        Me.txtProductKey1.Name = "txtProductKey1"
        Me.txtProductKey1.Size = New System.Drawing.Size(128, 24)
        Me.txtProductKey1.TabIndex = 21
        Me.txtProductKey1.Text = ""
        '
        'txtLicensedTo
        '
        Me.txtLicensedTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicensedTo.Location = New System.Drawing.Point(128, 56)
        Me.txtLicensedTo.MaxLength = 50
        Me.txtLicensedTo.Name = "txtLicensedTo"
        Me.txtLicensedTo.Size = New System.Drawing.Size(272, 24)
        Me.txtLicensedTo.TabIndex = 23
        Me.txtLicensedTo.Text = ""
        '
        'lblManualProductKey
        '
        Me.lblManualProductKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManualProductKey.Location = New System.Drawing.Point(0, 16)
        Me.lblManualProductKey.Name = "lblManualProductKey"
        Me.lblManualProductKey.Size = New System.Drawing.Size(112, 24)
        Me.lblManualProductKey.TabIndex = 26
        Me.lblManualProductKey.Text = "Product Key:"
        Me.lblManualProductKey.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(0, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 24)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Registration Name:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSerialNo2
        '
        Me.txtSerialNo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerialNo2.Location = New System.Drawing.Point(296, 152)
        Me.txtSerialNo2.Name = "txtSerialNo2"
        Me.txtSerialNo2.ReadOnly = True
        Me.txtSerialNo2.Size = New System.Drawing.Size(128, 24)
        Me.txtSerialNo2.TabIndex = 29
        Me.txtSerialNo2.Text = ""
        '
        'txtSerialNo1
        '
        Me.txtSerialNo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerialNo1.Location = New System.Drawing.Point(152, 152)
        Me.txtSerialNo1.Name = "txtSerialNo1"
        Me.txtSerialNo1.ReadOnly = True
        Me.txtSerialNo1.Size = New System.Drawing.Size(128, 24)
        Me.txtSerialNo1.TabIndex = 28
        Me.txtSerialNo1.Text = ""
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(280, 152)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 23)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "- "
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(24, 152)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 24)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Serial No:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblManualText
        '
        Me.lblManualText.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManualText.Location = New System.Drawing.Point(16, 56)
        Me.lblManualText.Name = "lblManualText"
        Me.lblManualText.Size = New System.Drawing.Size(552, 88)
        Me.lblManualText.TabIndex = 12
        Me.lblManualText.Text = "Use your browser to visit www.solvonix.com.  Choose Customers / Activate Product / Activate Manually and enter your Serial Number as shown below.  Click Get Product Key, enter your Product Key in the boxes below and click Activate Now!"
        '
        'lblManualHeader
        '
        Me.lblManualHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManualHeader.Location = New System.Drawing.Point(16, 16)
        Me.lblManualHeader.Name = "lblManualHeader"
        Me.lblManualHeader.Size = New System.Drawing.Size(512, 24)
        Me.lblManualHeader.TabIndex = 11
        Me.lblManualHeader.Text = "Activate Manually"
        '
        'picAlert
        '
        Me.picAlert.Image = CType(resources.GetObject("picAlert.Image"), System.Drawing.Image)
        Me.picAlert.Location = New System.Drawing.Point(8, 292)
        Me.picAlert.Name = "picAlert"
        Me.picAlert.Size = New System.Drawing.Size(24, 32)
        Me.picAlert.TabIndex = 33
        Me.picAlert.Visible = False
        '
        'lblError
        '
        Me.lblError.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblError.ForeColor = System.Drawing.Color.Red
        Me.lblError.Location = New System.Drawing.Point(40, 300)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(528, 32)
        Me.lblError.TabIndex = 34
        '
        'llbAssist
        '
        Me.llbAssist.Location = New System.Drawing.Point(408, 336)
        Me.llbAssist.Name = "llbAssist"
        Me.llbAssist.Size = New System.Drawing.Size(160, 23)
        Me.llbAssist.TabIndex = 35
        Me.llbAssist.TabStop = True
        Me.llbAssist.Text = "Having Problems? Click here."
        Me.llbAssist.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmActivationWizard
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(578, 406)
        Me.Controls.Add(Me.pnlConfirmation)
        Me.Controls.Add(Me.pnlOnline)
        Me.Controls.Add(Me.pnlMethod)
        Me.Controls.Add(Me.pnlManual)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.pnlWelcome)
        Me.Controls.Add(Me.btnExecute)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.picAlert)
        Me.Controls.Add(Me.llbAssist)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmActivationWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RowPro Activation Wizard"
        Me.pnlWelcome.ResumeLayout(False)
        Me.pnlMethod.ResumeLayout(False)
        Me.pnlOnline.ResumeLayout(False)
        Me.pnlConfirmation.ResumeLayout(False)
        Me.pnlManual.ResumeLayout(False)
        Me.pnlActivateManually.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
