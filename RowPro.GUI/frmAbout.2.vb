' Fills the about dialog on load with the version text, display settings, license details and a
' fixed credits text, and opens the linked website when its link is clicked. The constructor must
' call InitializeComponent before Load can use any control. Option Strict Off lets the Object
' returned by IIf be assigned to Text properties without an explicit conversion.
Option Strict Off
Option Explicit On
Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    '********************************************************************************************
    ' Private Functions
    '********************************************************************************************

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'display the version number (and BETA)
        lblVersion.Text = Application.ProductVersion & IIf(blnBetaCopy = True, " Beta", "")
        ' Resolution and frame rate are read from values held outside this form each time the
        ' dialog loads, so it shows whatever is current when it opens.
        lblGraphics.Text = Config.Resolution
        lblFPS.Text = intFPS

        ' The license control fills in its own details, and this form only asks it to show them.
        ucLicenseCertificate.ShowLicenseInfo()

        ' Doubled newlines separate the introduction from the list, and single newlines put each
        ' credit on its own bullet line.
        txtAbout.Text = "RowPro is created by Harbourline Software." & _
                        "  Our special thanks go to the outstanding contributors who have made RowPro possible:" & ControlChars.NewLine & ControlChars.NewLine & _
                        "• Alex Morrow of Coastal Fitness Lab, for the RowPro Training System. " & ControlChars.NewLine & _
                        "• Sam Tiller, Olympic Rowing Coach, for the Coaching Clinic and the 3D rowing modeling. " & ControlChars.NewLine & _
                        "• Chris Vale of Nordwick, for the real-time technologies. " & ControlChars.NewLine & _
                        "• Pat Lindqvist of Brightfold, for the non-real-time technologies. " & ControlChars.NewLine & _
                        "• Robin Ashby of Lumenhaus, for the 3D modeling. " & ControlChars.NewLine & _
                        "• Dana Fuller of Peakline, for the Indoor Rower inter-working. " & ControlChars.NewLine & _
                        "• Jordan Reyes of Webforge, for www.harbourline.example. " & ControlChars.NewLine & _
                        "• Oarcraft Corp, for the opportunity and for the Oarcraft blades used in RowPro. " & ControlChars.NewLine & _
                        "• Westbay Boatworks, for the Pro-Am Elite Rowing Shell used in RowPro. " & ControlChars.NewLine & _
                        "• Lee Harlow of Harlow Imaging, for the photo used in RowPro. "
    End Sub

    Private Sub lnkWebsite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        ' The link label's own displayed text is passed as the address, so editing that text also
        ' changes where the click goes.
        LaunchWebsite(lnkWebsite.Text, LaunchType.Website)
    End Sub
End Class
