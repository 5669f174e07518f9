' Runs a session setup dialog as a command: Execute shows it modally over the display mediator,
' re-enables the mediator's buttons on Cancel, then returns focus to the mediator.
Option Strict On
Option Explicit On
Public Class uclShowSessionCommand
    Inherits Realtime.Callback.CommandM

#Region "Members"
    Private frmSessionSetup As frmSS
#End Region

    Public Sub New()
        If IsNothing(frmSessionSetup) Then
            frmSessionSetup = New frmSS
        End If
    End Sub
    Public Overrides Sub Execute()
        Cursor.Current = Cursors.WaitCursor
        Try
            ' Only a Cancel result restores every button here; any other result leaves the button
            ' state untouched.
            If frmSessionSetup.ShowDialog(frmDisplayMediator) = DialogResult.Cancel Then
                frmDisplayMediator.EnableButtons(Rowpro.Realtime.Interop.DisplayMediatorM.ButtonCode.All)
            End If
            frmDisplayMediator.TakeFocus()
        Catch ex As Exception
            ' Any exception from the dialog or the mediator calls is reported under a "Session
            ' Setup" caption.
            DisplayError("Session Setup", ex, True)
        End Try
    End Sub

End Class
