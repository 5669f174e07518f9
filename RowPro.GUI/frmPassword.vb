''' <summary>
''' Asks for the password that frmExport writes into a row file. The caller reads txtPassword
''' after OK; the password is typed twice so that a typing slip does not lock the file.
''' </summary>
Public Class frmPassword

    Private Sub frmPassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ml_UpdateControls()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtPassword.Text <> txtConfirm.Text Then
            Messaging.MessageBox(ml_string(1868, "Passwords Not Matched"), _
                                 ml_string(1869, "The password you entered does not match the password you retyped.  Please try again."), _
                                 Messaging.MessageBoxStyle.Exclamation)
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public Sub ml_UpdateControls()
        Me.Text = ml_string(340, "Password")
        lblPassword.Text = ml_string(1342, "Enter the Rowfile password")
        lblConfirm.Text = ml_string(2120, "Retype the password")
        btnOK.Text = ml_string(17, "OK")
        btnCancel.Text = ml_string(18, "Cancel")
    End Sub

End Class
