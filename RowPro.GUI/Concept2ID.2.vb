Public Class Concept2ID

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnExportRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportRow.Click
        ' Only whole, non-negative numbers are accepted. On failure
        ' DialogResult stays unset, so the dialog stays open.
        If Not System.Text.RegularExpressions.Regex.IsMatch(Me.TxtUserId.Text.Trim(), "^[0-9]+$") Then
            MsgBox("The Concept2 Index# must be numeric! Please re-enter and try again.", MsgBoxStyle.Exclamation)
        Else : clsUser.C2Index = Me.TxtUserId.Text
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Hide()
        End If
    End Sub

    Private Sub llb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbForgotID.LinkClicked, llbNoID.LinkClicked
        ' Both links open the same logbook page.
        LaunchWebsite("www.concept2.com/sranking03/log.asp", LaunchType.Website)
    End Sub
End Class
