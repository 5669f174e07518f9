''' <summary>
''' A user control that fills its labels with the current license details: the edition title, key
''' kind, expiry text, registered holder, user count and issued flag. The constructor only builds
''' the designer layout, so ShowLicenseInfo must be called before the labels show anything.
''' </summary>
Public Class ucLicenseCertificate

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub ShowLicenseInfo()
        lblEdition.Text = LicenseInfo.GetWindowTitle()
        ' Only the key, expiry and registered-to labels depend on the license type, and a type
        ' matching no case leaves them as they were.
        Select Case LicenseInfo.GetLicenseType()
            Case LicenseInfo.LicenseType.ReducedFunctionality
                lblKey.Text = "Evaluation Key"
                lblExpires.Text = "Expired"
                lblRegisteredTo.Text = LicenseInfo.GetLFString(PPP_Definitions.CharacterField.eMailAddress, 50)
            Case LicenseInfo.LicenseType.Evaluation
                lblKey.Text = "Evaluation Key"
                ' Remaining uses are the difference between the maximum and used run counts.
                lblExpires.Text = "After " & LicenseInfo.GetLFDifference(PPP_Definitions.NumberField.MaxRowProRuns, PPP_Definitions.NumberField.RowProRuns, 1) & " uses"
                lblRegisteredTo.Text = LicenseInfo.GetLFString(PPP_Definitions.CharacterField.eMailAddress, 50)
            Case LicenseInfo.LicenseType.HomeEdition
                lblKey.Text = "Product Key"
                lblExpires.Text = "Never"
                lblRegisteredTo.Text = LicenseInfo.GetLFString(PPP_Definitions.CharacterField.VAR_NAME, 50)
            Case LicenseInfo.LicenseType.SchoolEdition
                lblKey.Text = "Product Key"
                lblExpires.Text = Format(LicenseInfo.GetLFDate(PPP_Definitions.DateField.VAR_EXPIRY_DATE), "Short Date")
                lblRegisteredTo.Text = LicenseInfo.GetLFString(PPP_Definitions.CharacterField.VAR_NAME, 50)
        End Select

        lbUsers.Text = CStr(LicenseInfo.GetLFNumber(PPP_Definitions.NumberField.NoUsers))
        ' This is set for every license type.
        lblIssued.Text = "Yes"
    End Sub
End Class
