<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uclSystemSettingsTab
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Friend WithEvents pnlDefaultUser As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents optLoginGuest As System.Windows.Forms.RadioButton
    Friend WithEvents optLoginLastUser As System.Windows.Forms.RadioButton
    Friend WithEvents pnlGraphicsSettings As System.Windows.Forms.Panel
    Friend WithEvents pnlTextures As System.Windows.Forms.Panel
    Friend WithEvents rdbStaticImage As System.Windows.Forms.RadioButton
    Friend WithEvents rdbNoTrees As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAerial As System.Windows.Forms.RadioButton
    Friend WithEvents rdbWaterOnly As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLowRes As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMedRes As System.Windows.Forms.RadioButton
    Friend WithEvents rdbHighRes As System.Windows.Forms.RadioButton
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblGraphicsSettings As System.Windows.Forms.Label
    Friend WithEvents pnlComPortSettings As System.Windows.Forms.Panel
    Friend WithEvents lblPortInstructions As System.Windows.Forms.Label
    Friend WithEvents comPort As System.Windows.Forms.ComboBox
    Friend WithEvents lblPortSettings As System.Windows.Forms.Label
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents pnlDatabaseLocation As System.Windows.Forms.Panel
    Friend WithEvents BtnBackupDB As System.Windows.Forms.Button
    Friend WithEvents BtnRestoreDB As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblDBLocation As System.Windows.Forms.Label
    Friend WithEvents btnMoveDatabase As System.Windows.Forms.Button
    Friend WithEvents txtDBLocation As System.Windows.Forms.TextBox
    Friend WithEvents pnlLicensing As System.Windows.Forms.Panel
    Friend WithEvents btnActivationWizard As System.Windows.Forms.Button
    Friend WithEvents lblLicensing As System.Windows.Forms.Label
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents dlgImport As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgExport As System.Windows.Forms.SaveFileDialog

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlDefaultUser = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.optLoginGuest = New System.Windows.Forms.RadioButton
        Me.optLoginLastUser = New System.Windows.Forms.RadioButton
        Me.pnlGraphicsSettings = New System.Windows.Forms.Panel
        Me.pnlTextures = New System.Windows.Forms.Panel
        Me.rdbStaticImage = New System.Windows.Forms.RadioButton
        Me.rdbNoTrees = New System.Windows.Forms.RadioButton
        Me.rdbAerial = New System.Windows.Forms.RadioButton
        Me.rdbWaterOnly = New System.Windows.Forms.RadioButton
        Me.rdbLowRes = New System.Windows.Forms.RadioButton
        Me.rdbMedRes = New System.Windows.Forms.RadioButton
        Me.rdbHighRes = New System.Windows.Forms.RadioButton
        Me.Label31 = New System.Windows.Forms.Label
        Me.lblGraphicsSettings = New System.Windows.Forms.Label
        Me.pnlComPortSettings = New System.Windows.Forms.Panel
        Me.lblPortInstructions = New System.Windows.Forms.Label
        Me.comPort = New System.Windows.Forms.ComboBox
        Me.lblPortSettings = New System.Windows.Forms.Label
        Me.lblPort = New System.Windows.Forms.Label
        Me.pnlDatabaseLocation = New System.Windows.Forms.Panel
        Me.BtnBackupDB = New System.Windows.Forms.Button
        Me.BtnRestoreDB = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblDBLocation = New System.Windows.Forms.Label
        Me.btnMoveDatabase = New System.Windows.Forms.Button
        Me.txtDBLocation = New System.Windows.Forms.TextBox
        Me.pnlLicensing = New System.Windows.Forms.Panel
        Me.btnActivationWizard = New System.Windows.Forms.Button
        Me.lblLicensing = New System.Windows.Forms.Label
        Me.btnAbout = New System.Windows.Forms.Button
        Me.dlgImport = New System.Windows.Forms.OpenFileDialog
        Me.dlgExport = New System.Windows.Forms.SaveFileDialog
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkUseProxy = New System.Windows.Forms.CheckBox
        Me.txtProxyAddress = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtProxyPort = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlDefaultUser.SuspendLayout()
        Me.pnlGraphicsSettings.SuspendLayout()
        Me.pnlTextures.SuspendLayout()
        Me.pnlComPortSettings.SuspendLayout()
        Me.pnlDatabaseLocation.SuspendLayout()
        Me.pnlLicensing.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlDefaultUser
        '
        Me.pnlDefaultUser.BackColor = System.Drawing.Color.Transparent
        Me.pnlDefaultUser.Controls.Add(Me.Label17)
        Me.pnlDefaultUser.Controls.Add(Me.optLoginGuest)
        Me.pnlDefaultUser.Controls.Add(Me.optLoginLastUser)
        Me.pnlDefaultUser.Location = New System.Drawing.Point(512, 12)
        Me.pnlDefaultUser.Name = "pnlDefaultUser"
        Me.pnlDefaultUser.Size = New System.Drawing.Size(152, 120)
        Me.pnlDefaultUser.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(16, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(168, 24)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Default User"
        '
        'optLoginGuest
        '
        Me.optLoginGuest.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.optLoginGuest.Location = New System.Drawing.Point(24, 40)
        Me.optLoginGuest.Name = "optLoginGuest"
        Me.optLoginGuest.Size = New System.Drawing.Size(88, 16)
        Me.optLoginGuest.TabIndex = 10
        Me.optLoginGuest.Text = "Guest"
        '
        'optLoginLastUser
        '
        Me.optLoginLastUser.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.optLoginLastUser.Location = New System.Drawing.Point(24, 64)
        Me.optLoginLastUser.Name = "optLoginLastUser"
        Me.optLoginLastUser.Size = New System.Drawing.Size(88, 16)
        Me.optLoginLastUser.TabIndex = 11
        Me.optLoginLastUser.Text = "Last User"
        '
        'pnlGraphicsSettings
        '
        Me.pnlGraphicsSettings.BackColor = System.Drawing.Color.Transparent
        Me.pnlGraphicsSettings.Controls.Add(Me.pnlTextures)
        Me.pnlGraphicsSettings.Controls.Add(Me.lblGraphicsSettings)
        Me.pnlGraphicsSettings.Location = New System.Drawing.Point(344, 12)
        Me.pnlGraphicsSettings.Name = "pnlGraphicsSettings"
        Me.pnlGraphicsSettings.Size = New System.Drawing.Size(320, 192)
        Me.pnlGraphicsSettings.TabIndex = 2
        '
        'pnlTextures
        '
        Me.pnlTextures.Controls.Add(Me.rdbStaticImage)
        Me.pnlTextures.Controls.Add(Me.rdbNoTrees)
        Me.pnlTextures.Controls.Add(Me.rdbAerial)
        Me.pnlTextures.Controls.Add(Me.rdbWaterOnly)
        Me.pnlTextures.Controls.Add(Me.rdbLowRes)
        Me.pnlTextures.Controls.Add(Me.rdbMedRes)
        Me.pnlTextures.Controls.Add(Me.rdbHighRes)
        Me.pnlTextures.Controls.Add(Me.Label31)
        Me.pnlTextures.Location = New System.Drawing.Point(16, 32)
        Me.pnlTextures.Name = "pnlTextures"
        Me.pnlTextures.Size = New System.Drawing.Size(144, 208)
        Me.pnlTextures.TabIndex = 0
        '
        'rdbStaticImage
        '
        Me.rdbStaticImage.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbStaticImage.Location = New System.Drawing.Point(8, 120)
        Me.rdbStaticImage.Name = "rdbStaticImage"
        Me.rdbStaticImage.Size = New System.Drawing.Size(120, 24)
        Me.rdbStaticImage.TabIndex = 4
        Me.rdbStaticImage.Tag = "7"
        Me.rdbStaticImage.Text = "2D View"
        '
        'rdbNoTrees
        '
        Me.rdbNoTrees.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbNoTrees.Location = New System.Drawing.Point(8, 48)
        Me.rdbNoTrees.Name = "rdbNoTrees"
        Me.rdbNoTrees.Size = New System.Drawing.Size(120, 24)
        Me.rdbNoTrees.TabIndex = 1
        Me.rdbNoTrees.Tag = "4"
        Me.rdbNoTrees.Text = "No Trees"
        '
        'rdbAerial
        '
        Me.rdbAerial.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbAerial.Location = New System.Drawing.Point(8, 96)
        Me.rdbAerial.Name = "rdbAerial"
        Me.rdbAerial.Size = New System.Drawing.Size(120, 24)
        Me.rdbAerial.TabIndex = 3
        Me.rdbAerial.Tag = "6"
        Me.rdbAerial.Text = "Aerial View"
        '
        'rdbWaterOnly
        '
        Me.rdbWaterOnly.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbWaterOnly.Location = New System.Drawing.Point(8, 72)
        Me.rdbWaterOnly.Name = "rdbWaterOnly"
        Me.rdbWaterOnly.Size = New System.Drawing.Size(120, 24)
        Me.rdbWaterOnly.TabIndex = 2
        Me.rdbWaterOnly.Tag = "5"
        Me.rdbWaterOnly.Text = "Water Only"
        '
        'rdbLowRes
        '
        Me.rdbLowRes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbLowRes.Location = New System.Drawing.Point(8, 168)
        Me.rdbLowRes.Name = "rdbLowRes"
        Me.rdbLowRes.Size = New System.Drawing.Size(120, 24)
        Me.rdbLowRes.TabIndex = 28
        Me.rdbLowRes.Tag = "3"
        Me.rdbLowRes.Text = "Low Resolution"
        Me.rdbLowRes.Visible = False
        '
        'rdbMedRes
        '
        Me.rdbMedRes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbMedRes.Location = New System.Drawing.Point(8, 144)
        Me.rdbMedRes.Name = "rdbMedRes"
        Me.rdbMedRes.Size = New System.Drawing.Size(120, 24)
        Me.rdbMedRes.TabIndex = 5
        Me.rdbMedRes.Tag = "2"
        Me.rdbMedRes.Text = "Medium Resolution"
        Me.rdbMedRes.Visible = False
        '
        'rdbHighRes
        '
        Me.rdbHighRes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdbHighRes.Location = New System.Drawing.Point(8, 24)
        Me.rdbHighRes.Name = "rdbHighRes"
        Me.rdbHighRes.Size = New System.Drawing.Size(120, 24)
        Me.rdbHighRes.TabIndex = 0
        Me.rdbHighRes.Tag = "1"
        Me.rdbHighRes.Text = "High Resolution"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(8, 8)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(112, 16)
        Me.Label31.TabIndex = 25
        Me.Label31.Text = "Textures:"
        '
        'lblGraphicsSettings
        '
        Me.lblGraphicsSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGraphicsSettings.Location = New System.Drawing.Point(16, 0)
        Me.lblGraphicsSettings.Name = "lblGraphicsSettings"
        Me.lblGraphicsSettings.Size = New System.Drawing.Size(168, 24)
        Me.lblGraphicsSettings.TabIndex = 1
        Me.lblGraphicsSettings.Text = "Graphics Settings"
        '
        'pnlComPortSettings
        '
        Me.pnlComPortSettings.BackColor = System.Drawing.Color.Transparent
        Me.pnlComPortSettings.Controls.Add(Me.lblPortInstructions)
        Me.pnlComPortSettings.Controls.Add(Me.comPort)
        Me.pnlComPortSettings.Controls.Add(Me.lblPortSettings)
        Me.pnlComPortSettings.Controls.Add(Me.lblPort)
        Me.pnlComPortSettings.Location = New System.Drawing.Point(8, 12)
        Me.pnlComPortSettings.Name = "pnlComPortSettings"
        Me.pnlComPortSettings.Size = New System.Drawing.Size(328, 116)
        Me.pnlComPortSettings.TabIndex = 0
        '
        'lblPortInstructions
        '
        Me.lblPortInstructions.Location = New System.Drawing.Point(16, 64)
        Me.lblPortInstructions.Name = "lblPortInstructions"
        Me.lblPortInstructions.Size = New System.Drawing.Size(320, 44)
        Me.lblPortInstructions.TabIndex = 21
        Me.lblPortInstructions.Text = "Check the indicator light in the PM2+ display.  If it is RED then the port you ha" & _
        "ve selected is incorrect.  This is not for use with the PM3."
        Me.lblPortInstructions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'comPort
        '
        Me.comPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comPort.DropDownWidth = 72
        Me.comPort.Location = New System.Drawing.Point(160, 32)
        Me.comPort.Name = "comPort"
        Me.comPort.Size = New System.Drawing.Size(72, 21)
        Me.comPort.TabIndex = 20
        '
        'lblPortSettings
        '
        Me.lblPortSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortSettings.Location = New System.Drawing.Point(16, 0)
        Me.lblPortSettings.Name = "lblPortSettings"
        Me.lblPortSettings.Size = New System.Drawing.Size(272, 24)
        Me.lblPortSettings.TabIndex = 1
        Me.lblPortSettings.Text = "COM Port Settings (PM2+ Only)"
        '
        'lblPort
        '
        Me.lblPort.Location = New System.Drawing.Point(16, 32)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(136, 16)
        Me.lblPort.TabIndex = 1
        Me.lblPort.Text = "PM2+ Connected to Port:"
        Me.lblPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlDatabaseLocation
        '
        Me.pnlDatabaseLocation.BackColor = System.Drawing.Color.Transparent
        Me.pnlDatabaseLocation.Controls.Add(Me.BtnBackupDB)
        Me.pnlDatabaseLocation.Controls.Add(Me.BtnRestoreDB)
        Me.pnlDatabaseLocation.Controls.Add(Me.Label23)
        Me.pnlDatabaseLocation.Controls.Add(Me.lblDBLocation)
        Me.pnlDatabaseLocation.Controls.Add(Me.btnMoveDatabase)
        Me.pnlDatabaseLocation.Controls.Add(Me.txtDBLocation)
        Me.pnlDatabaseLocation.Location = New System.Drawing.Point(8, 240)
        Me.pnlDatabaseLocation.Name = "pnlDatabaseLocation"
        Me.pnlDatabaseLocation.Size = New System.Drawing.Size(328, 112)
        Me.pnlDatabaseLocation.TabIndex = 1
        '
        'BtnBackupDB
        '
        Me.BtnBackupDB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnBackupDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBackupDB.Location = New System.Drawing.Point(16, 80)
        Me.BtnBackupDB.Name = "BtnBackupDB"
        Me.BtnBackupDB.Size = New System.Drawing.Size(88, 24)
        Me.BtnBackupDB.TabIndex = 1
        Me.BtnBackupDB.Text = "Backup..."
        '
        'BtnRestoreDB
        '
        Me.BtnRestoreDB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnRestoreDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRestoreDB.Location = New System.Drawing.Point(112, 80)
        Me.BtnRestoreDB.Name = "BtnRestoreDB"
        Me.BtnRestoreDB.Size = New System.Drawing.Size(88, 24)
        Me.BtnRestoreDB.TabIndex = 2
        Me.BtnRestoreDB.Text = "Restore..."
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(16, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(168, 24)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Database Location"
        '
        'lblDBLocation
        '
        Me.lblDBLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBLocation.Location = New System.Drawing.Point(16, 32)
        Me.lblDBLocation.Name = "lblDBLocation"
        Me.lblDBLocation.Size = New System.Drawing.Size(128, 16)
        Me.lblDBLocation.TabIndex = 18
        Me.lblDBLocation.Text = "Database Location:"
        '
        'btnMoveDatabase
        '
        Me.btnMoveDatabase.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnMoveDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveDatabase.Location = New System.Drawing.Point(208, 80)
        Me.btnMoveDatabase.Name = "btnMoveDatabase"
        Me.btnMoveDatabase.Size = New System.Drawing.Size(88, 24)
        Me.btnMoveDatabase.TabIndex = 3
        Me.btnMoveDatabase.Text = "Move..."
        Me.btnMoveDatabase.Visible = False
        '
        'txtDBLocation
        '
        Me.txtDBLocation.Enabled = False
        Me.txtDBLocation.Location = New System.Drawing.Point(16, 48)
        Me.txtDBLocation.Name = "txtDBLocation"
        Me.txtDBLocation.Size = New System.Drawing.Size(280, 20)
        Me.txtDBLocation.TabIndex = 0
        Me.txtDBLocation.Text = ""
        '
        'pnlLicensing
        '
        Me.pnlLicensing.BackColor = System.Drawing.Color.Transparent
        Me.pnlLicensing.Controls.Add(Me.btnActivationWizard)
        Me.pnlLicensing.Controls.Add(Me.lblLicensing)
        Me.pnlLicensing.Controls.Add(Me.btnAbout)
        Me.pnlLicensing.Location = New System.Drawing.Point(344, 224)
        Me.pnlLicensing.Name = "pnlLicensing"
        Me.pnlLicensing.Size = New System.Drawing.Size(304, 112)
        Me.pnlLicensing.TabIndex = 4
        '
        'btnActivationWizard
        '
        Me.btnActivationWizard.BackColor = System.Drawing.Color.LightCoral
        Me.btnActivationWizard.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivationWizard.Location = New System.Drawing.Point(16, 40)
        Me.btnActivationWizard.Name = "btnActivationWizard"
        Me.btnActivationWizard.Size = New System.Drawing.Size(280, 32)
        Me.btnActivationWizard.TabIndex = 0
        Me.btnActivationWizard.Text = "Activate Product"
        '
        'lblLicensing
        '
        Me.lblLicensing.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicensing.Location = New System.Drawing.Point(16, 0)
        Me.lblLicensing.Name = "lblLicensing"
        Me.lblLicensing.Size = New System.Drawing.Size(168, 24)
        Me.lblLicensing.TabIndex = 1
        Me.lblLicensing.Text = "Product Activation"
        '
        'btnAbout
        '
        Me.btnAbout.BackColor = System.Drawing.Color.LightCoral
        Me.btnAbout.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbout.Location = New System.Drawing.Point(152, 80)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(144, 24)
        Me.btnAbout.TabIndex = 1
        Me.btnAbout.Text = "About RowPro..."
        '
        'dlgImport
        '
        Me.dlgImport.Filter = "Row files|*.row"
        '
        'dlgExport
        '
        Me.dlgExport.FileName = "RowFile"
        Me.dlgExport.Filter = "Row files|*.row"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.chkUseProxy)
        Me.Panel1.Controls.Add(Me.txtProxyAddress)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtProxyPort)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(8, 144)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(328, 88)
        Me.Panel1.TabIndex = 5
        '
        'chkUseProxy
        '
        Me.chkUseProxy.Location = New System.Drawing.Point(16, 32)
        Me.chkUseProxy.Name = "chkUseProxy"
        Me.chkUseProxy.TabIndex = 21
        Me.chkUseProxy.Text = "Use Proxy"
        '
        'txtProxyAddress
        '
        Me.txtProxyAddress.Enabled = False
        Me.txtProxyAddress.Location = New System.Drawing.Point(64, 64)
        Me.txtProxyAddress.Name = "txtProxyAddress"
        Me.txtProxyAddress.Size = New System.Drawing.Size(144, 20)
        Me.txtProxyAddress.TabIndex = 0
        Me.txtProxyAddress.Text = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(216, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 20)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Port:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtProxyPort
        '
        Me.txtProxyPort.Enabled = False
        Me.txtProxyPort.Location = New System.Drawing.Point(248, 64)
        Me.txtProxyPort.MaxLength = 6
        Me.txtProxyPort.Name = "txtProxyPort"
        Me.txtProxyPort.Size = New System.Drawing.Size(48, 20)
        Me.txtProxyPort.TabIndex = 19
        Me.txtProxyPort.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(296, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Internet Settings (Proxy only)"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 20)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Address:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uclSystemSettingsTab
        '
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlComPortSettings)
        Me.Controls.Add(Me.pnlDatabaseLocation)
        Me.Controls.Add(Me.pnlLicensing)
        Me.Controls.Add(Me.pnlDefaultUser)
        Me.Controls.Add(Me.pnlGraphicsSettings)
        Me.Name = "uclSystemSettingsTab"
        Me.Size = New System.Drawing.Size(672, 352)
        Me.pnlDefaultUser.ResumeLayout(False)
        Me.pnlGraphicsSettings.ResumeLayout(False)
        Me.pnlTextures.ResumeLayout(False)
        Me.pnlComPortSettings.ResumeLayout(False)
        Me.pnlDatabaseLocation.ResumeLayout(False)
        Me.pnlLicensing.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtProxyAddress As System.Windows.Forms.TextBox
    Friend WithEvents chkUseProxy As System.Windows.Forms.CheckBox
    Friend WithEvents txtProxyPort As System.Windows.Forms.TextBox
End Class
