''' <summary>
''' Help opens the same troubleshooting topic as the internet troubleshooter form.
''' </summary>
Public Class frmRaceServerTroubleshooter

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        LaunchContextHelp("TroubleshootingInternetconne")
    End Sub
End Class
