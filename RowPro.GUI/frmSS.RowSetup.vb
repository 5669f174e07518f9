' Partial form logic for preparing a rowing session: it reacts to the chosen session source, keeps
' the split and warm-up controls in step with the event type and length, and validates the
' hardware before starting the row. Most members read and write the shared clsSession object,
' chiefly EventType, Duration, WarmUp, WarmDown and Origin. SetSplits relies on CalculateBestSplit
' to choose a split count before it formats the split label. ubtnRow_Click runs its checks in a
' fixed order, shrinks this form, stops any just-row session, and then hands control to playback,
' venue, internet or the warm-up path.
Imports RowPro.OleDb
Imports InFORM.Units
Imports RowPro.Controls
Imports System.Windows.Forms.VisualStyles

Partial Public Class frmSS
    Inherits RowPro.Controls.Template

    ''' <summary>
    ''' Chooses between a prompt and a list for the current origin and enables or disables the Row
    ''' and Quick Race buttons. The Training Plan, Custom and Test branches leave those buttons as
    ''' they are, and the Internet branch changes nothing.
    ''' </summary>
    Private Sub SelectionAlert()
        Select Case clsSession.Origin
            Case SessionOrigin.TrainingPlan
                ' A UserID of 0 ends the check with a message, so a plan list is only shown for a
                ' user with a non-zero ID.
                If clsSession.UserID = 0 Then
                    ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, ml_string(1322, "No Training Plans are available for this user."), "", ""))
                Else
                    If LsvSession.Items.Count > 0 Then
                        ShowSessionList()
                    Else : ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, ml_string(1321, "Either no Training Plan is set as the active plan, or your active plan is out of date."), "", ""))
                    End If
                End If

            Case SessionOrigin.Custom
                If clsSession.UserID = 0 Then
                    ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, ml_string(1320, "No Custom rows are available for this user."), "", ""))
                Else
                    If LsvSession.Items.Count > 0 Then
                        ShowSessionList()
                    Else : ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, ml_string(1319, "There are no Custom rows set up.  Please use the Custom Row Studio in the Control Center to create one."), "", ""))
                    End If
                End If

            Case SessionOrigin.Test
                If clsSession.UserID = 0 Then
                    ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, ml_string(1318, "No Tests are available for this user."), "", ""))
                Else
                    ' Unlike Training Plan and Custom, Test shows the list without first checking
                    ' whether it has any items.
                    ShowSessionList()
                End If

            Case SessionOrigin.Internet

            Case SessionOrigin.Demo
                ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, ml_string(1317, "Click Row to see RowPro replay the Sydney 2000 Olympics Mens Single Sculls final."), "", ""))
                ubtnRow.Enabled = True

            Case SessionOrigin.Venue
                ' Both Row and Quick Race depend on the active layout having at least one ERG
                ' assignment; an empty layout disables both buttons.
                Dim objAssignments As New ArrayList
                objAssignments = Config.ErgFloorPlan.GetAssignments(Config.ActiveRowerLayout)
                If objAssignments.Count = 0 Then
                    ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, ml_string(1921, "Use the Indoor Rower Layout option in the Control Center menu to set up your Concept2 PMs for Venue Racing."), "", ""))
                    ubtnRow.Enabled = False
                    ubtnQuickRace.Enabled = False
                Else
                    ubtnRow.Enabled = True
                    ubtnQuickRace.Enabled = True
                End If

            Case Else
                ubtnRow.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Only matters for Training Plan sessions. It copies the selected row's UnitID into EventType
    ''' and its Length into Duration, then recalculates the splits so the split label matches the
    ''' new session.
    ''' </summary>
    Private Sub comTTSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comTTSelection.SelectedIndexChanged
        If clsSession.Origin = SessionOrigin.TrainingPlan Then
            clsSession.EventType = comTTSelection.DataSource.Rows(comTTSelection.SelectedIndex).Item("UnitID")
            clsSession.Duration = comTTSelection.DataSource.Rows(comTTSelection.SelectedIndex).Item("Length")
            SetSplits()
        End If
    End Sub

    ''' <summary>
    ''' After the modal studio closes, DoEvents lets pending window messages run before the Custom
    ''' list is rebuilt. The list is reloaded so that sessions created in the studio appear.
    ''' </summary>
    Private Sub ubtnCustomSessionStudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubtnCustomSessionStudio.Click
        Dim frmSession As New FrmSessionList
        frmSession.ShowDialog()

        System.Windows.Forms.Application.DoEvents()

        ShowListView(SessionOrigin.Custom)
    End Sub

    ''' <summary>
    ''' Rebuilds the Custom list on every click of the checkbox.
    ''' </summary>
    Private Sub chkShowAllCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowAllCustom.Click
        ShowListView(SessionOrigin.Custom)
    End Sub

    ''' <summary>
    ''' Sets the split label text and Tag from the event type, the duration and the split count. Tag
    ''' holds the raw number and Text holds the formatted version. ManualChange is passed on to
    ''' CalculateBestSplit, so a count chosen by the user is kept as the starting value.
    ''' </summary>
    Public Sub SetSplits(Optional ByVal ManualChange As Boolean = False)
        ' Event types 1 and 2 set the warm-up and warm-down unit labels. Any other type leaves
        ' their visibility unchanged.
        Select Case clsSession.EventType
            Case 1
                lblWarmUpUnit.Visible = True
                lblWarmDnUnit.Visible = True
            Case 2
                lblWarmUpUnit.Visible = False
                lblWarmDnUnit.Visible = False
        End Select

        ' A zero split count or a disabled split panel means no splits. Checking this first also
        ' keeps the divisions below from dividing by zero.
        If nudNumSplits.Value = 0 Or Not pnlSplit.Enabled Then
            lblSplitValue.Text = ("None")
            lblSplitValue.Tag = (0)
        Else
            Select Case clsSession.EventType
                Case 1
                    CalculateBestSplit(100, ManualChange)
                    ' The split length is rounded up. For example, a Duration of 2000 with 20
                    ' splits gives 100, shown as "100m". With 15 splits it gives ceiling(133.3) =
                    ' 134.
                    lblSplitValue.Text = Format(Math.Ceiling(clsSession.Duration / nudNumSplits.Value), "#,##0m")
                    lblSplitValue.Tag = (Math.Ceiling(clsSession.Duration / nudNumSplits.Value))
                    lblWarmUpUnit.Visible = True
                    lblWarmDnUnit.Visible = True
                Case 2
                    CalculateBestSplit(20, ManualChange)
                    ' For type 2, Duration is in seconds. For example, 1800 with 20 splits gives
                    ' 90, shown as "1:30". Splits of 3600 seconds or more switch to the h:mm:ss
                    ' format.
                    lblSplitValue.Text = Format(formula.SecondstoDate(Math.Ceiling(clsSession.Duration / nudNumSplits.Value)), IIf(Math.Ceiling(clsSession.Duration / nudNumSplits.Value) >= 3600, "h:mm:ss", "m:ss"))
                    lblSplitValue.Tag = (Math.Ceiling(clsSession.Duration / nudNumSplits.Value))
                    lblWarmUpUnit.Visible = False
                    lblWarmDnUnit.Visible = False
                Case Else
                    CalculateBestSplit(100, ManualChange)
                    ' For other event types the value does not depend on Duration. It is 100 times
                    ' the split count, so 5 splits give 500.
                    lblSplitValue.Text = Format((100 * nudNumSplits.Value), "#,##0")
                    lblSplitValue.Tag = (100 * nudNumSplits.Value)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Lowers the split count until each split is at least MaxValue long. Without ManualChange the
    ''' count starts at 20. For example, a Duration of 1500 with MaxValue 100 gives 1500/20 = 75,
    ''' which is too small. The loop then tries 19, 18 and so on down to 15, where 1500/15 = 100,
    ''' and stops there.
    ''' </summary>
    Private Sub CalculateBestSplit(ByVal MaxValue As Integer, ByVal ManualChange As Boolean)
        If Not ManualChange Then
            nudNumSplits.Value = 20
        End If

        ' If even one split is shorter than MaxValue (for example, a Duration of 50 against 100),
        ' the loop finds no candidate and the count is left as it was.
        If (clsSession.Duration / nudNumSplits.Value < MaxValue) Then
            For iSplit As Integer = CInt(nudNumSplits.Value - 1) To 1 Step -1
                If (clsSession.Duration / iSplit) >= MaxValue Then
                    nudNumSplits.Value = iSplit
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Makes the Workout and Race buttons act as a pair. The checked one's Tag becomes StartType,
    ''' and the other one is cleared. Clearing it raises this handler again with Checked False,
    ''' which does nothing.
    ''' </summary>
    Private Sub btnStartType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ubtnWorkout.CheckedChanged, ubtnRace.CheckedChanged
        If sender.Checked Then
            clsSession.StartType = sender.Tag
            If sender.Name = "ubtnWorkout" Then ubtnRace.Checked = False Else ubtnWorkout.Checked = False
        End If
    End Sub

    Private Sub btnField_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only the button that becomes checked is handled, so the button being unchecked does not
        ' overwrite the selection.
        If sender.Checked Then SelectGraphic(sender)
    End Sub

    ''' <summary>
    ''' Resets every radio button in pnlLanes to the panel colour, then highlights the chosen one
    ''' and stores its Tag as the session graphic. The reset comes first so that only one button
    ''' stays highlighted.
    ''' </summary>
    Sub SelectGraphic(ByVal objButton As RadioButton)
        For Each ctrButton As Control In pnlLanes.Controls
            If TypeOf ctrButton Is RadioButton Then
                ctrButton.BackColor = pnlLanes.BackColor
            End If
        Next

        objButton.BackColor = colSelectedButton
        clsSession.SessionGraphic = objButton.Tag
    End Sub

    Private Sub nudNumSplits_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Passes True so that CalculateBestSplit starts from the count the user entered instead of
        ' resetting it to 20.
        SetSplits(True)
    End Sub


    ''' <summary>
    ''' Limits the warm-up entry to 50000 for event type 1 and 99 for type 2, calling
    ''' UpdateUserWarmUp only for those two types. It then validates the value and stores it. For
    ''' the time event type the entry is in minutes and is stored in seconds, so 10 becomes 600.
    ''' </summary>
    Private Sub nudWarmUp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Select Case clsSession.EventType
            Case 1
                If sender.value > 50000 Then sender.value = 50000
                clsSession.UpdateUserWarmUp()
            Case 2
                If sender.value > 99 Then sender.value = 99
                clsSession.UpdateUserWarmUp()
        End Select

        ' Validation and storage run for every event type, including the ones that skip the limit
        ' above.
        clsSession.ValidateWarmUpDn(sender.Value, clsSession.EventType)

        clsSession.WarmUp = IIf(clsSession.EventType = conEventType.Time, sender.Value * 60, sender.value)
    End Sub
    ''' <summary>
    ''' Works like the warm-up handler but writes WarmDown: the same 50000 and 99 limits,
    ''' UpdateUserWarmDown only for types 1 and 2, and minutes converted to seconds for the time
    ''' event type.
    ''' </summary>
    Private Sub nudWarmDn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Select Case clsSession.EventType
            Case 1
                If sender.value > 50000 Then sender.value = 50000
                clsSession.UpdateUserWarmDown()
            Case 2
                If sender.value > 99 Then sender.value = 99
                clsSession.UpdateUserWarmDown()
        End Select

        clsSession.ValidateWarmUpDn(sender.Value, clsSession.EventType)

        clsSession.WarmDown = IIf(clsSession.EventType = conEventType.Time, sender.Value * 60, sender.value)
    End Sub



    ''' <summary>
    ''' Starts the selected session, but only if every check for its origin passes. Each failed
    ''' check shows a message and leaves the form unchanged.
    ''' </summary>
    Private Sub ubtnRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ubtnRow.Click
        Cursor.Current = Cursors.WaitCursor

        ' check field is set - only for playback and demo
        If clsSession.Origin = SessionOrigin.Playback Or clsSession.Origin = SessionOrigin.Demo Then
            ' Playback and Demo need at least one entry in Field, because RunPlayback replays
            ' against that field.
            If clsSession.Field.Count = 0 Then
                MessageBox(ml_string(1316, "No Field Set for Playback"), ml_string(1315, "You have not selected a field for your Playback.  Please press the Regatta button to pick your field, and then try again."), MessageBoxStyle.Exclamation)
                Exit Sub
            End If
        ElseIf clsSession.Origin = SessionOrigin.Venue Then
            ' check Race Name is entered - only for Quick Race Venue Rows
            If clsSession.SessionRaceType = clsSessionA.RaceType.Quick Then
                ' GetQuickVenueRace fills objVenueRace before its Description is checked. A blank
                ' name sends focus back to the name box.
                GetQuickVenueRace()
                If objVenueRace.Description = "" Then
                    MessageBox(ml_string(1922, "Race Name is Empty"), ml_string(1923, "You must enter a race name.  Please type one in and try again."), MessageBoxStyle.Exclamation)
                    txtVRName.Focus()
                    Exit Sub
                End If
            End If

            ' check if the correct amount of ERGs is configured
            Dim intErg As Integer = 1

            Dim objAssignments As New ArrayList
            objAssignments = Config.ErgFloorPlan.GetAssignments(Config.ActiveRowerLayout)
            ' Three outcomes are possible: no assignments at all, fewer assignments than the
            ' race's NoErgs, or enough assignments, in which case each ERG is checked in turn.
            If objAssignments.Count = 0 Then
                Dim strMessage As String = String.Format(ml_string(1924, "You need to run the Indoor Rower Layout utility which can be found in the Control Center menu."))
                MessageBox(String.Format(ml_string(1925, "No ERGs Setup for Venue Race")), strMessage, MessageBoxStyle.Exclamation)
                Exit Sub
            ElseIf objAssignments.Count < objVenueRace.NoErgs Then
                Dim strMessage As String = String.Format(ml_string(1995, "The Venue Row you have selected requires {0} Ergs to be set up, but you have only configured {1}.  Either change the Venue Row, or configure more Ergs in the Indoor Rower Layout utility, which can be found in the Control Center menu."), objVenueRace.NoErgs, objAssignments.Count)
                MessageBox(String.Format(ml_string(1996, "Not Enough Ergs Configured for Venue Row")), strMessage, MessageBoxStyle.Exclamation)
                Exit Sub
            Else
                ' For each assignment, SetErgNumber is attempted first, and only an ERG that
                ' accepts its number has its label and firmware checked. A missing PM or
                ' unsupported firmware stops the whole click. ERGs earlier in the list keep the
                ' numbers already set. Any other result from ValidPM lets the loop continue.
                For Each objErg As clsErgAssignment In objAssignments
                    If Rowpro.Realtime.Interop.DeviceManagerM.Instance().SetErgNumber(objErg.SerialNo, objErg.ErgNo) Then
                        Dim strMessage As String
                        Select Case PMInfo.GetInstance().ValidPM(Rowpro.Realtime.Interop.DeviceManagerM.Instance().GetPMLabel(objErg.ErgNo), Rowpro.Realtime.Interop.DeviceManagerM.Instance().GetFirmwareVersion(objErg.ErgNo))
                            Case PMInfo.Issue.PMDoesntExist
                                strMessage = String.Format(ml_string(1926, "ERG# {1} (Serial #: {2}) cannot be found by RowPro.{0}{0}Please check the connection and try again."), vbNewLine, objErg.ErgNo, objErg.SerialNo)
                                MessageBox(String.Format(ml_string(1927, "ERG# {0} Not Found"), objErg.ErgNo), _
                                       strMessage, _
                                       MessageBoxStyle.Exclamation)
                                Exit Sub
                            Case PMInfo.Issue.UnsupportedFirmware
                                strMessage = String.Format(ml_string(1881, "ERG# {1} (Serial #: {2}) , connected to RowPro, is running an older version of Firmware that will not work with RowPro.{0}{0}You must upgrade your {3} Firmware before using it with RowPro.{0}{0}Visit www.concept2.com to download the latest {3} Firmware upgrade package."), vbNewLine, objErg.ErgNo, objErg.SerialNo, objErg.PMType)
                                MessageBox(String.Format(ml_string(1104, "Unsupported {0} Firmware"), objErg.PMType), strMessage, MessageBoxStyle.Exclamation)
                                Exit Sub
                        End Select
                    Else
                        Dim strMessage As String = String.Format(ml_string(1926, "ERG# {1} (Serial #: {2}) cannot be found by RowPro.{0}{0}Please check the connection and try again."), vbNewLine, objErg.ErgNo, objErg.SerialNo)
                        MessageBox(String.Format(ml_string(1927, "ERG# {0} Not Found"), objErg.ErgNo), strMessage, MessageBoxStyle.Exclamation)
                        Exit Sub
                    End If
                Next
            End If

            ' check if the ERG Name is blank for any ERGs.
            For intErg = 0 To comVRErgs.SelectedItem - 1
                ' Checks the third column of each of the first comVRErgs.SelectedItem rows for a
                ' blank name. Row index 0 is reported as ERG# 1, because the message adds 1.
                If lsvErgSetup.Items(intErg).SubItems(2).Text = "" Then
                    Dim strMessage As String = String.Format(ml_string(1928, "The name against ERG# {0} is empty.  Please fill it in and try again."), intErg + 1)
                    MessageBox(ml_string(1929, "ERG Name is Empty"), strMessage, MessageBoxStyle.Exclamation)
                    Exit Sub
                End If
            Next

        Else
            ' For all other origins a single PM is used. It must exist and must not be in error.
            ' Only PM3 and PM4 types then have their firmware checked; other types go straight on.
            Select Case PMInfo.GetInstance().Status
                Case PMInfo.PMStatus.NotExist
                    MessageBox(ml_string(1314, "Undetected PM"), _
                                   String.Format(ml_string(1930, "RowPro cannot detect the Concept2 PM. Either switch it on or make sure that it is plugged in correctly before attempting to row a session.{0}{0}Make sure that the light is green on the bottom of the 3D display."), vbNewLine), _
                                   MessageBoxStyle.Exclamation)
                    Exit Sub
                Case PMInfo.PMStatus.InError
                    MessageBox(ml_string(1931, "Error with PM"), _
                                   String.Format(ml_string(1932, "There appears to be an issue with your Concept2 PM, and RowPro is having difficulting communicating with it. Check to see if there is an error on the Concept2 PM.{0}{0}Make sure that the light is green on the bottom of the 3D display."), vbNewLine), _
                                   MessageBoxStyle.Exclamation)
                    Exit Sub

                Case Else
                    Select Case PMInfo.GetInstance().Type(False)
                        Case PMInfo.PMType.PM3, PMInfo.PMType.PM4
                            If Not PMInfo.GetInstance().ValidPM() Then
                                Dim strMessage As String = String.Format(ml_string(1105, "The {1} connected to RowPro is running an older version of Firmware that will not work with RowPro.{0}{0}You must upgrade your {1} Firmware before using it with RowPro.{0}{0}Visit www.concept2.com to download the latest {1} Firmware upgrade package."), vbNewLine, frmDisplayMediator.GetPMLabel())
                                MessageBox(String.Format(ml_string(1104, "Unsupported {0} Firmware"), PMInfo.GetInstance().PMLabel), strMessage, MessageBoxStyle.Exclamation)
                                Exit Sub
                            End If
                    End Select
            End Select
        End If

        ' This check runs for every origin, after the origin-specific checks above.
        If InvalidQuickRace() Then Exit Sub

        ' check if this Training Plan Session has already been rowed.  If it has, then ask if they would like to row it again.
        If clsSession.Origin = SessionOrigin.TrainingPlan And clsSession.TPSessionRowID > 0 Then
            ' MessageBox returns the chosen button as text, so "Yes" is compared as a string.
            ' Saying yes deletes the earlier TrainingPlanSessionRow record before the row starts
            ' again. Saying no cancels the start.
            If MessageBox(ml_string(1309, "Session Already Rowed"), ml_string(1308, "You have already rowed this Training Plan Session.  Would you like to re-row it?"), MessageBoxStyle.YesNo) = "Yes" Then
                Dim objCnn As New OleDbConnection(db.DBConnectionString)
                Dim strSQL As String
                Dim objCommand As OleDbCommand

                ' The OleDb "?" placeholder is matched by position, so the single parameter added
                ' below supplies RowID whatever name it is given.
                strSQL = "DELETE TrainingPlanSessionRow.* FROM TrainingPlanSessionRow WHERE RowID = ?"
                objCommand = New OleDbCommand(strSQL, objCnn)
                objCommand.Parameters.AddWithValue("RowID", clsSession.TPSessionRowID)
                ' The Finally block closes and disposes the command and connection even if the
                ' delete throws. The exception still leaves this method, and the session is not
                ' started.
                Try
                    objCnn.Open()
                    objCommand.ExecuteNonQuery()
                Finally
                    objCommand.Dispose()
                    objCnn.Close()
                    objCnn.Dispose()
                End Try
            Else
                Exit Sub
            End If
        End If

        ' Close frmSelectSession form in background window
        Me.ClientSize = New System.Drawing.Size(0, 0)
        ' Each property change is followed by Refresh, so the form is repainted at zero size,
        ' without a border, at the screen origin before the slower steps below.
        Me.Refresh()
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.Refresh()
        Me.StartPosition = FormStartPosition.Manual
        Me.Refresh()
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Refresh()

        Cursor.Current = Cursors.WaitCursor

        ' RunNextJustRow is cleared before the abort so that stopping the current just-row does
        ' not start another one.
        JustRowSession.GetInstance.RunNextJustRow = False
        JustRowSession.GetInstance.AbortJustRow()

        Cursor.Current = Cursors.WaitCursor

        ' Only origins other than Playback, Demo and Venue get a log row and a warm-up setup.
        ' GetNextRowID runs before CreateRow so that the new row gets a fresh ID. blnCanAddToLog
        ' can turn off logging alone while the warm-up setup still runs.
        If Not (clsSession.Origin = SessionOrigin.Playback Or clsSession.Origin = SessionOrigin.Demo Or clsSession.Origin = SessionOrigin.Venue) Then
            ' Create new row and export to log file
            If blnCanAddToLog Then
                clsSession.GetNextRowID()
                clsSession.CreateRow()
            End If

            ' Begin warmUp if necessary
            If clsSession.WarmUp > 0 Then
                Call clsSession.SetUpWarmUp(objWarmUpSession, Me, clsSession.WarmUp, "Warm Up")
            End If
        End If

        'Set the DialogResult to OK, so it doesn't throw a warning
        StopInternetTimer()

        Me.DialogResult = DialogResult.OK
        ' Rowing buttons on the main form are disabled before the chosen mode is started.
        MainForm.EnableRowingButtons(False, False)
        If clsSession.Origin = SessionOrigin.Playback Then
            RunPlayback()
        ElseIf clsSession.Origin = SessionOrigin.Demo Then
            clsSession.Field.ResetDemo()
            RunPlayback()
        ElseIf clsSession.Origin = SessionOrigin.Venue Then
            RunVenueRace()
        ElseIf clsSession.Origin = SessionOrigin.Internet Then
            ' Internet rows subscribe to LostConnection and lock the non-rowing buttons before
            ' RunInternetRow starts, so a dropped connection during the row reaches this form's
            ' handler.
            AddHandler NetServerConnection.LostConnection, AddressOf NetServerConnection_LostConnection
            MainForm.EnableNonRowingButtons(False)
            RunInternetRow()
        Else
            ' The checklist is shown only when it is both enabled and not empty. It is shown
            ' modally, owned by frmMain, and disposed afterwards. The cursor is reset first so the
            ' wait cursor is not left over the dialog.
            If clsSession.GetUseCheckList() AndAlso clsSession.GetCheckList() <> "" Then
                Dim frm As New frmCheckList
                frm.txtCheckList.Text = clsSession.GetCheckList()
                Cursor.Current = Cursors.Default

                frm.ShowDialog(frmMain)
                frm.Dispose()

            End If

            System.Windows.Forms.Application.DoEvents()

            Cursor.Current = Cursors.Default
            ' With no warm-up, FinishedWarmUp is called directly, so the main session starts at
            ' once.
            If clsSession.WarmUp > 0 Then
                clsSession.RunWarmUp()
            Else
                FinishedWarmUp()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Loads the stored warm-up and warm-down values into the two controls and sets their step
    ''' size. Any exception, such as a value outside a control's range, is caught and ignored, and
    ''' the controls keep their previous state.
    ''' </summary>
    Public Sub SetWarmUpDown()
        Try
            clsSession.GetWarmUpDown()
            Select Case clsSession.EventType
                Case 1
                    nudWarmUp.Value = (clsSession.WarmUp)
                    nudWarmDn.Value = (clsSession.WarmDown)
                    nudWarmUp.Increment = 250
                    nudWarmDn.Increment = 250
                Case 2
                    ' For type 2, seconds are shown as whole minutes using CInt's
                    ' round-half-to-even, so 90 s becomes 2 and 150 s also becomes 2. A result
                    ' above 99 minutes, such as 6000 s giving 100, is shown as 0.
                    nudWarmUp.Value = IIf(CInt(clsSession.WarmUp / 60) > 99, 0, CInt(clsSession.WarmUp / 60))
                    nudWarmDn.Value = IIf(CInt(clsSession.WarmDown / 60) > 99, 0, CInt(clsSession.WarmDown / 60))
                    nudWarmUp.Increment = 1
                    nudWarmDn.Increment = 1
                ' Type 3 always shows zero warm-up and warm-down and leaves the step size as it
                ' was.
                Case 3
                    nudWarmUp.Value = 0
                    nudWarmDn.Value = 0
            End Select
        Catch ex As Exception

        End Try
    End Sub

End Class
