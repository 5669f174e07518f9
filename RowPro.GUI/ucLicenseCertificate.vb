' Fills the license certificate labels from the RowProLicense and LicenseInfo singletons when
' ShowLicenseInfo is called. Evaluation licenses label the key "Tryout Key". Home, school and gym
' editions say "Product Key", and any other type leaves that label unchanged. The issued label
' always shows string 794.
Partial Public Class ucLicenseCertificate

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub ShowLicenseInfo()
        '-- Populate details on screen
        '-------------------------------
        Me.lblEdition.Text = RowProLicense.GetInstance.WindowTitle
        Select Case RowProLicense.GetInstance.LicenseType
            Case RowProLicense.LicenseTypeOf.Evaluation
                Me.lblKey.Text = ml_string(1096, "Tryout Key")
            Case RowProLicense.LicenseTypeOf.HomeEdition
                Me.lblKey.Text = ml_string(1097, "Product Key")
            Case RowProLicense.LicenseTypeOf.SchoolEdition, RowProLicense.LicenseTypeOf.GymEdition
                Me.lblKey.Text = ml_string(1097, "Product Key")
        End Select
        Me.lblExpires.Text = RowProLicense.GetInstance.ExpiryText
        Me.lbUsers.Text = CStr(LicenseInfo.GetLFNumber(PPP_Definitions.NumberField.NoUsers))
        Me.lblIssued.Text = ml_string(794, "Yes")

    End Sub

End Class
