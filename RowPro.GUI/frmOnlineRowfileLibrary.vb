''' <summary>
''' Closes this form when the close button is clicked, its only handled event.
''' </summary>
Public Class frmOnlineRowfileLibrary

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub
End Class
