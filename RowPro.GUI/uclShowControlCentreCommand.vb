' Command that shows the Control Centre form modally over the display mediator, reports any
' failure through DisplayError, then re-enables every mediator button.
Imports Rowpro.Realtime.Callback.CommandM
Imports Rowpro.Realtime.Interop.DisplayMediatorM

Public Class uclShowControlCentreCommand
    Inherits Rowpro.Realtime.Callback.CommandM

    Private frmControlCentre As frmCC

    Public Sub New()
        ' The field is always Nothing in a new instance, so each command creates its own form.
        If IsNothing(frmControlCentre) Then frmControlCentre = New frmCC
    End Sub

    Public Overrides Sub Execute()
        Cursor.Current = Cursors.WaitCursor
        Try
            frmControlCentre.ShowDialog(frmDisplayMediator)
            frmDisplayMediator.TakeFocus()
        Catch ex As Exception
            DisplayError("Control Center", ex, True)
        End Try

        ' Runs after success or a caught error, so the buttons return either way.
        frmDisplayMediator.EnableButtons(ButtonCode.All)
    End Sub

End Class
