Imports RowPro.Controls

Public Class Concept2ID

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Methods "

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Text that is not a whole, non-negative number shows the warning and leaves the dialog
        ' open, so the user's index is changed only by such input.
        If Not System.Text.RegularExpressions.Regex.IsMatch(Me.txtUserID.Text.Trim(), "^[0-9]+$") Then
            Messaging.MessageBox(MLString.ml_string(1347, "Invalid Index#"), _
                                 MLString.ml_string(1181, "The Concept2 Index# must be numeric! Please re-enter and try again."), _
                                 Messaging.MessageBoxStyle.Exclamation)
        Else
            modInit.clsUser.C2Index = Me.txtUserID.Text
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Both links share this handler and open the same ranking page.
    ''' </summary>
    Private Sub llb_LinkClicked(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbForgotID.LinkClicked, llbNoID.LinkClicked

        'Just go to the concept2 website
        LaunchWebsite("www.concept2.com/sranking03/log.asp")
    End Sub

#End Region

End Class
