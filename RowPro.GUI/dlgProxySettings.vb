''' <summary>
''' Dialog that hosts the internet settings control, which is created on first load, and closes with
''' an OK result when OK is clicked.
''' </summary>
Public Class dlgProxySettings

    Private WithEvents InternetSettings As uclInternetSettings

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub dlgProxySettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The check adds the control only once per dialog instance.
        If InternetSettings Is Nothing Then
            InternetSettings = New uclInternetSettings()
            Me.Controls.Add(InternetSettings)
            InternetSettings.BringToFront()
        End If
    End Sub
End Class
