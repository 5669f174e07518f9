''' <summary>
''' Opens the internet connection troubleshooting help topic when Help is clicked.
''' </summary>
Public Class frmInternetTroubleshooter

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        LaunchContextHelp("TroubleshootingInternetconne")
    End Sub

End Class
