' Fills the start screen's session list and turns the user's choice into session settings.
' ShowListView picks a column layout and a query for the session origin, then loads rows either
' from the database or from the in-memory plan table that LoadTrainingPlanDataSet builds with
' seven rows, one per day from three days back to three days ahead. Each list item keeps its
' session key in ImageKey. ChangeSelectedIndex reads that key and the sub-item text back to set up
' clsSession and the warm-up, split and start controls, and it hands training plan rows to
' CheckTrainingPlanSession. ChangeUser runs this chain again when the user changes: it lowers the
' warm-up minimums, refreshes the field, reloads the plan and redraws the list.
Imports System.ComponentModel
Imports RowPro.OleDb
Imports InRow
Imports RowPro.Database
Imports RowPro.DK

Partial Public Class frmSS
    Inherits RowPro.Controls.Template

        ' --------------------------------------------------------------
        ' Start Screen
        ' --------------------------------------------------------------

#Region "Module Variables"
#End Region

#Region "Controls"
#End Region

#Region "Procedures"
        '--------------------------------------------------------------
        'Load the ListView from the database

        Private Sub ShowListView(ByVal SessionType As SessionOrigin)

            ' The flag is raised for the whole rebuild and lowered only as the last step, so it
            ' reads True while items are cleared and added.
            blnLoading = True

            LsvSession.Items.Clear()

            Dim SessionListConnection As New OleDb.OleDbConnection(db.DBConnectionString)
            Dim SessionListCommand As New OleDb.OleDbCommand("", SessionListConnection)

            ' Every query starts with the current user as its one parameter. The Test branch
            ' replaces it, because OleDb matches parameters by position, not by name.
            SessionListCommand.Parameters.Add("UserId", clsSession.UserID)
            Dim SessionListDataReader As OleDb.OleDbDataReader
            Dim SessionInfo As ListViewItem

            ' initialise for sessions other than internet
            LsvSession.SmallImageList = Nothing
            ' Headings are reset on every call because the TrainingPlan and Venue layouts
            ' overwrite them. Columns 2 to 5 are hidden first, and only the TrainingPlan layout
            ' widens them again.
            LsvSession.Columns(0).Text = MLString.ml_string(190, "Name")
            LsvSession.Columns(1).Text = MLString.ml_string(225, "Owner")

            LsvSession.Columns(2).Width = 0
            LsvSession.Columns(3).Width = 0
            LsvSession.Columns(4).Width = 0
            LsvSession.Columns(5).Width = 0

            Select Case SessionType
                Case SessionOrigin.SetPiece, SessionOrigin.Playback
                    LsvSession.Columns(0).Width = 360
                    LsvSession.Columns(1).Width = 0
                    ' Under a NewLocked licence the set-piece list comes from a separate query.
                    ' Any other licence type uses the standard one.
                    Select Case RowProLicense.GetInstance.LicenseType
                        Case RowProLicense.LicenseTypeOf.NewLocked
                            SessionListCommand.CommandText = db.sqlGetSetPieceRFM
                        Case Else
                            SessionListCommand.CommandText = db.sqlGetSetPiece
                    End Select

                Case SessionOrigin.TrainingPlan
                    ' No query is set here. The TrainingPlan rows are read from dstTrainingPlan in
                    ' the second Select, so the command text stays empty.
                    LsvSession.Columns(0).Text = ""
                    LsvSession.Columns(0).Width = 43
                    LsvSession.Columns(0).TextAlign = HorizontalAlignment.Right

                    LsvSession.Columns(1).Text = "Day"
                    LsvSession.Columns(1).Width = 48
                    LsvSession.Columns(1).TextAlign = HorizontalAlignment.Center

                    LsvSession.Columns(2).Text = "Duration"
                    LsvSession.Columns(2).Width = 80
                    LsvSession.Columns(2).TextAlign = HorizontalAlignment.Right

                    LsvSession.Columns(3).Text = "Type"
                    LsvSession.Columns(3).Width = 43
                    LsvSession.Columns(3).TextAlign = HorizontalAlignment.Right

                    LsvSession.Columns(4).Text = "Description"
                    LsvSession.Columns(4).Width = 114

                    LsvSession.Columns(5).Width = 51

                Case SessionOrigin.Custom
                    LsvSession.Columns(0).Width = 255
                    LsvSession.Columns(1).Width = 105
                    If chkShowAllCustom.Checked = True Then
                        SessionListCommand.CommandText = db.sqlGetAllCustom
                    Else
                        SessionListCommand.CommandText = db.sqlGetCustom
                    End If

                Case SessionOrigin.Venue
                    LsvSession.Columns(0).Width = 255
                    LsvSession.Columns(1).Width = 105
                    LsvSession.Columns(1).Text = "Format"
                    SessionListCommand.CommandText = db.sqlGetVenue

                Case SessionOrigin.Test
                    LsvSession.Columns(0).Width = 360
                    LsvSession.Columns(1).Width = 0
                    ' Age must be added before Gender so that the two values land on the query's
                    ' placeholders in the right order.
                    SessionListCommand.Parameters.Clear()
                    SessionListCommand.Parameters.Add("Age", OleDbType.Integer).Value = formula.GetAge(clsUser.Birthday)
                    SessionListCommand.Parameters.Add("Gender", OleDbType.Char).Value = clsUser.Gender
                    SessionListCommand.CommandText = db.sqlGetTest
            End Select

            Select Case SessionType
                Case SessionOrigin.TrainingPlan
                    ' Row n sits n - 3 days from today, which matches the nDayOfWeek - 4 offset
                    ' used by LoadTrainingPlanDataSet. For example, row 0 shows -3 and row 3 shows
                    ' 0, today.
                    For intRow As Integer = 0 To dstTrainingPlan.Tables("Result").Rows.Count - 1
                        Dim str(5) As String
                        str(0) = CStr((intRow - 3))

                        str(1) = CStr(dstTrainingPlan.Tables("Result").Rows(intRow).Item("SessionDate"))
                        str(2) = CStr(dstTrainingPlan.Tables("Result").Rows(intRow).Item("Duration"))
                        str(3) = CStr(dstTrainingPlan.Tables("Result").Rows(intRow).Item("TrainingType"))
                        str(4) = CStr(dstTrainingPlan.Tables("Result").Rows(intRow).Item("RowDescription"))
                        ' A row with no RowID shows its Optional value. A row with a RowID shows
                        ' "Done", unless its TrainingPlanSessionID is "0", as built rest days are,
                        ' in which case it shows blank.
                        str(5) = CStr(IIf(IsDBNull(dstTrainingPlan.Tables("Result").Rows(intRow).Item("RowID")), _
                                          dstTrainingPlan.Tables("Result").Rows(intRow).Item("Optional"), _
                                          IIf(dstTrainingPlan.Tables("Result").Rows(intRow).Item("TrainingPlanSessionID") = "0", "", "Done")))


                        ' The second argument is the image key. It carries TrainingPlanSessionID
                        ' so that ChangeSelectedIndex can match the item back to its row; no image
                        ' is drawn, because SmallImageList was set to Nothing.
                        SessionInfo = New ListViewItem(str, dstTrainingPlan.Tables("Result").Rows(intRow).Item("TrainingPlanSessionID").ToString)

                        LsvSession.Items.AddRange(New ListViewItem() {SessionInfo})
                    Next

                    ' Item 3 is today's row (offset 0), so today is selected whenever the full
                    ' seven-day plan is listed.
                    If LsvSession.Items.Count > 3 Then LsvSession.Items(3).Selected = True

                Case SessionOrigin.Custom
                    SessionListConnection.Open()
                    SessionListDataReader = SessionListCommand.ExecuteReader()

                    Do While SessionListDataReader.Read

                        ' The rest count is run on its own connection because the list reader
                        ' still occupies SessionListConnection until the loop ends. The count
                        ' connection is opened and closed once per listed session.
                        Dim restCountConnection As New OleDb.OleDbConnection(db.DBConnectionString)
                        Dim restCountCommand As New OleDb.OleDbCommand(db.sqlGetCustomRestCount, restCountConnection)
                        Dim restCount As Integer

                        restCountConnection.Open()
                        restCountCommand.Parameters.Clear()
                        restCountCommand.Parameters.Add("SessionID", OleDbType.Integer).Value = SessionListDataReader("SessionId")
                        restCount = CInt(restCountCommand.ExecuteScalar)

                        restCountConnection.Close()
                        restCountCommand.Dispose()

                        Dim str(5) As String
                        str(0) = CStr(SessionListDataReader("Name"))
                        str(1) = CStr(SessionListDataReader("UserName"))
                        str(2) = CStr(SessionListDataReader("Type"))
                        str(3) = CStr(SessionListDataReader("Duration"))
                        ' CStr of a Boolean gives "True" or "False", and CBool reads this back in
                        ' ChangeSelectedIndex as AllowPaceSetter and IncludesStops. For example,
                        ' HasTargets True with restCount 2 stores "False" and "True"; with
                        ' restCount 0 it stores "True" and "False".
                        str(4) = CStr(SessionListDataReader("HasTargets") And Not CBool(restCount))
                        str(5) = CStr(CBool(restCount))

                        SessionInfo = New ListViewItem(str, SessionListDataReader("SessionId").ToString)

                        LsvSession.Items.AddRange(New ListViewItem() {SessionInfo})
                    Loop

                    If LsvSession.Items.Count > 0 Then
                        LsvSession.Items(0).Selected = True
                        ' Only the Custom list enables the row button once it has a selection.
                        ubtnRow.Enabled = True
                    End If

                Case Else
                    SessionListConnection.Open()
                    SessionListDataReader = SessionListCommand.ExecuteReader()

                    Do While SessionListDataReader.Read

                        Dim str(3) As String
                        str(0) = CType(SessionListDataReader("Name"), String)
                        str(1) = CType(SessionListDataReader("UserName"), String)
                        str(2) = CType(SessionListDataReader("Type"), String)
                        str(3) = CType(SessionListDataReader("Duration"), String)

                        SessionInfo = New ListViewItem(str, SessionListDataReader("SessionId").ToString)

                        LsvSession.Items.AddRange(New ListViewItem() {SessionInfo})
                    Loop

                    If LsvSession.Items.Count > 0 Then
                        LsvSession.Items(0).Selected = True
                    End If
            End Select

            ' In the TrainingPlan case the connection was never opened, and closing it there does
            ' nothing.
            SessionListConnection.Close()
            SessionListConnection.Dispose()


            ' The list is brought to the front and shown only after it is filled, so any control
            ' that shares its space stays on top until then.
            LsvSession.BringToFront()
            LsvSession.Visible = True
            blnLoading = False
        End Sub


        Private Sub ChangeSelectedIndex()
            If LsvSession.SelectedItems.Count > 0 Then
                ' Each selected item is handled in turn. Both session IDs are cleared before each
                ' one, so a value left from an earlier session cannot carry into one that does not
                ' set it.
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                Dim eachItem As ListViewItem
                For Each eachItem In LsvSession.SelectedItems

                    clsSession.SessionID = 0
                    clsSession.TrainingPlanSessionID = 0

                    Select Case clsSession.Origin
                        Case SessionOrigin.SetPiece
                            ' The session key comes back from ImageKey, where ShowListView stored
                            ' SessionId. GetEventType and GetDuration then load the rest from that
                            ' ID, so the ID must be set first.
                            clsSession.SessionID = CInt(eachItem.ImageKey)
                            clsSession.GetEventType()
                            clsSession.GetDuration()
                            SetWarmUpDown()
                            SetSplits(False)
                            clsSession.Format = eachItem.Text

                        Case SessionOrigin.Playback
                            clsSession.SessionID = CInt(eachItem.ImageKey)
                            clsSession.GetEventType()
                            clsSession.GetDuration()
                            SetWarmUpDown()
                            SetSplits(False)
                            clsSession.Format = eachItem.Text

                        Case SessionOrigin.Custom
                            clsSession.SessionID = CInt(eachItem.ImageKey)
                            clsSession.GetSessionType()
                            clsSession.GetEventType()
                            clsSession.GetDuration()
                            SetWarmUpDown()
                            ' Sub-items 4 and 5 hold the "True"/"False" text that ShowListView
                            ' computed from HasTargets and the rest count.
                            clsSession.Field.AllowPaceSetter = CBool(eachItem.SubItems(4).Text)
                            clsSession.IncludesStops = CBool(eachItem.SubItems(5).Text)

                            ' Split entry is allowed only for continuous sessions.
                            If clsSession.IntervalType = conIntervalType.Continuous Then
                                pnlSplit.Enabled = True
                            Else
                                pnlSplit.Enabled = False
                            End If

                            SetSplits(False)

                            ' A custom session that CanRace gets the race/workout choice. Any
                            ' other custom session is forced to a workout.
                            If True = clsSession.CanRace() Then
                                SetStart(clsSessionA.conStartType.Choice)
                            Else
                                SetStart(clsSessionA.conStartType.Workout)
                            End If

                            clsSession.Format = eachItem.Text

                        Case SessionOrigin.TrainingPlan
                            For rownum As Integer = 0 To dstTrainingPlan.Tables("Result").Rows.Count - 1
                                ' Columns in dstTrainingPlan are untyped and so hold strings,
                                ' which is why the key compares directly with ImageKey. If several
                                ' rows share the key, as rest days that all hold 0 do, each match
                                ' is applied in turn and the last one sets intSelectedIndex.
                                If eachItem.ImageKey = dstTrainingPlan.Tables("Result").Rows(rownum).Item("TrainingPlanSessionID") Then
                                    CheckTrainingPlanSession(rownum)
                                    intSelectedIndex = rownum
                                End If
                            Next

                        Case SessionOrigin.Internet
                            ' Internet items carry their data in sub-items: 4 is the event type
                            ' flag (1 means time), 3 the net session number, 5 the duration and 1
                            ' the format.
                            If CInt(eachItem.SubItems(4).Text) = 1 Then
                                clsSession.EventType = conEventType.Time
                            Else
                                clsSession.EventType = conEventType.Distance
                            End If
                            intSelectedNetSession = CInt(eachItem.SubItems(3).Text)
                            clsSession.Duration = CInt(eachItem.SubItems(5).Text)

                            clsSession.Format = eachItem.SubItems(1).Text
                            SetSplits(False)

                        Case SessionOrigin.Venue
                            ' Venue items are loaded into a VenueRace built from the key, and its
                            ' event type, duration and format are copied into the session.
                            objVenueRace = New VenueRace(CInt(eachItem.ImageKey))
                            clsSession.EventType = objVenueRace.EventType
                            clsSession.Duration = objVenueRace.Duration
                            SetSplits(False)
                            clsSession.Format = objVenueRace.Format

                        Case SessionOrigin.Test
                            clsSession.SessionID = CInt(eachItem.ImageKey)
                            ' Tests with IDs 14 and 15 get session type 5, and every other test
                            ' gets type 7, before the event type and duration are read.
                            If clsSession.SessionID = 14 Or clsSession.SessionID = 15 Then
                                clsSession.SessionType = 5
                            Else
                                clsSession.SessionType = 7
                            End If
                            clsSession.GetEventType()
                            clsSession.GetDuration()
                            SetWarmUpDown()
                            SetSplits(False)
                            SetStart(clsSessionA.conStartType.Workout)


                    End Select
                Next
                ' The field is refreshed once, after all selected items are processed, and then
                ' the cursor is restored.
                RefreshField(False)
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End If
        End Sub

        Private Sub LsvSession_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
            ChangeSelectedIndex()
        End Sub

        'Activates the Start Type portion of the form

        Public Sub SetStart(ByVal intStartType As clsSessionA.conStartType)
            ' The handler is detached so that setting Checked in code does not feed back into
            ' blnUseBroadcastCameraWork. It is attached again at the end of this method.
            RemoveHandler chkUseBroadcastCameraWork.CheckedChanged, AddressOf chkUseBroadcastCameraWork_CheckedChanged
            System.Windows.Forms.Application.DoEvents()
            pnlStartType.Enabled = True

            Select Case intStartType
                ' A workout turns off racing, lanes and broadcast camera work, and it clears the
                ' camera flag as well as the box.
                Case clsSessionA.conStartType.Workout
                    ubtnRace.Enabled = False
                    ubtnWorkout.Checked = True
                    pnlLanes.Enabled = False

                    blnUseBroadcastCameraWork = False
                    chkUseBroadcastCameraWork.Checked = False
                    chkUseBroadcastCameraWork.Enabled = False

                ' Choice enables racing without checking either button. The camera option starts
                ' from the config value, where any nonzero value means on.
                Case clsSessionA.conStartType.Choice
                    ubtnRace.Enabled = True
                    pnlLanes.Enabled = True

                    blnUseBroadcastCameraWork = Config.UseBroadcastCameraWork <> 0
                    chkUseBroadcastCameraWork.Checked = blnUseBroadcastCameraWork
                    chkUseBroadcastCameraWork.Enabled = True

                ' Race checks the race button and disables the workout button, so the user cannot
                ' switch back.
                Case clsSessionA.conStartType.Race
                    ubtnRace.Enabled = True
                    ubtnRace.Checked = True
                    ubtnWorkout.Enabled = False
                    pnlLanes.Enabled = True

                    blnUseBroadcastCameraWork = Config.UseBroadcastCameraWork <> 0
                    chkUseBroadcastCameraWork.Checked = blnUseBroadcastCameraWork
                    chkUseBroadcastCameraWork.Enabled = True
            End Select
            ' The time-trial controls are always hidden here. CheckTrainingPlanSession shows them
            ' again after calling SetStart when a plan day can race.
            lblTimeTrial.Visible = False
            comTTSelection.Visible = False

            System.Windows.Forms.Application.DoEvents()
            AddHandler chkUseBroadcastCameraWork.CheckedChanged, AddressOf chkUseBroadcastCameraWork_CheckedChanged
        End Sub

        Private Sub chkUseBroadcastCameraWork_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            blnUseBroadcastCameraWork = chkUseBroadcastCameraWork.Checked
        End Sub

        'The user selection has changed, reload the training plan and custom list views
        Private Sub ChangeUser()
            If clsSession.UserID <> comCurrentUser.SelectedValue Then
                ' The minimums are lowered first because CheckTrainingPlanSession may have raised
                ' them to a plan's warm-up values. A NumericUpDown rejects a Value below its
                ' Minimum, so SetWarmUpDown could otherwise fail for the new user.
                nudWarmUp.Minimum = 0
                nudWarmDn.Minimum = 0

                ' The session's user ID is updated before the field refresh and the plan reload,
                ' since both read it.
                clsSession.UserID = CInt(comCurrentUser.SelectedValue)
                clsUser.SetCurrentUser(CInt(comCurrentUser.SelectedValue))

                RefreshField(True)
                SetWarmUpDown()
                SetSplits(False)

                ' if the UserId is zero, then no need to read training plan 
                ' as we are automatically disconnected from the internet.
                ' Otherwise, try to read the training plan from the net
                '
                If clsSession.UserID > 0 Then LoadTrainingPlanDataSet()

                ' Only the TrainingPlan and Custom lists depend on the user, so only they are
                ' redrawn. The Internet origin goes back through SelectRow instead.
                Select Case clsSession.Origin
                    Case SessionOrigin.TrainingPlan, SessionOrigin.Custom
                        blnLoading = False
                        ShowListView(clsSession.Origin)
                        SelectionAlert()
                    Case SessionOrigin.Internet
                        SelectRow(ubtnInternet, True)
                End Select
            ElseIf clsSession.UserID > 0 Then
                ' if here, the user has not changed however
                ' on return from the online training service
                ' the net will return a training plan for the user
                LoadTrainingPlanDataSet()
            End If
        End Sub

        Private Sub NewUserSelected(ByVal sender As Object, ByVal e As EventArgs)
            ' The wait cursor covers the plan reload and list rebuild that ChangeUser may trigger.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ChangeUser()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Sub

        'Show the user configuration screen

        Private Sub btnUsers_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUsers.Click
            Dim formUser As New frmUsers
            ' The dialog is modal, so the user combo is reloaded only after frmUsers closes, and
            ' only if it reports a change. A form shown with ShowDialog is not disposed on close,
            ' so it is disposed here.
            formUser.ShowDialog()
            System.Windows.Forms.Application.DoEvents()
            If formUser.ReLoadList Then
                clsUser.LoadUserList(comCurrentUser)
            End If
            formUser.Dispose()
        End Sub

        'Load the training plan from the database/web services
        Public Sub LoadTrainingPlanDataSet()
            Dim params() As clsDatabase.typParameters
            Dim dstTemp As New DataSet

            ' There is one slot per Result column, in the order the columns are added below: 0 is
            ' TrainingPlanSessionID, 6 RowID, 9 Duration, 15 EventTypeID, 16 and 17 the warm-ups,
            ' and 18 Optional.
            Dim ary(19) As Object

            ' The table is dropped and rebuilt on each call, so a reload never keeps rows from an
            ' earlier user. Columns added by name alone are string columns.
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

            'This part will read the training plan
            '
            params = db.AddParameterToArray(params, "UserID", clsSession.UserID, _
                OleDbType.Empty)
            ' Days are read only when the user has a current valid plan. Otherwise Result stays
            ' empty and the training plan list shows nothing.
            If (db.GetInteger(db.sqlGetCurrentValidPlan, params) <> 0) Then

                Dim nDayOfWeek As Integer
                ' Day n is n - 4 days from today, so the loop covers three days back through three
                ' days ahead, in order.
                For nDayOfWeek = 1 To 7
                    params = Nothing
                    params = db.AddParameterToArray(params, "UserID", clsSession.UserID, _
                        OleDbType.Empty)
                    params = db.AddParameterToArray(params, "CompareDay", nDayOfWeek, _
                        OleDbType.Empty)

                    'This part will read 7 days session
                    '
                    dstTemp = db.GetDataSet(dstTemp, db.sqlGetCurrentPlanSessions, params)
                    ' A day with no planned session gets a rest-day row. It has ID 0, which
                    ' CheckTrainingPlanSession treats as not rowable.
                    If (dstTemp.Tables(0).Rows.Count = 0) Then
                        ary(0) = 0
                        ary(1) = "Rest Day"
                        ary(2) = ""
                        ' SessionDate holds the abbreviated weekday name of that day, and
                        ' ShowListView shows it in the Day column.
                        ary(3) = Format(DateAdd(DateInterval.Day, (nDayOfWeek - 4), Now), _
                            "ddd")
                        ary(4) = ""
                        ary(5) = ""
                        ary(6) = 0
                        ' Selection shows the short weekday name, the two-digit day of the month,
                        ' two tabs and "Rest Day".
                        ary(7) = _
                            WeekdayName(Weekday(DateAdd(DateInterval.Day, (nDayOfWeek - 4), _
                                Now), FirstDayOfWeek.Sunday), True, FirstDayOfWeek.Sunday) & _
                            " " & _
                            Format(DateAdd(DateInterval.Day, (nDayOfWeek - 4), Now), "dd") & _
                            ControlChars.Tab & ControlChars.Tab & "Rest Day"
                        ary(8) = 0
                        ary(9) = "Rest Day"
                        ary(10) = 0
                        ary(11) = 0
                        ary(12) = 0
                        ary(13) = 0
                        ary(14) = 0
                        ary(15) = 0
                        ary(16) = 0
                        ary(17) = 0
                        ary(18) = ""
                        ary(19) = 0

                        ' Rows.Add takes the array in column order, so slot 9 puts "Rest Day" into
                        ' Duration and slot 4 leaves RowDescription blank.
                        dstTrainingPlan.Tables("Result").Rows.Add(ary)
                    Else
                        ' Only the first session found for a day is kept. ImportRow copies values
                        ' by column name, so Result columns that the query does not return stay
                        ' empty.
                        dstTrainingPlan.Tables("Result").ImportRow( _
                            dstTemp.Tables(0).Rows(0))
                    End If

                    ' The rows are cleared so that the next day's lookup does not start with this
                    ' day's rows still in the set.
                    dstTemp.Clear()
                Next
            End If

            dstTemp.Dispose()
        End Sub

        'Choose the training plan session given the index

        Public Sub CheckTrainingPlanSession(ByVal intIndex As Integer)

            Dim i, x As Integer

            x = 0
            Try
                'Here we will get the TrainingPlanSessionID from the selected list box index
                clsSession.TrainingPlanSessionID = CInt(dstTrainingPlan.Tables("Result"). _
                    Rows(intIndex).Item("TrainingPlanSessionID"))

                ' EventTypeID decides the units below: type 1 uses the stored values as they are,
                ' and type 2 converts them with conSecsInMin.
                clsSession.EventType = CInt(dstTrainingPlan.Tables("Result").Rows(intIndex). _
                    Item("EventTypeID"))

                clsSession.WarmUp = CInt(dstTrainingPlan.Tables("Result").Rows(intIndex). _
                    Item("WarmUp"))

                clsSession.WarmDown = CInt(dstTrainingPlan.Tables("Result").Rows(intIndex). _
                    Item("WarmDown"))

                Select Case clsSession.EventType
                    Case 1
                        ' Each Minimum is set to the plan's warm-up before its Value, so the user
                        ' cannot lower the warm-up below what the plan asks for.
                        nudWarmUp.Minimum = clsSession.WarmUp
                        nudWarmUp.Value = clsSession.WarmUp
                        nudWarmDn.Minimum = clsSession.WarmDown
                        nudWarmDn.Value = clsSession.WarmDown


                        clsSession.Duration = CInt(dstTrainingPlan.Tables("Result").Rows(intIndex). _
                            Item("Duration"))
                    Case 2
                        ' For type 2 the warm-ups are stored in seconds and shown in minutes,
                        ' while the duration is scaled the other way. For example, if conSecsInMin
                        ' is 60, a WarmUp of 600 shows as 10, and a Duration of 30 becomes 1800.
                        nudWarmUp.Minimum = CInt(clsSession.WarmUp / conSecsInMin)
                        nudWarmUp.Value = CInt(clsSession.WarmUp / conSecsInMin)
                        nudWarmDn.Minimum = CInt(clsSession.WarmDown / conSecsInMin)
                        nudWarmDn.Value = CInt(clsSession.WarmDown / conSecsInMin)

                        clsSession.Duration = CInt(dstTrainingPlan. _
                            Tables("Result").Rows(intIndex). _
                            Item("Duration") * conSecsInMin)
                End Select

                'Here we decide whether we will have interval training or time training
                '
                If dstTrainingPlan.Tables("Result").Rows(intIndex).Item("IntervalReps") = _
                    "0" AndAlso clsSession.TrainingPlanSessionID <> 0 Then
                    clsSession.SessionType = 0 'SetPiece
                    pnlSplit.Enabled = True
                Else
                    clsSession.SessionType = 3 'Workout
                    pnlSplit.Enabled = False
                End If

                SetSplits(False)

                ' Sessions of type "ST" include stops, and every other training type is run
                ' without them.
                If dstTrainingPlan.Tables("Result").Rows(intIndex).Item("TrainingType") = "ST" Then
                    clsSession.IncludesStops = True
                Else
                    clsSession.IncludesStops = False
                End If

                ' For a raceable day, the time-trial entry whose Length equals the planned
                ' Duration is selected. If none matches, x stays 0 and the first entry is used.
                If dstTrainingPlan.Tables("Result").Rows(intIndex).Item("CanRace") = "1" Then
                    Dim Distance As Integer
                    Distance = CInt(dstTrainingPlan.Tables("Result").Rows(intIndex).Item("Duration"))
                    For i = 0 To (comTTSelection.Items.Count - 1)
                        If comTTSelection.DataSource.Rows(i).Item("Length") = Distance Then x = i
                    Next
                    comTTSelection.SelectedIndex = x
                    SetStart(clsSessionA.conStartType.Choice)
                    ' These controls are shown after SetStart because SetStart always hides them.
                    lblTimeTrial.Visible = True
                    comTTSelection.Visible = True
                Else
                    SetStart(clsSessionA.conStartType.Workout)
                    lblTimeTrial.Visible = False
                    comTTSelection.Visible = False
                End If

                'Sometimes the customer does not set the training level for super training days
                'hence, make buttons ineffective
                If clsSession.TrainingPlanSessionID = 0 Then
                    clsSession.TPSessionRowID = 0
                    ubtnRow.Enabled = False
                Else
                    ubtnRow.Enabled = True

                    ' A plan session that has not been rowed yet has no RowID, and the row ID is
                    ' stored as 0.
                    If Not IsDBNull(dstTrainingPlan.Tables("Result").Rows(intIndex).Item("RowID")) Then
                        clsSession.TPSessionRowID = CInt(dstTrainingPlan.Tables("Result").Rows(intIndex).Item("RowID"))
                    Else
                        clsSession.TPSessionRowID = 0
                    End If
                End If

            Catch ex As Exception
                ' A row that cannot be read leaves the session unusable, as a rest day is.
                clsSession.TrainingPlanSessionID = 0
                clsSession.TPSessionRowID = 0
                ubtnRow.Enabled = False

            End Try
        End Sub
#End Region
    End Class
