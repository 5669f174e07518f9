' Sets up a training session on the form from the user's current training plan.
' LoadTrainingPlanDataSet fills dstTrainingPlan with one row per day, and CheckTrainingPlanSession
' then copies a chosen row into the shared clsSession state and the warm-up, split, time-trial and
' Row controls, so the table must be loaded first. SetSplits reads clsSession.EventType,
' clsSession.Duration and pnlSplit.Enabled, so they are set before it runs; it then calls
' CalculateBestSplit, which may change nudNumSplits. For time events, durations and warm-ups are
' held in seconds but shown in minutes.
Imports Rowpro.RK
Imports System.Math
Imports VB = Microsoft.VisualBasic

Partial Public Class frmSS
    Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region

#Region " Form Load "


    ''' <summary>
    ''' Opens the users dialog modally and reloads the who-are-you combo only when the dialog sets
    ''' ReLoadList.
    ''' </summary>
    Private Sub btnNewUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewUser.Click
        Dim frmUsers As New frmUsers
        frmUsers.ShowDialog()
        Application.DoEvents()

        If frmUsers.ReLoadList = True Then
            clsUser.LoadUserList(comWhoAreYou)
        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after ReLoadList has been read.
        frmUsers.Dispose()

    End Sub

#End Region

#Region " Training Plans "

    ''' <summary>
    ''' Rebuilds the "Result" table with one row for each of seven days, from three days ago to
    ''' three days ahead. If no current valid plan is found, the table keeps its columns but has no
    ''' rows.
    ''' </summary>
    Public Sub LoadTrainingPlanDataSet()

        Dim dstT As New DataSet
        ' The 20 slots match the 20 columns added below, in the same order, because
        ' Rows.Add(objValues) assigns values by position.
        Dim objValues(19) As Object
        Dim typParams() As typParameters
        Dim intDay As Integer

        ' Without this clear, adding a second table named "Result" on a later call would throw a
        ' duplicate-name error.
        dstTrainingPlan.Tables.Clear()

        dstTrainingPlan.Tables.Add("Result")
        dstTrainingPlan.Tables("Result").Columns.Add("TrainingPlanSessionID")
        dstTrainingPlan.Tables("Result").Columns.Add("Description")
        dstTrainingPlan.Tables("Result").Columns.Add("TrainingType")
        dstTrainingPlan.Tables("Result").Columns.Add("SessionDate")
        dstTrainingPlan.Tables("Result").Columns.Add("RowDescription")
        dstTrainingPlan.Tables("Result").Columns.Add("HRBand")
        dstTrainingPlan.Tables("Result").Columns.Add("RowID")
        dstTrainingPlan.Tables("Result").Columns.Add("Selection")
        dstTrainingPlan.Tables("Result").Columns.Add("CanRace")
        dstTrainingPlan.Tables("Result").Columns.Add("Duration")
        dstTrainingPlan.Tables("Result").Columns.Add("TrainingFocusID")
        dstTrainingPlan.Tables("Result").Columns.Add("SRBand")
        dstTrainingPlan.Tables("Result").Columns.Add("IntervalReps")
        dstTrainingPlan.Tables("Result").Columns.Add("IntervalDuration")
        dstTrainingPlan.Tables("Result").Columns.Add("IntervalRest")
        dstTrainingPlan.Tables("Result").Columns.Add("EventTypeID")
        dstTrainingPlan.Tables("Result").Columns.Add("WarmUp")
        dstTrainingPlan.Tables("Result").Columns.Add("WarmDown")
        dstTrainingPlan.Tables("Result").Columns.Add("Optional")
        dstTrainingPlan.Tables("Result").Columns.Add("Color")

        '*** check for current valid plan
        typParams = db.AddParameterToArray(typParams, "UserID", clsSession.UserID, 0)
        ' A nonzero integer result counts as True and means the user has a current valid plan.
        If db.GetInteger(db.sqlGetCurrentValidPlan, typParams) Then

            ' intDay maps to the date offset intDay - 4, so intDay 1 is three days ago, 4 is today
            ' and 7 is three days ahead.
            For intDay = 1 To 7

                ' Resets the parameter array so that each day's query gets only its own UserID and
                ' CompareDay, not the parameters of earlier days.
                typParams = Nothing
                typParams = db.AddParameterToArray(typParams, "UserID", clsSession.UserID, 0)
                typParams = db.AddParameterToArray(typParams, "CompareDay", intDay, 0)

                dstT = db.GetDataSet(dstT, db.sqlGetCurrentPlanSessions, typParams)

                ' A day with no session gets a placeholder Rest Day row with ID 0 and zero or
                ' empty values.
                If dstT.Tables(0).Rows.Count = 0 Then

                    objValues(0) = 0
                    objValues(1) = "Rest Day"
                    objValues(2) = ""
                    objValues(3) = VB.Format(DateAdd(DateInterval.Day, intDay - 4, Now), "ddd")
                    objValues(4) = ""
                    objValues(5) = ""
                    objValues(6) = 0
                    ' The Selection text is the short weekday name, the day of the month, two tabs
                    ' and "Rest Day".
                    objValues(7) = WeekdayName(Weekday(DateAdd(DateInterval.Day, intDay - 4, Now), FirstDayOfWeek.System), True, FirstDayOfWeek.System) & " " & VB.Format(DateAdd(DateInterval.Day, intDay - 4, Now), "dd") & vbTab & vbTab & "Rest Day"
                    objValues(8) = 0
                    objValues(9) = "Rest Day"
                    objValues(10) = 0
                    objValues(11) = 0
                    objValues(12) = 0
                    objValues(13) = 0
                    objValues(14) = 0
                    objValues(15) = 0
                    objValues(16) = 0
                    objValues(17) = 0
                    objValues(18) = ""
                    objValues(19) = 0

                    dstTrainingPlan.Tables("Result").Rows.Add(objValues)

                Else

                    ' Only the first session of the day is kept. ImportRow matches columns by
                    ' name, so the query's column names must match the ones added above.
                    dstTrainingPlan.Tables("Result").ImportRow(dstT.Tables(0).Rows(0))

                End If

                ' Empties dstT before it is used again for the next day's query.
                dstT.Clear()

            Next

        End If

        dstT.Dispose()

    End Sub

    ''' <summary>
    ''' Loads row intIndex into clsSession and the controls. Any exception, such as a bad index or a
    ''' DBNull in a converted field, is caught and shown as a message instead of being passed on.
    ''' </summary>
    Public Sub CheckTrainingPlanSession(ByVal intIndex As Integer)

        Dim intItem As Integer
        Dim intPos As Integer = 0

        Try

            clsSession.TrainingPlanSessionID = dstTrainingPlan.Tables("Result").Rows(intIndex).Item("TrainingPlanSessionID")

            clsSession.EventType = dstTrainingPlan.Tables("Result").Rows(intIndex).Item("EventTypeID")

            clsSession.WarmUp = dstTrainingPlan.Tables("Result").Rows(intIndex).Item("WarmUp")
            clsSession.WarmDown = dstTrainingPlan.Tables("Result").Rows(intIndex).Item("WarmDown")

            ' Distance values are used as stored. For time events, warm-ups are stored in seconds
            ' but shown in minutes, and Duration is stored in minutes but converted to seconds;
            ' for example, WarmUp 300 shows as 5, and Duration 30 becomes 1800.
            Select Case clsSession.EventType
                Case 1 'distance

                    ' Minimum is set before Value, so the plan's warm-up becomes both the default
                    ' and the lowest value allowed.
                    nudWarmUp.Minimum = clsSession.WarmUp
                    nudWarmUp.Value = clsSession.WarmUp
                    nudWarmDn.Minimum = clsSession.WarmDown
                    nudWarmDn.Value = clsSession.WarmDown

                    clsSession.Duration = dstTrainingPlan.Tables("Result").Rows(intIndex).Item("Duration")

                Case 2 'time

                    ' CInt uses banker's rounding, so a 90 s warm-up (1.5 minutes) shows as 2, and
                    ' a 150 s warm-up (2.5) also shows as 2.
                    nudWarmUp.Minimum = CInt(clsSession.WarmUp / 60)
                    nudWarmUp.Value = CInt(clsSession.WarmUp / 60)
                    nudWarmDn.Minimum = CInt(clsSession.WarmDown / 60)
                    nudWarmDn.Value = CInt(clsSession.WarmDown / 60)

                    clsSession.Duration = dstTrainingPlan.Tables("Result").Rows(intIndex).Item("Duration") * 60

            End Select

            ' Only a real session with zero interval reps becomes SessionType 0 with editable
            ' splits. Rest days (ID 0) and interval sessions become type 3 with the split panel
            ' disabled, which SetSplits then shows as "None".
            If dstTrainingPlan.Tables("Result").Rows(intIndex).Item("IntervalReps") = "0" _
                            AndAlso clsSession.TrainingPlanSessionID <> 0 Then
                clsSession.SessionType = 0
                pnlSplit.Enabled = True
            Else
                clsSession.SessionType = 3
                pnlSplit.Enabled = False
            End If

            ' Runs after EventType, Duration and pnlSplit.Enabled are set, because SetSplits reads
            ' all three.
            Call SetSplits()

            If dstTrainingPlan.Tables("Result").Rows(intIndex).Item("TrainingType") = "ST" Then
                clsSession.IncludesStops = True
            Else
                clsSession.IncludesStops = False
            End If

            'set time trial values if applicable
            If dstTrainingPlan.Tables("Result").Rows(intIndex).Item("CanRace") = "1" Then

                ' This is the row's raw Duration, in minutes for time events, not the seconds
                ' value stored in clsSession.Duration.
                Dim intDuration As Integer
                intDuration = dstTrainingPlan.Tables("Result").Rows(intIndex).Item("Duration")
                ' Chooses the time-trial entry whose Length equals the duration. The last match
                ' wins, and index 0 is used if nothing matches.
                For intItem = 0 To (comTTSelection.Items.Count - 1)
                    If comTTSelection.DataSource.Rows(intItem).Item("Length") = intDuration Then
                        intPos = intItem
                    End If
                Next

                ' If this changes the index, comTTSelection_SelectedIndexChanged runs; for Plan
                ' origin it overwrites EventType and Duration from the combo row and runs
                ' SetSplits again.
                comTTSelection.SelectedIndex = intPos
                Call SetStart(2)

                lblTimeTrial.Visible = True
                comTTSelection.Visible = True
            Else
                Call SetStart(1)

                lblTimeTrial.Visible = False
                comTTSelection.Visible = False
            End If

            'set the row id for this training plan session
            If clsSession.TrainingPlanSessionID = 0 Then
                ' Rest days have no row to start, so the Row button is disabled.
                clsSession.TPSessionRowID = 0
                btnRow.Enabled = False
            Else
                btnRow.Enabled = True
                ' A missing RowID is treated as 0.
                If Not IsDBNull(dstTrainingPlan.Tables("Result").Rows(intIndex).Item("RowID")) Then
                    clsSession.TPSessionRowID = dstTrainingPlan.Tables("Result").Rows(intIndex).Item("RowID")
                Else
                    clsSession.TPSessionRowID = 0
                End If
            End If

        Catch ex As Exception
            ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, _
                "The training plan session could not be loaded: " & ex.Message, "", ""))
        End Try

    End Sub

#End Region

#Region " Session Selection "

    ''' <summary>
    ''' Shows the session list or an explanatory message, depending on the session origin. UserID 0
    ''' blocks the Plan, Custom and IRONScience origins. IRONScience shows the list without checking
    ''' whether it has items, Spyder does nothing, origin 8 disables the Row button, and any other
    ''' origin enables it.
    ''' </summary>
    Public Sub SelectionAlert()

        Select Case clsSession.SessionOrigin

            Case conSessionOrigin.Plan

                If clsSession.UserID = 0 Then
                    ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, _
                        "No Training Plans are available for this user.", "", ""))
                Else
                    If LsvSession.Items.Count > 0 Then
                        Call ShowSessionList()
                    Else
                        ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, _
                            "Either no Training Plan is set as the active plan, or your active plan is out of date.", "", ""))
                    End If
                End If

            Case conSessionOrigin.Custom

                If clsSession.UserID = 0 Then
                    ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, _
                        "No Custom rows are available for this user.", "", ""))
                Else
                    If LsvSession.Items.Count > 0 Then
                        Call ShowSessionList()
                    Else
                        ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, _
                        "There are no Custom rows set up.  Please use the Custom Row Studio in the Control Center to create one.", "", ""))
                    End If
                End If

            Case conSessionOrigin.IRONScience

                If clsSession.UserID = 0 Then
                    ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, _
                        "No Tests are available for this user.", "", ""))
                Else
                    Call ShowSessionList()
                End If

            Case conSessionOrigin.Spyder

            Case 8
                btnRow.Enabled = False

            Case Else
                btnRow.Enabled = True

        End Select

    End Sub

    ''' <summary>
    ''' Applies only to Plan origin. It takes UnitID as the event type and Length as the duration,
    ''' with no minutes-to-seconds conversion, and then recomputes the splits.
    ''' </summary>
    Private Sub comTTSelection_SelectedIndexChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles comTTSelection.SelectedIndexChanged

        If clsSession.SessionOrigin = conSessionOrigin.Plan Then
            clsSession.EventType = comTTSelection.DataSource.Rows(comTTSelection.SelectedIndex).Item("UnitID")
            clsSession.Duration = comTTSelection.DataSource.Rows(comTTSelection.SelectedIndex).Item("Length")
            Call SetSplits()
        End If

    End Sub

#End Region

#Region " Custom Row Control "

    ''' <summary>
    ''' After the studio closes, the list is refreshed for Custom origin so that rows created in the
    ''' studio appear.
    ''' </summary>
    Private Sub btnCustomSessionStudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomSessionStudio.Click

        Dim frmNew As New FrmSessionList
        frmNew.ShowDialog()

        Application.DoEvents()

        Call ShowListView(conSessionOrigin.Custom)

    End Sub

#End Region

#Region " Splits and Pause "

    ''' <summary>
    ''' Sets the warm-up unit labels, then the split label: Text is for display and Tag holds the
    ''' numeric split size. With zero splits or the panel disabled it shows "None", and for Spyder
    ''' it shows a blank. For distance, 5000 m over 20 splits gives 250 and "250m"; for time, 1800 s
    ''' over 20 gives 90 and "1:30".
    ''' </summary>
    Public Sub SetSplits(Optional ByVal ManualChange As Boolean = False)

        '*** rest break and warm up/down

        Select Case clsSession.EventType
            Case 1 'distance
                lblWarmUpUnit.Visible = True
                lblWarmDnUnit.Visible = True

            Case 2
                lblWarmUpUnit.Visible = False
                lblWarmDnUnit.Visible = False

        End Select

        '*** splits -----------------
        If nudNumSplits.Value = 0 _
            Or Not pnlSplit.Enabled Then

            ' A Tag of 0 means there are no splits.
            lblSplitValue.Text = "None"
            lblSplitValue.Tag = 0

        ElseIf clsSession.SessionOrigin = conSessionOrigin.Spyder Then
            ' For Spyder, only Text is cleared; Tag keeps its earlier value.
            lblSplitValue.Text = ""

        Else

            Select Case clsSession.EventType
                Case 1

                    'calculate the correct number of splits, and adjust if necessary
                    CalculateBestSplit(100, ManualChange)

                    ' This reads nudNumSplits after CalculateBestSplit has adjusted it. The value
                    ' is never zero here, because the zero case was handled above.
                    lblSplitValue.Text = VB.Format(Ceiling(CDbl(clsSession.Duration / nudNumSplits.Value)), "#,##0m")
                    lblSplitValue.Tag = Ceiling(CDbl(clsSession.Duration / nudNumSplits.Value))

                    lblWarmUpUnit.Visible = True
                    lblWarmDnUnit.Visible = True

                Case 2

                    'calculate the correct number of splits, and adjust if necessary
                    CalculateBestSplit(20, ManualChange)

                    ' Split lengths of an hour or more (3600 s or over) use the h:mm:ss format;
                    ' shorter ones use m:ss.
                    lblSplitValue.Text = VB.Format(formula.SecondstoDate(CInt(Ceiling(CDbl(clsSession.Duration / (nudNumSplits.Value))))), _
                        IIf(Ceiling(CDbl(clsSession.Duration / (nudNumSplits.Value))) >= 3600, "h:mm:ss", "m:ss"))
                    lblSplitValue.Tag = Ceiling(CDbl(clsSession.Duration / (nudNumSplits.Value)))

                    lblWarmUpUnit.Visible = False
                    lblWarmDnUnit.Visible = False

                Case Else

                    'calculate the correct number of splits, and adjust if necessary
                    CalculateBestSplit(100, ManualChange)

                    ' For other event types, the split value is 100 times the split count and does
                    ' not depend on Duration.
                    lblSplitValue.Text = VB.Format(100 * nudNumSplits.Value, "#,##0")
                    lblSplitValue.Tag = 100 * nudNumSplits.Value

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Unless the change came from the user, the count is first reset to 20. On PM3 monitors, if
    ''' each split would be shorter than MaxValue (100 m or 20 s), the count is lowered to the
    ''' largest c whose split reaches MaxValue. For example, 1000 m over 20 splits gives 50, so the
    ''' count drops to 10. If no c qualifies, the count stays as it is.
    ''' </summary>
    Private Sub CalculateBestSplit(ByVal MaxValue As Integer, ByVal ManualChange As Boolean)

        If ManualChange = False Then
            nudNumSplits.Value = 20
        End If

        '*** calculate the bext split

        If PMInfo.PMType = clsPMInfo.conPMType.PM3 _
            AndAlso clsSession.Duration / (nudNumSplits.Value) < MaxValue Then

            For c As Integer = CType(nudNumSplits.Value - 1, Integer) To 1 Step -1
                If clsSession.Duration / c >= MaxValue Then
                    nudNumSplits.Value = c
                    Exit For
                End If
            Next c

        End If

    End Sub

    ''' <summary>
    ''' Shared by both start-type buttons. Unchecking also raises CheckedChanged, so only the button
    ''' being checked writes its Tag into StartType.
    ''' </summary>
    Private Sub btnStartType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRace.CheckedChanged, btnWorkout.CheckedChanged

        If sender.Checked Then
            clsSession.StartType = sender.Tag
        End If

    End Sub

#End Region

#Region " Graphics Panel "

    ''' <summary>
    ''' Acts only for the newly checked button, so the one being unchecked does not overwrite the
    ''' selection.
    ''' </summary>
    Private Sub btnField_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If sender.Checked Then
            Call SelectGraphic(sender)
        End If

    End Sub

    ''' <summary>
    ''' Returns every radio button in pnlGraphic to the panel colour before highlighting the
    ''' selected one, so only one button appears selected. Its Tag becomes SessionGraphic.
    ''' </summary>
    Public Sub SelectGraphic(ByVal objButton As RadioButton)

        Dim objControl As Control

        For Each objControl In pnlGraphic.Controls
            If TypeOf objControl Is RadioButton Then
                objControl.BackColor = pnlGraphic.BackColor
            End If
        Next

        'set the selected start type
        objButton.BackColor = colSelectedButton
        clsSession.SessionGraphic = objButton.Tag

    End Sub

#End Region

#Region " nud "

    Private Sub nudNumSplits_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Passes True so CalculateBestSplit keeps the count the user entered instead of resetting
        ' it to 20.
        SetSplits(True)
    End Sub

    ''' <summary>
    ''' Caps the value at 50000 for distance or 99 minutes for time. Setting the value inside its
    ''' own change handler raises the event again with the capped value. For conEventType.Time,
    ''' WarmUp is stored in seconds (5 becomes 300), matching the division by 60 in
    ''' CheckTrainingPlanSession.
    ''' </summary>
    Private Sub nudWarmUp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Select Case clsSession.EventType
            Case 1
                If sender.value > 50000 Then sender.value = 50000
                clsSession.UpdateUserWarmUp()

            Case 2
                If sender.value > 99 Then sender.value = 99

        End Select

        clsSession.ValidateWarmUpDn(sender.Value, clsSession.EventType)
        clsSession.WarmUp = IIf(clsSession.EventType = conEventType.Time, sender.Value * 60, sender.value)

    End Sub

    ''' <summary>
    ''' Applies the same caps and minutes-to-seconds storage to the warm-down, which is saved
    ''' through UpdateUserWarmDown.
    ''' </summary>
    Private Sub nudWarmDn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Select Case clsSession.EventType
            Case 1
                If sender.value > 50000 Then sender.value = 50000
                clsSession.UpdateUserWarmDown()

            Case 2
                If sender.value > 99 Then sender.value = 99

        End Select

        clsSession.ValidateWarmUpDn(sender.Value, clsSession.EventType)
        clsSession.WarmDown = IIf(clsSession.EventType = conEventType.Time, sender.Value * 60, sender.value)

    End Sub

#End Region

End Class
