' Command object that JustRowSession passes to frmDisplayMediator.AdjustFPS in 3D. Its only shown
' member displays RTF welcome text in a modal 700 by 500 prompt.
Option Strict Off
Option Explicit On
Imports Rowpro.Realtime.Callback
Public Class uclCheckFPS
    Inherits Rowpro.Realtime.Callback.CommandM

    Private Sub ShowWelcomeForm(ByVal WelcomeText As String)
        'Show the User Welcome form
        Dim frmWelcome As frmResPrompt

        frmWelcome = New frmResPrompt()
        With frmWelcome
            .btnSettings.Visible = False

            .Width = 700
            .Height = 500
            ' OK sits 24 px from the right edge and 40 px from the bottom. The text box fills the
            ' width less 16 px and the height less 96 px.
            .btnOK.Top = .Height - .btnOK.Height - 40
            .btnOK.Left = .Width - .btnOK.Width - 24
            .rtbPrompt.Width = (.Width - 16)
            .rtbPrompt.Height = (.Height - 96)

            .rtbPrompt.Visible = True
            .TopMost = False
            .Text = "New User Welcome Information"
            .BackColor = System.Drawing.Color.White
            .rtbPrompt.Rtf = WelcomeText

            .ShowDialog(frmDisplayMediator)
            frmDisplayMediator.TakeFocus()
            .Dispose()
        End With
    End Sub

End Class
