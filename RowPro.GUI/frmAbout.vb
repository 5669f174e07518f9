''' <summary>
''' Fills the about box when it loads. Five labels are moved onto the logo picture box so they draw
''' over its image. The version, licence, edition and build texts are then built from version and
''' licence-field lookups. The credits text is fixed. InitialiseLabel is the only helper, and every
''' label shown over the logo goes through it.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '---------------------------------------------------------
        ' Name: 	    frmAbout_Load
        '
        ' Purpose:	    Initializes the controls on the screen
        '
        ' Inputs:	    n/a
        '
        ' Returns:      
        '
        ' Date:	        10.05.2005
        '
        '---------------------------------------------------------

        '- Transpose the labels to the background
        InitialiseLabel(lblVersionHeader)
        InitialiseLabel(lblVersion)
        InitialiseLabel(lblLicence)
        InitialiseLabel(lblEdition)
        InitialiseLabel(lblBuild)

        ' Only the major part of the version is shown here. The build number goes on its own label
        ' below.
        lblVersion.Text = GetVersion(modGlobal.VersionType.MajorPart)


        lblLicence.Text = "License: " & LicenseInfo.GetLFString(PPP_Definitions.CharacterField.LicenseNo, 50)
        ' The erg count is read from a two-character licence field. If that field is not numeric,
        ' for example "xx", the text falls back to "0-Erg" instead of showing raw characters. With
        ' a numeric field such as "12", the text ends in "12-Erg".
        lblEdition.Text = RowProLicense.GetInstance.WindowTitle & " " & LicenseInfo.GetLFNumber(PPP_Definitions.NumberField.NoUsers) & "-User " & _
                        IIf(IsNumeric(LicenseInfo.GetLFString(PPP_Definitions.CharacterField.NoErgs, 2)), LicenseInfo.GetLFString(PPP_Definitions.CharacterField.NoErgs, 2), 0) & "-Erg"
        ' The " Beta" suffix is added only when blnBetaCopy is set. Otherwise an empty string is
        ' appended, so the text is just "Build" and the build part.
        lblBuild.Text = "Build " & GetVersion(modGlobal.VersionType.Build) & IIf(blnBetaCopy, " Beta", "")
        txtAbout.Text = "RowPro is created by SolvoNix Inc.  Our special " & _
                            "thanks go to the outstanding contributors who have made RowPro possible:" & _
                            vbCrLf & vbCrLf & _
                            "• Alex Morgan of Coachwise Group, for the RowPro Training System. " & vbCrLf & _
                            "• Chris Walker, Olympic Rowing Coach, for the Coaching Clinic and the 3D rowing modeling. " & vbCrLf & _
                            "• Sam Porter of Garlanex, for the real-time technologies. " & vbCrLf & _
                            "• Pat Ellis of Zenneza, for the non-real-time technologies. " & vbCrLf & _
                            "• Robin Hale of Pixelmere Graphics, for the 3D modeling. " & vbCrLf & _
                            "• Lee Carter of Ridgeway Devices, for the Indoor Rower inter-working. " & vbCrLf & _
                            "• Dana Brooks of Eldator, for www.solvonix.example. " & vbCrLf & _
                            "• Concept2 Inc, for the opportunity and for the Fairline Oars used in RowPro. " & vbCrLf & _
                            "• Brookside Boatworks, for the Pro-Am Elite Rowing Shell used in RowPro. "

    End Sub
    Private Sub InitialiseLabel(ByRef Label As Label)
        '---------------------------------------------------------
        ' Name: 	    InitialiseLabel
        '
        ' Purpose:	    Initialises the label
        '
        ' Inputs:	    n/a
        '
        ' Returns:      
        '
        ' Date:	        10.05.2005
        '
        '---------------------------------------------------------
        With Label
            ' In WinForms, a transparent label paints its parent's background. The label must
            ' therefore be parented to picLogo to show the logo behind it. Left on the form, it
            ' would show the form's background instead.
            .Parent = Me.picLogo
            .BackColor = Color.Transparent
            ' Every label gets the same fixed blue, RGB 0,71,115.
            .ForeColor = Color.FromArgb(0, 71, 115)
        End With
    End Sub

  
End Class
