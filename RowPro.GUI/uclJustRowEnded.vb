' End-of-session command for Just Row, working through the shared clsJustRowSession. When a
' session finishes, it may show a prompt that offers to save the row, and it writes the row
' through CreateRow and SaveRow if asked. It then disposes the session, marks it Disposed and, if
' RunNextJustRow is set, starts the next Just Row at once. Aborted and disposed statuses are left
' alone.
Option Strict Off
Option Explicit On
Imports Rowpro.Realtime.Callback
Imports Rowpro.Realtime.Interop
Public Class uclJustRowEnded
    Inherits Rowpro.Realtime.Callback.CommandM

    Public Overrides Sub Execute()
        Dim frmJustRowPrompt As frmPrompt

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'Select the playlist based on which session is ending.
        Select Case clsJustRowSession.StartSession.GetStatusCode

            ' Nothing is done for an aborted session, so SessionState is not changed here.
            Case Rowpro.Realtime.Interop.SessionM.SessionStatusCode.ABORTED
                '  Do Nothing

            Case Rowpro.Realtime.Interop.SessionM.SessionStatusCode.FINISHED
                'Need to display a form asking if the just row is the next row they want to do.
                If clsJustRowSession.RunNextJustRow AndAlso (Not clsJustRowSession.SuppressPrompt) Then
                    frmJustRowPrompt = New frmPrompt
                    With frmJustRowPrompt
                        .Text = "Just Row Session"
                        .pnlWarmUp.Visible = False
                        .pnlWarmDown.Visible = False

                        .lblMainRow.Text = "Just Row"
                        .lblMainRowStatus.Text = "Completed"

                        ' Saving is offered only when the log has room, the User table count is
                        ' above one, and the license is Evaluation, Home or School. License types
                        ' not listed leave the label and check box as the form sets them.
                        If LicenseInfo.CanAddToLog Then
                            If db.GetTableCount("User", " ") > 1 Then
                                Select Case LicenseInfo.GetLicenseType
                                    Case LicenseInfo.LicenseType.NewLocked, LicenseInfo.LicenseType.ReducedFunctionality
                                        .lblPrompt.Text = "As you do not have access to full functionality then this row cannot be saved to a log.  Please purchase a RowPro license."
                                        .lblPrompt.Visible = True
                                        .chkSaveToLog.Visible = False
                                    Case LicenseInfo.LicenseType.Evaluation, LicenseInfo.LicenseType.HomeEdition, LicenseInfo.LicenseType.SchoolEdition
                                        .lblPrompt.Visible = False
                                        .chkSaveToLog.Visible = True
                                End Select
                            Else
                                .lblPrompt.Text = "As there are no users in the system, this row cannot be saved to a log.  Please create a user in the Control Center or in the Session Setup screen."
                                .lblPrompt.Visible = True
                                .chkSaveToLog.Visible = False
                            End If
                        Else
                            .lblPrompt.Text = "Your rowing log already has the maximum number of entries. Please purchase a copy of RowPro Home Edition."
                            .lblPrompt.Visible = True
                            .chkSaveToLog.Visible = False
                        End If

                        .pnlMainRow.BackColor = System.Drawing.Color.LightGreen

                        .btnSessionDetails.Visible = False
                        'Re-enable the cursor.
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        'Show the form.
                        .ShowDialog(frmDisplayMediator)
                        frmDisplayMediator.TakeFocus()
                        System.Windows.Forms.Application.DoEvents()
                    End With
                    'Get the form info.
                    clsJustRowSession.SaveJustRow = frmJustRowPrompt.SaveJustRow
                    clsJustRowSession.UserID = frmJustRowPrompt.UserID
                    'Save the row.
                    If clsJustRowSession.UserID > 0 AndAlso clsJustRowSession.SaveJustRow Then
                        clsSession.RowID = clsJustRowSession.CreateRow
                        clsSession.SaveRow(True, frmJustRowPrompt.chkSaveStrokes.Checked, clsJustRowSession.StartSession)
                    End If
                    frmJustRowPrompt.Dispose()
                End If

                If clsJustRowSession.RunNextJustRow Then
                    ' A ResolutionSwitch of "f" picks the optimization loading image; any other
                    ' value picks the graphics image.
                    If Config.ResolutionSwitch = "f" Then
                        frmLoading.ShowForm(frmLoading.conLoadingImage.Optimization)
                    Else
                        frmLoading.ShowForm(frmLoading.conLoadingImage.Graphics)
                    End If
                End If

                ' SuppressPrompt covers only one finish, so it is cleared here.
                clsJustRowSession.SuppressPrompt = False
                DisposeSession(clsJustRowSession.StartSession)
                ' Marking the session Disposed after DisposeSession is what ends the wait loop in
                ' AbortJustRow.
                clsJustRowSession.SessionState = JustRowSession.State.Disposed
                If clsJustRowSession.RunNextJustRow Then
                    clsJustRowSession.RunJustRow()
                Else
                    ' When no next row was run, the default is restored so that later sessions
                    ' chain again.
                    clsJustRowSession.RunNextJustRow = True
                End If
            Case Rowpro.Realtime.Interop.SessionM.SessionStatusCode.DISPOSED
                'Do Nothing
        End Select
    End Sub

End Class
