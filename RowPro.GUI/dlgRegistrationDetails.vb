''' <summary>
''' A Windows Forms dialog that collects a user's registration details, checks them, and returns
''' them through UserDetails. The OK handler checks the required fields, then the email shape, then
''' password length, then that the passwords match. On the first failure it shows a message and
''' leaves the dialog open. Only when every check passes does it fill the user object, set
''' DialogResult to OK and close. Cancel closes with DialogResult Cancel and leaves the object
''' untouched.
''' </summary>
Public Class dlgRegistrationDetails

    ''' <summary>
    ''' Created with the form, so UserDetails is never Nothing, but its fields stay unset unless OK
    ''' has passed validation.
    ''' </summary>
    Private objUserDetails As New License.User
    Public ReadOnly Property UserDetails() As License.User
        Get
            Return objUserDetails
        End Get
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        'Check that required fields are entered.
        If String.IsNullOrEmpty(txtFirstName.Text) Or _
            String.IsNullOrEmpty(txtSurname.Text) Or _
            String.IsNullOrEmpty(txtAddress1.Text) Or _
            String.IsNullOrEmpty(txtCity.Text) Or _
            CountryLookup.SelectedIndex = -1 Or _
            String.IsNullOrEmpty(txtZipCode.Text) Or String.IsNullOrEmpty(txtEmailAddress.Text) Then

            Messaging.MessageBox(ml_string(1862, "Required Fields"), _
                                 ml_string(1863, "Please fill in all of the Required fields and try again."), _
                                 Messaging.MessageBoxStyle.Exclamation)
            Exit Sub
        End If

        'Validate Email Address
        Dim rePattern As New System.Text.RegularExpressions.Regex("\S+@\S+\.\S+")
        If rePattern.IsMatch(txtEmailAddress.Text) = False Then

            Messaging.MessageBox(ml_string(1864, "Invalid Email Address"), _
                                 String.Format(ml_string(1865, "{0} is not a valid email address.  Please try again."), txtEmailAddress.Text), _
                                 Messaging.MessageBoxStyle.Exclamation)
            Exit Sub
        End If

        'Check Password
        If txtPassword.Text.Length < 5 Then

            Messaging.MessageBox(ml_string(1866, "Passwords Length"), _
                                 ml_string(1867, "The password must have at least 5 characters.  Please try again."), _
                                 Messaging.MessageBoxStyle.Exclamation)
            Exit Sub
        End If

        'Check passwords match.
        If txtPassword.Text <> txtRetypePassword.Text Then

            Messaging.MessageBox(ml_string(1868, "Passwords Not Matched"), _
                                 ml_string(1869, "The password you entered does not match the password you retyped.  Please try again."), _
                                 Messaging.MessageBoxStyle.Exclamation)
            Exit Sub
        End If

        'Store the details
        objUserDetails.Firstname = txtFirstName.Text
        objUserDetails.Surname = txtSurname.Text

        ' Each successful OK builds a new Address that replaces any earlier one on the user
        ' object.
        Dim billAddress As New License.Address
        billAddress.Company = txtCompany.Text
        billAddress.Street1 = txtAddress1.Text
        billAddress.Street2 = txtAddress2.Text
        billAddress.Suburb = txtSuburb.Text
        billAddress.City = txtCity.Text
        ' The country and state take the lookups' selected text; the state is not a required
        ' field, so it may be empty.
        billAddress.CountryCode = CountryLookup.SelectedText
        billAddress.State = StateLookup.SelectedText
        billAddress.Zip = txtZipCode.Text
        objUserDetails.BillingAddress = billAddress

        objUserDetails.EmailAddress = txtEmailAddress.Text
        objUserDetails.Password = txtPassword.Text

        'dialog result
        DialogResult = Windows.Forms.DialogResult.OK
        ' Callers should read UserDetails only after ShowDialog returns OK.
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub


End Class
