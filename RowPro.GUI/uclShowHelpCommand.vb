' A help command that picks a help page name and opens it through LaunchContextHelp. When
' blnRowingLog is set, the logbook page is always used. Otherwise the page follows the display
' mediator's current help context. Any exception is reported through DisplayError, and the
' mediator's buttons are re-enabled whether or not the launch succeeds.
Imports Rowpro.Realtime.Interop
Imports Rowpro.Realtime.Interop.DisplayMediatorM


Public Class uclShowHelpCommand
    Inherits CommandM

    Public Overrides Sub Execute()
        '############################################################################
        'METHOD:        Execute
        '
        'DESCRIPTION:   Execute the command
        '
        'PARAMETERS:
        '
        'RETURNS:       
        '
        'ASSUMES:
        '
        'NOTES:
        '
        '#####################################################
        Dim strHelpPage As String = "usingtheconcept2logbook"

        Try
            If blnRowingLog Then
                strHelpPage = "usingtheconcept2logbook"

            Else

                Select Case frmDisplayMediator.GetHelpContext
                    Case HelpContext.Home
                        strHelpPage = "RowProHelpHomePage"
                    Case HelpContext.CoachingClinic
                        strHelpPage = "theCoachingClinic"
                    Case HelpContext.InRowDisplayScreen
                        strHelpPage = "theIn_RowDisplay"
                    Case HelpContext.ProgramRowDesigner
                        strHelpPage = "theStart"
                    Case Else
                End Select
            End If


            LaunchContextHelp(strHelpPage)

        Catch ex As Exception
            DisplayError("Help Index", ex, False)
        Finally
            ' This sits in Finally so the buttons come back even when LaunchContextHelp or the
            ' context lookup throws.
            frmDisplayMediator.EnableButtons(ButtonCode.All)
        End Try

    End Sub
End Class
