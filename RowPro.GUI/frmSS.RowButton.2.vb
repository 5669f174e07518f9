' Checks whether a rowing session can start, stops any running just-row session, and then hands
' control to playback, an internet row, or a local row with an optional checklist and warm-up. The
' branching depends on clsSession.SessionOrigin: 8 leads to RunPlayback and skips the monitor
' checks, 10 leads to RunInternetRow, and every other value runs a local row. SetWarmUpDown copies
' the warm-up and warm-down amounts from clsSession into the two spin controls, scaled to suit the
' event type. Both methods work from shared clsSession state rather than from parameters.
Option Strict On
Imports Rowpro.Realtime.Interop

Partial Public Class frmSS
    Inherits System.Windows.Forms.Form

#Region " Class Level Variables "
#Region "Declarations"

#End Region
#End Region

#Region "Event Handlers"

#Region "Button Clicks"

    Private Sub btnRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRow.Click
        Cursor.Current = Cursors.WaitCursor

        ' For origin 8, the only requirement is a non-empty field. The PM, firmware, quick-race
        ' and training-plan checks in the Else branch are not applied.
        If clsSession.SessionOrigin = 8 Then
            If clsSession.Field.Count = 0 Then
                MsgBox("You have not selected a field for your Playback.  Please press the Regatta button to pick your field, and then try again.", MsgBoxStyle.Exclamation, "No Field Set for Playback")
                Exit Sub
            End If
        Else

            If PMInfo.PMType = clsPMInfo.conPMType.None Then
                MsgBox("RowPro cannot detect the Concept2 PM. Either switch it on or make sure that it is plugged in correctly before attempting to row a session." + ControlChars.NewLine + ControlChars.NewLine + "Make sure that the light is green on the bottom of the 3D display.", MsgBoxStyle.Exclamation, "Undetected PM")
                Exit Sub
            End If

            ' Firmware is checked only when the monitor is a PM3. Any other detected type goes
            ' straight on to the quick-race check.
            If PMInfo.PMType = clsPMInfo.conPMType.PM3 Then
                If Not PMInfo.ValidPM() Then
                    Dim strMessage As String
                    strMessage = "The " + frmDisplayMediator.GetPMLabel + " connected to RowPro is running an older version of Firmware that will not work with RowPro." + ControlChars.NewLine + ControlChars.NewLine

                    strMessage = strMessage + "You must upgrade your " + frmDisplayMediator.GetPMLabel + " Firmware before using it with RowPro." + ControlChars.NewLine + ControlChars.NewLine

                    strMessage = strMessage + "Visit www.concept2.com to download the latest " + frmDisplayMediator.GetPMLabel + " Firmware upgrade package."

                    MsgBox(strMessage, MsgBoxStyle.Exclamation, "Unsupported " + PMInfo.PMLabel + " Firmware")
                    Exit Sub
                End If
            End If

            If InvalidQuickRace() Then
                Exit Sub
            End If

            ' A positive TPSessionRowID on an origin 2 session is treated as already rowed. Yes
            ' deletes that TrainingPlanSessionRow record before the row starts, and No leaves the
            ' form without starting anything.
            If clsSession.SessionOrigin = 2 And clsSession.TPSessionRowID > 0 Then
                If MsgBox("You have already rowed this Training Plan Session.  Would you like to re-row it?", MsgBoxStyle.YesNo, "Session Already Rowed") = MsgBoxResult.Yes Then
                    Using Cn As New OleDb.OleDbConnection(DBConnectionString)
                    Dim strSQL As String
                    strSQL = "DELETE TrainingPlanSessionRow.* FROM TrainingPlanSessionRow WHERE RowID = ?"
                    Dim Cm As New OleDb.OleDbCommand(strSQL, Cn)
                    Cm.Parameters.AddWithValue("@RowID", clsSession.TPSessionRowID)
                    Cn.Open()
                    Cm.ExecuteNonQuery()
                    Cn.Close()
                    Cn.Dispose()
                    End Using
                Else
                    Exit Sub
                End If
            End If

        End If

        ' The pending just-row flag is cleared and any just-row session is aborted before the new
        ' session begins.
        clsJustRowSession.RunNextJustRow = False
        clsJustRowSession.AbortJustRow()

        Cursor.Current = Cursors.WaitCursor
        If clsSession.SessionOrigin <> 8 Then

            ' A new log row is created only when blnCanAddToLog is set, and never for playback.
            If blnCanAddToLog Then
                clsSession.GetNextRowID()
                clsSession.CreateRow()
            End If

            ' The warm-up is only prepared here. It runs later through RunWarmUp, after the form
            ' is hidden and any checklist is dismissed.
            If clsSession.WarmUp > 0 Then
                clsSession.SetUpWarmUp(objWarmUpSession, Me, clsSession.WarmUp, "Warm Up")
            End If

        End If

        Me.Visible = False
        StopInternetTimer()
        DialogResult = Windows.Forms.DialogResult.OK

        frmDisplayMediator.DisableButtons(DisplayMediatorM.ButtonCode.Colors Or DisplayMediatorM.ButtonCode.Title)
        frmDisplayMediator.EnableButtons(DisplayMediatorM.ButtonCode.Icon Or DisplayMediatorM.ButtonCode.Close)


        'Start the Row

        If clsSession.SessionOrigin = 8 Then
            Chat.Disconnect(False)
            RunPlayback()
        ElseIf clsSession.SessionOrigin = 10 Then
            RunInternetRow()
        Else
            Chat.Disconnect(False)
            ' The checklist is shown modally, so the row does not start until it is closed. The
            ' cursor is reset first so that the dialog does not show the wait cursor.
            If clsSession.GetUseCheckList = True Then
                If clsSession.GetCheckList <> "" Then
                    Dim frmForm As New frmCheckList
                    frmForm.txtCheckList.Text = clsSession.GetCheckList
                    Cursor.Current = Cursors.Default
                    frmForm.ShowDialog(frmDisplayMediator)
                    frmDisplayMediator.TakeFocus()
                    frmForm.Dispose()
                End If
            End If

            Me.Hide()
            ' DoEvents lets the hidden form finish repainting before the warm-up or main row
            ' begins.
            Application.DoEvents()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' With no warm-up, FinishedWarmUp is called directly, so the main row starts at once.
            If clsSession.WarmUp > 0 Then
                clsSession.RunWarmUp()
            Else
                FinishedWarmUp()
            End If
        End If

        Exit Sub

    End Sub

    Public Sub SetWarmUpDown()
        ' Any exception is swallowed. If a value is out of a control's range, the controls may be
        ' left partly updated.
        Try
            clsSession.GetWarmUpDown()

            ' Type 1 shows the raw values in steps of 250. Type 2 converts seconds to whole
            ' minutes: 600 gives 10, and 90 rounds to 2. Any result over 99 is shown as 0; for
            ' example, 6000 seconds gives 100, which becomes 0. Type 3 zeroes both controls, and
            ' any other type leaves them unchanged.
            Select Case clsSession.EventType
                Case 1
                    nudWarmUp.Value = clsSession.WarmUp
                    nudWarmDn.Value = clsSession.WarmDown
                    nudWarmUp.Increment = 250
                    nudWarmDn.Increment = 250
                Case 2
                    nudWarmUp.Value = CDec(IIf(CInt(clsSession.WarmUp / 60) > 99, 0, CInt(clsSession.WarmUp / 60)))
                    nudWarmDn.Value = CDec(IIf(CInt(clsSession.WarmDown / 60) > 99, 0, CInt(clsSession.WarmDown / 60)))
                    nudWarmUp.Increment = 1
                    nudWarmDn.Increment = 1
                Case 3
                    nudWarmUp.Value = 0
                    nudWarmDn.Value = 0

            End Select
        Catch ex As Exception

        End Try
    End Sub
#End Region

#End Region

 End Class
