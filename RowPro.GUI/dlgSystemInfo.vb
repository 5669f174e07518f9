''' <summary>
''' Shows a dialog with a read-only copy of the system information string loaded from GlobalStrings.
''' Copy puts that text on the clipboard, and OK closes the dialog with an OK result.
''' </summary>
Public Class dlgSystemInfo

#Region " Event Handlers "

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCopyInfo_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnCopyInfo.Click
        Clipboard.SetText(txtSystemInfo.Text)
    End Sub

#End Region

    Private Sub dlgSystemInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtSystemInfo.Text = GlobalStrings.GetInstance().SystemInfo
    End Sub
End Class
