''' <summary>
''' A modal dialog that shows and edits a license number. ShowDialog puts the passed License's
''' number in the text box, but the Load handler runs during the show and replaces it with the value
''' read from LicenseInfo, so the stored field is what appears. OK rejects a blank or
''' whitespace-only entry. Otherwise it writes the text to both the License object and LicenseInfo
''' and closes with OK, while Cancel closes without saving.
''' </summary>
Public Class dlgLicenseNo
    Dim objLicense As New License.License

    Overloads Function ShowDialog(ByRef License As License.License) As System.Windows.Forms.DialogResult
        objLicense = License

        txtLicenseNo.Text = objLicense.LicenseNo

        ShowDialog()

        Return Me.DialogResult
    End Function

    Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK.Click
        If String.IsNullOrEmpty(Trim(txtLicenseNo.Text)) Then
            Messaging.MessageBox(MLString.ml_string(2008, "Enter a License Number"), _
                                            MLString.ml_string(2009, "Please enter a License Number and then click the OK button.  Otherwise click Cancel to exit."), Messaging.MessageBoxStyle.OKOnly)
        Else
            ' The text is stored untrimmed, because the trim is used only for the blank check.
            objLicense.LicenseNo = txtLicenseNo.Text
            LicenseInfo.SetLFString(PPP_Definitions.CharacterField.LicenseNo, txtLicenseNo.Text)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub lnkOnlineCustomerProfile_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOnlineCustomerProfile.LinkClicked
        LaunchWebsite("http://www.vendor.example/productkeys")
    End Sub

    Private Sub dlgLicenseNo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtLicenseNo.Text = LicenseInfo.GetLFString(PPP_Definitions.CharacterField.LicenseNo, 50)
    End Sub
End Class
