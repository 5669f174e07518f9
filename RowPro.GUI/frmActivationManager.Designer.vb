<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActivationManager
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents grpLicense As System.Windows.Forms.GroupBox
    Friend WithEvents lblEditionCaption As System.Windows.Forms.Label
    Friend WithEvents lblEdition As System.Windows.Forms.Label
    Friend WithEvents lblExpiryCaption As System.Windows.Forms.Label
    Friend WithEvents lblExpiry As System.Windows.Forms.Label
    Friend WithEvents lblRegisteredToCaption As System.Windows.Forms.Label
    Friend WithEvents lblRegisteredTo As System.Windows.Forms.Label
    Friend WithEvents lblLicenseNoCaption As System.Windows.Forms.Label
    Friend WithEvents lblLicenseNo As System.Windows.Forms.Label
    Friend WithEvents lblSerialNoCaption As System.Windows.Forms.Label
    Friend WithEvents lblSerialNo As System.Windows.Forms.Label
    Friend WithEvents grpOnline As System.Windows.Forms.GroupBox
    Friend WithEvents btnActivate As System.Windows.Forms.Button
    Friend WithEvents btnDeactivate As System.Windows.Forms.Button
    Friend WithEvents lblLogin As System.Windows.Forms.Label
    Friend WithEvents txtLogin As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents CountryLookup As RowPro.GUI.CountryLookup
    Friend WithEvents btnTryout As System.Windows.Forms.Button
    Friend WithEvents grpManual As System.Windows.Forms.GroupBox
    Friend WithEvents lblProductKey As System.Windows.Forms.Label
    Friend WithEvents txtProductKey As System.Windows.Forms.TextBox
    Friend WithEvents btnActivateManually As System.Windows.Forms.Button
    Friend WithEvents lblRequestID As System.Windows.Forms.Label
    Friend WithEvents txtRequestID As System.Windows.Forms.TextBox
    Friend WithEvents btnDeactivateManually As System.Windows.Forms.Button
    Friend WithEvents lblDeactivationCode As System.Windows.Forms.Label
    Friend WithEvents txtDeactivationCode As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnContinue As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblHeader = New System.Windows.Forms.Label
        Me.grpLicense = New System.Windows.Forms.GroupBox
        Me.lblEditionCaption = New System.Windows.Forms.Label
        Me.lblEdition = New System.Windows.Forms.Label
        Me.lblExpiryCaption = New System.Windows.Forms.Label
        Me.lblExpiry = New System.Windows.Forms.Label
        Me.lblRegisteredToCaption = New System.Windows.Forms.Label
        Me.lblRegisteredTo = New System.Windows.Forms.Label
        Me.lblLicenseNoCaption = New System.Windows.Forms.Label
        Me.lblLicenseNo = New System.Windows.Forms.Label
        Me.lblSerialNoCaption = New System.Windows.Forms.Label
        Me.lblSerialNo = New System.Windows.Forms.Label
        Me.grpOnline = New System.Windows.Forms.GroupBox
        Me.btnActivate = New System.Windows.Forms.Button
        Me.btnDeactivate = New System.Windows.Forms.Button
        Me.lblLogin = New System.Windows.Forms.Label
        Me.txtLogin = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.lblCountry = New System.Windows.Forms.Label
        Me.CountryLookup = New RowPro.GUI.CountryLookup
        Me.btnTryout = New System.Windows.Forms.Button
        Me.grpManual = New System.Windows.Forms.GroupBox
        Me.lblProductKey = New System.Windows.Forms.Label
        Me.txtProductKey = New System.Windows.Forms.TextBox
        Me.btnActivateManually = New System.Windows.Forms.Button
        Me.lblRequestID = New System.Windows.Forms.Label
        Me.txtRequestID = New System.Windows.Forms.TextBox
        Me.btnDeactivateManually = New System.Windows.Forms.Button
        Me.lblDeactivationCode = New System.Windows.Forms.Label
        Me.txtDeactivationCode = New System.Windows.Forms.TextBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnContinue = New System.Windows.Forms.Button
        Me.grpLicense.SuspendLayout()
        Me.grpOnline.SuspendLayout()
        Me.grpManual.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHeader
        '
        Me.lblHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblHeader.Location = New System.Drawing.Point(12, 9)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(496, 24)
        '
        'grpLicense
        '
        Me.grpLicense.Controls.Add(Me.lblEditionCaption)
        Me.grpLicense.Controls.Add(Me.lblEdition)
        Me.grpLicense.Controls.Add(Me.lblExpiryCaption)
        Me.grpLicense.Controls.Add(Me.lblExpiry)
        Me.grpLicense.Controls.Add(Me.lblRegisteredToCaption)
        Me.grpLicense.Controls.Add(Me.lblRegisteredTo)
        Me.grpLicense.Controls.Add(Me.lblLicenseNoCaption)
        Me.grpLicense.Controls.Add(Me.lblLicenseNo)
        Me.grpLicense.Controls.Add(Me.lblSerialNoCaption)
        Me.grpLicense.Controls.Add(Me.lblSerialNo)
        Me.grpLicense.Location = New System.Drawing.Point(12, 40)
        Me.grpLicense.Name = "grpLicense"
        Me.grpLicense.Size = New System.Drawing.Size(496, 140)
        Me.grpLicense.TabStop = False
        '
        'lblEditionCaption
        '
        Me.lblEditionCaption.Location = New System.Drawing.Point(12, 22)
        Me.lblEditionCaption.Name = "lblEditionCaption"
        Me.lblEditionCaption.Size = New System.Drawing.Size(120, 18)
        '
        'lblEdition
        '
        Me.lblEdition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblEdition.Location = New System.Drawing.Point(140, 22)
        Me.lblEdition.Name = "lblEdition"
        Me.lblEdition.Size = New System.Drawing.Size(344, 18)
        '
        'lblExpiryCaption
        '
        Me.lblExpiryCaption.Location = New System.Drawing.Point(12, 45)
        Me.lblExpiryCaption.Name = "lblExpiryCaption"
        Me.lblExpiryCaption.Size = New System.Drawing.Size(120, 18)
        '
        'lblExpiry
        '
        Me.lblExpiry.Location = New System.Drawing.Point(140, 45)
        Me.lblExpiry.Name = "lblExpiry"
        Me.lblExpiry.Size = New System.Drawing.Size(344, 18)
        '
        'lblRegisteredToCaption
        '
        Me.lblRegisteredToCaption.Location = New System.Drawing.Point(12, 68)
        Me.lblRegisteredToCaption.Name = "lblRegisteredToCaption"
        Me.lblRegisteredToCaption.Size = New System.Drawing.Size(120, 18)
        '
        'lblRegisteredTo
        '
        Me.lblRegisteredTo.Location = New System.Drawing.Point(140, 68)
        Me.lblRegisteredTo.Name = "lblRegisteredTo"
        Me.lblRegisteredTo.Size = New System.Drawing.Size(344, 18)
        '
        'lblLicenseNoCaption
        '
        Me.lblLicenseNoCaption.Location = New System.Drawing.Point(12, 91)
        Me.lblLicenseNoCaption.Name = "lblLicenseNoCaption"
        Me.lblLicenseNoCaption.Size = New System.Drawing.Size(120, 18)
        '
        'lblLicenseNo
        '
        Me.lblLicenseNo.Location = New System.Drawing.Point(140, 91)
        Me.lblLicenseNo.Name = "lblLicenseNo"
        Me.lblLicenseNo.Size = New System.Drawing.Size(344, 18)
        '
        'lblSerialNoCaption
        '
        Me.lblSerialNoCaption.Location = New System.Drawing.Point(12, 114)
        Me.lblSerialNoCaption.Name = "lblSerialNoCaption"
        Me.lblSerialNoCaption.Size = New System.Drawing.Size(120, 18)
        '
        'lblSerialNo
        '
        Me.lblSerialNo.Location = New System.Drawing.Point(140, 114)
        Me.lblSerialNo.Name = "lblSerialNo"
        Me.lblSerialNo.Size = New System.Drawing.Size(344, 18)
        '
        'grpOnline
        '
        Me.grpOnline.Controls.Add(Me.btnActivate)
        Me.grpOnline.Controls.Add(Me.btnDeactivate)
        Me.grpOnline.Controls.Add(Me.lblLogin)
        Me.grpOnline.Controls.Add(Me.txtLogin)
        Me.grpOnline.Controls.Add(Me.lblPassword)
        Me.grpOnline.Controls.Add(Me.txtPassword)
        Me.grpOnline.Controls.Add(Me.lblCountry)
        Me.grpOnline.Controls.Add(Me.CountryLookup)
        Me.grpOnline.Controls.Add(Me.btnTryout)
        Me.grpOnline.Location = New System.Drawing.Point(12, 188)
        Me.grpOnline.Name = "grpOnline"
        Me.grpOnline.Size = New System.Drawing.Size(496, 120)
        Me.grpOnline.TabStop = False
        '
        'btnActivate
        '
        Me.btnActivate.Location = New System.Drawing.Point(12, 20)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(150, 25)
        Me.btnActivate.TabIndex = 0
        '
        'btnDeactivate
        '
        Me.btnDeactivate.Location = New System.Drawing.Point(170, 20)
        Me.btnDeactivate.Name = "btnDeactivate"
        Me.btnDeactivate.Size = New System.Drawing.Size(150, 25)
        Me.btnDeactivate.TabIndex = 1
        '
        'lblLogin
        '
        Me.lblLogin.Location = New System.Drawing.Point(12, 58)
        Me.lblLogin.Name = "lblLogin"
        Me.lblLogin.Size = New System.Drawing.Size(76, 18)
        '
        'txtLogin
        '
        Me.txtLogin.Location = New System.Drawing.Point(90, 55)
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(150, 20)
        Me.txtLogin.TabIndex = 2
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(250, 58)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(76, 18)
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(330, 55)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(154, 20)
        Me.txtPassword.TabIndex = 3
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'lblCountry
        '
        Me.lblCountry.Location = New System.Drawing.Point(12, 88)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(76, 18)
        '
        'CountryLookup
        '
        Me.CountryLookup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CountryLookup.Location = New System.Drawing.Point(90, 85)
        Me.CountryLookup.Name = "CountryLookup"
        Me.CountryLookup.Size = New System.Drawing.Size(150, 21)
        Me.CountryLookup.TabIndex = 4
        '
        'btnTryout
        '
        Me.btnTryout.Location = New System.Drawing.Point(330, 83)
        Me.btnTryout.Name = "btnTryout"
        Me.btnTryout.Size = New System.Drawing.Size(154, 25)
        Me.btnTryout.TabIndex = 5
        '
        'grpManual
        '
        Me.grpManual.Controls.Add(Me.lblProductKey)
        Me.grpManual.Controls.Add(Me.txtProductKey)
        Me.grpManual.Controls.Add(Me.btnActivateManually)
        Me.grpManual.Controls.Add(Me.lblRequestID)
        Me.grpManual.Controls.Add(Me.txtRequestID)
        Me.grpManual.Controls.Add(Me.btnDeactivateManually)
        Me.grpManual.Controls.Add(Me.lblDeactivationCode)
        Me.grpManual.Controls.Add(Me.txtDeactivationCode)
        Me.grpManual.Location = New System.Drawing.Point(12, 316)
        Me.grpManual.Name = "grpManual"
        Me.grpManual.Size = New System.Drawing.Size(496, 112)
        Me.grpManual.TabStop = False
        '
        'lblProductKey
        '
        Me.lblProductKey.Location = New System.Drawing.Point(12, 25)
        Me.lblProductKey.Name = "lblProductKey"
        Me.lblProductKey.Size = New System.Drawing.Size(116, 18)
        '
        'txtProductKey
        '
        Me.txtProductKey.Location = New System.Drawing.Point(130, 22)
        Me.txtProductKey.Name = "txtProductKey"
        Me.txtProductKey.Size = New System.Drawing.Size(220, 20)
        Me.txtProductKey.TabIndex = 0
        '
        'btnActivateManually
        '
        Me.btnActivateManually.Location = New System.Drawing.Point(360, 20)
        Me.btnActivateManually.Name = "btnActivateManually"
        Me.btnActivateManually.Size = New System.Drawing.Size(124, 25)
        Me.btnActivateManually.TabIndex = 1
        '
        'lblRequestID
        '
        Me.lblRequestID.Location = New System.Drawing.Point(12, 55)
        Me.lblRequestID.Name = "lblRequestID"
        Me.lblRequestID.Size = New System.Drawing.Size(116, 18)
        '
        'txtRequestID
        '
        Me.txtRequestID.Location = New System.Drawing.Point(130, 52)
        Me.txtRequestID.Name = "txtRequestID"
        Me.txtRequestID.Size = New System.Drawing.Size(220, 20)
        Me.txtRequestID.TabIndex = 2
        '
        'btnDeactivateManually
        '
        Me.btnDeactivateManually.Location = New System.Drawing.Point(360, 50)
        Me.btnDeactivateManually.Name = "btnDeactivateManually"
        Me.btnDeactivateManually.Size = New System.Drawing.Size(124, 25)
        Me.btnDeactivateManually.TabIndex = 3
        '
        'lblDeactivationCode
        '
        Me.lblDeactivationCode.Location = New System.Drawing.Point(12, 85)
        Me.lblDeactivationCode.Name = "lblDeactivationCode"
        Me.lblDeactivationCode.Size = New System.Drawing.Size(116, 18)
        '
        'txtDeactivationCode
        '
        Me.txtDeactivationCode.Location = New System.Drawing.Point(130, 82)
        Me.txtDeactivationCode.Name = "txtDeactivationCode"
        Me.txtDeactivationCode.ReadOnly = True
        Me.txtDeactivationCode.Size = New System.Drawing.Size(220, 20)
        Me.txtDeactivationCode.TabIndex = 4
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.btnExit.Location = New System.Drawing.Point(12, 438)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(120, 25)
        Me.btnExit.TabIndex = 4
        '
        'btnContinue
        '
        Me.btnContinue.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnContinue.Location = New System.Drawing.Point(388, 438)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(120, 25)
        Me.btnContinue.TabIndex = 3
        '
        'frmActivationManager
        '
        Me.AcceptButton = Me.btnContinue
        Me.ClientSize = New System.Drawing.Size(520, 475)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.grpLicense)
        Me.Controls.Add(Me.grpOnline)
        Me.Controls.Add(Me.grpManual)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnContinue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmActivationManager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.grpLicense.ResumeLayout(False)
        Me.grpOnline.ResumeLayout(False)
        Me.grpOnline.PerformLayout()
        Me.grpManual.ResumeLayout(False)
        Me.grpManual.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
