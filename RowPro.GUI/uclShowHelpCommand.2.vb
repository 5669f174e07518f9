' Runs for the help command: it picks a help page from the current display context, opens it, and
' re-enables the display buttons whether or not that succeeds.
Imports Rowpro.Realtime

Public Class uclShowHelpCommand
    Inherits Callback.CommandM

    Public Sub New()

    End Sub

    Public Overrides Sub Execute()
        Dim htmlfilename As String = "usingtheconcept2logbook"
        Try
            ' The rowing log flag takes priority over the display context; a context not listed
            ' below keeps the logbook page set as the default.
            If blnRowingLog Then
                htmlfilename = "usingtheconcept2logbook"
            Else
                Select Case frmDisplayMediator.GetHelpContext()
                    Case Interop.DisplayMediatorM.HelpContext.eNormal
                        htmlfilename = "RowProHelpHomePage"
                    Case Interop.DisplayMediatorM.HelpContext.eCoachingClinic
                        htmlfilename = "theCoachingClinic"
                    Case Interop.DisplayMediatorM.HelpContext.eInRowDisplay
                        htmlfilename = "theIn_RowDisplay"
                    Case Interop.DisplayMediatorM.HelpContext.eToolbar
                        htmlfilename = "theStart"
                End Select
            End If

            LaunchContextHelp(htmlfilename)
        Catch ex As Exception
            DisplayError("Help Index", ex, False)
        Finally
            ' Runs even when LaunchContextHelp throws and the error is shown, so all buttons are
            ' enabled again in every case.
            frmDisplayMediator.EnableButtons(Interop.DisplayMediatorM.ButtonCode.eAll)
        End Try
    End Sub

End Class
