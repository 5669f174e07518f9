''' <summary>
''' Shows the state of the licence file and offers the activation paths that RowProLicense holds:
''' online activation, free tryout and deactivation, and manual activation with a product key or
''' manual deactivation with a request ID. Continue (or Close) goes on with the licence as it is;
''' Exit RowPro, offered when opened from the menu, returns Abort so the caller closes the program.
''' </summary>
Public Class frmActivationManager

    Public Enum Source
        Menu
        Startup
    End Enum

    Private enmSource As Source = Source.Menu

    Public Overloads Function ShowDialog(ByVal From As Source) As System.Windows.Forms.DialogResult
        enmSource = From
        Return MyBase.ShowDialog()
    End Function

    ''' <summary>
    ''' Shows a licence message. RowProLicense calls it directly and raises its Message_Returned
    ''' events with the same arguments while this form is open.
    ''' </summary>
    Public Shared Sub DisplayMessage(ByVal Message As String, ByVal Title As String, ByVal Style As MessageBoxStyle)
        Messaging.MessageBox(Title, Message, Style)
    End Sub

    Private Sub frmActivationManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler RowProLicense.Message_Returned, AddressOf DisplayMessage
        AddHandler RowProLicense.Message_Returned_Close, AddressOf License_MessageReturnedClose
        AddHandler RowProLicense.Activation_Problem, AddressOf License_ActivationProblem

        ml_UpdateControls()
        ' Exit closes the main window, which only the menu caller does.
        btnExit.Visible = (enmSource = Source.Menu)
        DisplayLicense()
    End Sub

    Private Sub frmActivationManager_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The events are Shared, so a closed form must let go of them.
        RemoveHandler RowProLicense.Message_Returned, AddressOf DisplayMessage
        RemoveHandler RowProLicense.Message_Returned_Close, AddressOf License_MessageReturnedClose
        RemoveHandler RowProLicense.Activation_Problem, AddressOf License_ActivationProblem
    End Sub

    Private Sub DisplayLicense()
        lblEdition.Text = RowProLicense.GetInstance.WindowTitle
        lblExpiry.Text = RowProLicense.GetInstance.ExpiryText
        lblRegisteredTo.Text = LicenseInfo.GetLFString(PPP_Definitions.CharacterField.VAR_NAME, 50)
        lblLicenseNo.Text = LicenseInfo.GetLFString(PPP_Definitions.CharacterField.LicenseNo, 50)
        lblSerialNo.Text = RowProLicense.GetInstance.CodeEntryNumber & "-" & RowProLicense.GetInstance.SerialNumber
        ' Only a purchased edition has a key to give back.
        btnDeactivate.Enabled = RowProLicense.GetInstance.IsPurchasedEdition
        btnDeactivateManually.Enabled = RowProLicense.GetInstance.IsPurchasedEdition
    End Sub

    Private Sub License_MessageReturnedClose(ByVal Message As String, ByVal Title As String, ByVal Style As MessageBoxStyle)
        DisplayMessage(Message, Title, Style)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub License_ActivationProblem(ByVal License As License.License, ByVal Result As License.Result)
        Dim dlg As New dlgActivationProblem
        dlg.ShowDialog(License, Result)
        dlg.Dispose()
    End Sub

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        RowProLicense.GetInstance.ActivateOnline()
        DisplayLicense()
    End Sub

    Private Sub btnDeactivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeactivate.Click
        RowProLicense.GetInstance.DeactivateOnline()
        DisplayLicense()
    End Sub

    Private Sub btnTryout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTryout.Click
        If Trim(txtLogin.Text) = "" Or txtPassword.Text = "" Or CountryLookup.SelectedIndex <= 0 Then
            Messaging.MessageBox(ml_string(1862, "Required Fields"), ml_string(1863, "Please fill in all of the Required fields and try again."), Messaging.MessageBoxStyle.Exclamation)
            Exit Sub
        End If
        RowProLicense.GetInstance.ActivateTryoutOnline(txtLogin.Text, txtPassword.Text, CStr(CountryLookup.SelectedItem), PMInfo.GetInstance.PMLabel)
        DisplayLicense()
    End Sub

    Private Sub btnActivateManually_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivateManually.Click
        Try
            RowProLicense.GetInstance.ActivateLicense(Trim(txtProductKey.Text), RowProLicense.GetInstance.CodeEntryNumber, Nothing, lblLicenseNo.Text)
            DisplayMessage(ml_string(916, "RowPro has been successfully activated."), ml_string(917, "Activation Successful"), MessageBoxStyle.Information)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As InvalidCastException
            DisplayMessage(ml_string(901, "The Product Key you have entered is not valid.  Please make sure you have typed it correctly and try again."), ml_string(902, "Invalid Product Key"), MessageBoxStyle.Exclamation)
        Catch ex As Exception
            DisplayMessage(String.Format(ml_string(903, "The following error has occured with this process.{0}{0}{1}{0}{0}Contact the RowPro Helpdesk."), vbNewLine, ex.Message), ml_string(897, "Unknown Issue"), MessageBoxStyle.Exclamation)
        End Try
        DisplayLicense()
    End Sub

    Private Sub btnDeactivateManually_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeactivateManually.Click
        Try
            ' The code is read out to the helpdesk, which frees the key on the server.
            txtDeactivationCode.Text = RowProLicense.GetInstance.DeactivateManually(lblLicenseNo.Text, Trim(txtRequestID.Text))
            DisplayMessage(ml_string(912, "RowPro has been successfully deactivated."), ml_string(913, "Deactivation Successful"), MessageBoxStyle.Information)
        Catch ex As InvalidCastException
            DisplayMessage(ml_string(890, "Your serial number is not valid."), ml_string(891, "Invalid Serial Number"), MessageBoxStyle.Exclamation)
        End Try
        DisplayLicense()
    End Sub

    Public Sub ml_UpdateControls()
        Me.Text = ml_string(2101, "Activation Manager")
        lblHeader.Text = ml_string(2102, "RowPro Activation Manager")
        grpLicense.Text = ml_string(2103, "Current Product Key")
        lblEditionCaption.Text = ml_string(2104, "Edition:")
        lblExpiryCaption.Text = ml_string(2105, "Expiry:")
        lblRegisteredToCaption.Text = ml_string(2106, "Registered To:")
        lblLicenseNoCaption.Text = ml_string(2107, "License Number:")
        lblSerialNoCaption.Text = ml_string(2108, "Serial Number:")
        grpOnline.Text = ml_string(2109, "Online")
        btnActivate.Text = ml_string(2110, "Activate...")
        btnDeactivate.Text = ml_string(2111, "Deactivate...")
        lblLogin.Text = ml_string(2112, "Login")
        lblPassword.Text = ml_string(340, "Password")
        lblCountry.Text = ml_string(2113, "Country")
        btnTryout.Text = ml_string(899, "Free Tryout")
        grpManual.Text = ml_string(2114, "Manual")
        lblProductKey.Text = ml_string(1097, "Product Key")
        btnActivateManually.Text = ml_string(2115, "Activate")
        lblRequestID.Text = ml_string(2116, "Request ID")
        btnDeactivateManually.Text = ml_string(2117, "Deactivate")
        lblDeactivationCode.Text = ml_string(2118, "Deactivation Code")
        btnExit.Text = ml_string(242, "Exit RowPro")
        ' At start-up the program goes on after this form; from the menu it is already running.
        btnContinue.Text = IIf(enmSource = Source.Startup, ml_string(2119, "Continue"), ml_string(35, "Close"))
    End Sub

End Class
