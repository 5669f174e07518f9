Public Class frmPm3LoadRow

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler btnDelete.Click, AddressOf btnDelete_Click
        AddHandler btnReadCard.Click, AddressOf btnReadCard_Click
        AddHandler btnClearCard.Click, AddressOf btnClearCard_Click
        AddHandler btnRestoreCard.Click, AddressOf btnRestore_Click
        AddHandler btnSaveWorkouts.Click, AddressOf btnSaveWorkouts_Click
    End Sub

#Region "New Variables and Constants"
    Private Enum StatusType
        Active = 1
        Discovery = 2
        Inactive = 3
    End Enum

    Public Enum StartTab
        Rows = 0
        Workouts = 1
    End Enum

    Dim formula As New clsFormula

    Public WithEvents Pm3SmartCard As clsPM3SmartCard

    Dim blnPollForCard As Boolean

    Dim conReadTime = 16

    Dim conWriteTime = 16

    Private m_SortingColumn As ColumnHeader

#End Region
#Region "Properties"
    Public Overloads Function ShowDialog(ByVal StartTab As StartTab) As DialogResult
        ' Now we can't do anything until the card is initialised and a user is selected
        btnReadCard.Enabled = False
        comUserList.Enabled = False
        ' This flag must be True before Initialise, since a poll started from a driver event runs
        ' only while it stays True. Closing the form sets it False.
        blnPollForCard = True

        EnableReadWriteClear(False)

        'Set the start tab
        Select Case StartTab
            Case frmPm3LoadRow.StartTab.Rows
                tabPM3LogCard.SelectedTab = tabRows
            Case frmPm3LoadRow.StartTab.Workouts
                tabPM3LogCard.SelectedTab = tabWorkouts
        End Select

        ' Instantiate the SmartCard object if we no longer have one?
        If IsNothing(Pm3SmartCard) Then
            Pm3SmartCard = New clsPM3SmartCard
        End If

        ' Do we have a previous backup of the SmartCard data?
        Dim blnBackupFound As Boolean = Pm3SmartCard.RestoreArrayFromFile

        ' Closing deletes the backup file, so a backup is only found here when an earlier session
        ' ended without running the Closing handler.
        If blnBackupFound Then    'There is a backup
            'Make the backup label and button visible
            lblBackup.Visible = True
            btnRestoreCard.Visible = True
        Else
            'No backup.
            lblBackup.Visible = False
            btnRestoreCard.Visible = False
        End If

        ' Initialise the PM3 SmartCard driver. This will attempt to start it and take notice of any
        ' events
        Pm3SmartCard.Initialise()
        ' Get the user list from either the logcard or the hard drive
        If Pm3SmartCard.GetUserList Then
            ' We have a list of users, so bind it to the combo box
            comUserList.DataSource = Pm3SmartCard.UserList
            comUserList.DisplayMember = "UserIdentifierString"
            comUserList.Enabled = True
            pnlEnable.Enabled = True
        End If

        Return MyBase.ShowDialog()
    End Function
#End Region

#Region "KeyPress Processing"

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.F1 Then
            LaunchContextHelp("PM3LogcardUtility")
        End If
    End Function

#End Region
#Region "Code to manage general UI"
    Private Sub InitialiseProgressBar(ByVal Visible As Boolean)
        Me.ProgressBar.Value = 0
        Me.ProgressBar.Visible = Visible
    End Sub
#End Region
#Region "Button Click Code"
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim I As ListViewItem
        For Each I In LsvRows.Items
            I.Selected = True
        Next
        LsvRows.Focus()
    End Sub
    Private Sub btnUnselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnselectAll.Click
        Dim I As ListViewItem
        For Each I In LsvRows.Items
            I.Selected = False
        Next
        LsvRows.Focus()
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        ' OK they want to add the data to the local database version of the logcard. So
        ' dig out rows selected in the listview and process them one at a time.

        Dim TheseRows As Integer = Me.LsvRows.SelectedItems.Count
        If TheseRows = 0 Then
            MsgBox("You have not seletced any entries to add to your Concept2 Logbook.", MsgBoxStyle.Exclamation, "No Entries Selected")
            Exit Sub
        End If

        Dim NRows As ListViewItem
        Dim RowAdded As Integer

        Cursor.Current = Cursors.WaitCursor

        ' Get the PM3User object that we are importing rows for
        Dim CurrentUser As PM3SmartCardUser = Pm3SmartCard.GetUser(comUserList.SelectedValue.UserID)


        ' SelectedItems holds only the picked rows. Rows skipped by No or never reached after
        ' Cancel still count in TheseRows, so the final message can read for example "Imported 2
        ' of 5".
        For Each NRows In Me.LsvRows.SelectedItems

            ' First check the datetime and see if a row with these values already exists.
            If DuplicateRowCheck(NRows.SubItems(1).Text, NRows.SubItems(2).Text) Then
                Cursor.Current = Cursors.Default
                ' Row already exists. Ask the user what they want to do
                Dim StartResponse As MsgBoxResult = MsgBox("There is already an entry in your rowing log with the " & _
                    "same date and time as the following entry that you selected:" & vbCrLf & vbCrLf _
                    & "     " & NRows.SubItems(1).Text & "     " & NRows.SubItems(2).Text & "     " & NRows.SubItems(3).Text _
                    & "     " & NRows.SubItems(4).Text & "     " & NRows.SubItems(5).Text _
                    & vbCrLf & vbCrLf & "Do you want to add this row to your log anyway?", MsgBoxStyle.YesNoCancel, "Duplicate Row Found?")
                Cursor.Current = Cursors.WaitCursor
                ' Now respond to the user's decision
                Select Case StartResponse
                    Case MsgBoxResult.Yes
                        ' Add the row anyway. The frm will restict the time and date to create
                        ' a unique entry
                        If CurrentUser.SaveRowToLog(NRows.ImageIndex) Then RowAdded += 1

                    ' GoTo skips only this row, and the loop goes on with the next selected item.
                    Case MsgBoxResult.No
                        ' Don't do anything but start the loop again
                        GoTo NextRow1
                    ' Cancel stops all remaining rows. Rows already saved in this loop stay in the
                    ' log.
                    Case MsgBoxResult.Cancel
                        ' Exit completely from this code
                        Exit For
                End Select
            Else
                ' There is no row with the same datetime, so add it
                If CurrentUser.SaveRowToLog(NRows.ImageIndex) Then
                    RowAdded += 1
                End If
            End If

NextRow1:
        Next

        Cursor.Current = Cursors.Default
        MsgBox("Imported " & CStr(RowAdded) & " of " & TheseRows & " selected Results to the Rowing Log.", _
            MsgBoxStyle.Information, "Import Completed")

    End Sub
    Private Function DuplicateRowCheck(ByVal strDate As String, ByVal strTime As String) As Boolean

        Dim Cn As New OleDb.OleDbConnection(DBConnectionString)
        Dim sql As String
        Dim cmd As OleDb.OleDbCommand
        Dim NumberOfRows As Integer

        ' Access Format uses 'mm' for month and 'nn' for minutes. The .NET string below uses 'MM'
        ' and 'mm' for the same parts. Both must give the same text, for example 5 March 2014 at
        ' 7:30 pm becomes "05-03-14 19:30". Matching is to the minute, so seconds are ignored.
        sql = "SELECT COUNT(*) FROM Row WHERE " & _
            " Format([RowDate],'dd-mm-yy hh:nn') = ?"

        cmd = New OleDb.OleDbCommand(sql, Cn)
        cmd.Parameters.AddWithValue("RowDate", Format$(CDate(strDate), "dd-MM-yy") & _
            " " & Format$(CDate(strTime), "HH:mm"))

        Try
            Cn.Open()
            NumberOfRows = cmd.ExecuteScalar
        Finally
            Cn.Close()
            Cn.Dispose()
        End Try
        ' Any count above zero converts to True, so one or more log rows in the same minute count
        ' as a duplicate.
        DuplicateRowCheck = NumberOfRows
    End Function
#End Region
#Region "Control State Events"
    Private Sub DriverState_Changed(ByVal driverState As PM3DriverState) Handles Pm3SmartCard.DriverState_Changed
        ' Driver state has changed, so update the screen as required.
        Select Case driverState
            Case PM3DriverState.Discovery
                ChangeStatus(StatusType.Discovery, "Finding PM3 LogCard - check the PM3 is on and the LogCard is inserted.")
            Case PM3DriverState.Ready
                ' Check whether the logard is present
                If Pm3SmartCard.SmartCard.GetCardState = PM3LogcardState.PresentAndReady Then
                    EnableReadWriteClear(True)
                    ChangeStatus(StatusType.Active, "PM3 LogCard found.")
                Else
                    ChangeStatus(StatusType.Inactive, "PM3 found. LogCard not present.")
                    ' PM3 is on but logcard not inserted, so handle this differently
                    Dim Response As MsgBoxResult = MsgBox("Please insert a LogCard into the PM3 and click OK.", _
                        MsgBoxStyle.OkCancel, "Insert LogCard")
                    If Response = MsgBoxResult.Ok Then
                        ' Start a polling loop
                        Dim thrPollForCard As New Threading.Thread(AddressOf PollForCard)
                        thrPollForCard.Start()
                    End If
                End If
            Case PM3DriverState.NotFound
                ChangeStatus(StatusType.Inactive, "There was a problem reading the PM3 LogCard. Try again.")
            Case PM3DriverState.UnknownProblem
                ChangeStatus(StatusType.Inactive, "There was a problem reading the PM3 LogCard. Try again.")
        End Select
        ' Enable screen updating
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' The loop checks the card every 250 ms. It ends when the card is ready or when closing clears
    ''' blnPollForCard, so shutdown can wait up to one sleep.
    ''' </summary>
    Private Sub PollForCard()
        ' This sub polls for the presence of a card in the PM3 RC app.
        Do While blnPollForCard AndAlso _
            Pm3SmartCard.SmartCard.GetCardState <> PM3LogcardState.PresentAndReady

            Me.Invoke(New MethodInvoker(AddressOf ShowCardNotPresent))
            ' Sleep if we haven't found the card yet
            System.Threading.Thread.Sleep(250)
        Loop
        ' These lines run only when a card was found, not when the form is closing.
        If blnPollForCard Then
            Me.Invoke(New MethodInvoker(AddressOf ShowCardFound))
        End If
    End Sub
    Private Sub ShowCardNotPresent()
        If Not blnPollForCard Then Exit Sub
        ChangeStatus(StatusType.Inactive, "PM3 found. LogCard not present.")
    End Sub
    Private Sub ShowCardFound()
        If Not blnPollForCard Then Exit Sub
        EnableReadWriteClear(True)
        ChangeStatus(StatusType.Active, "PM3 LogCard found.")
    End Sub
    Private Sub comUserList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comUserList.SelectedIndexChanged
        ' Load up the current users workouts and rows into the displayed lists
        If comUserList.SelectedIndex > -1 Then
            RefreshRowList()
            RefreshWorkoutList()
        End If
    End Sub
    Private Sub RefreshRowList()
        ' This sub calls all the code necessary to populate the listview with  row data.
        Dim ThisRow As ListViewItem
        Dim row As PM3SmartCardRow


        Dim CurrentUser As PM3SmartCardUser = Pm3SmartCard.GetUser(comUserList.SelectedValue.UserID)


        Me.LsvRows.Items.Clear()

        Dim strRow() As String
        For Each row In CurrentUser.UserRows
            If Not row.Deleted Then
                ReDim strRow(5)
                ' Column 0 is the zero-width Check header, so it gets an empty string. SubItems 1
                ' to 5 then hold date, time, type, work time and distance, and btnAdd_Click relies
                ' on that order.
                strRow(0) = ""
                strRow(1) = Format$(row.LogEntryDate, "Short Date")
                strRow(2) = Format$(row.LogEntryTime, "Short Time")
                strRow(3) = row.WorkoutTypeDescription
                strRow(4) = row.DisplayTotalWorkTime
                strRow(5) = Format$(row.GetTotalDistance, "#,##0")

                ' Add the new item
                ThisRow = New ListViewItem(strRow, row.UniqueID)

                Me.LsvRows.Items.AddRange(New ListViewItem() {ThisRow})
            End If
        Next

    End Sub
    Private Sub RefreshWorkoutList()
        ' This sub checks the formulae list and changes the text on the buttons accordingly

        ' First put the workout descriptions into an array
        Dim arlWorkoutList As New ArrayList

        ' Get the user object specified
        Dim CurrentUser As PM3SmartCardUser = Pm3SmartCard.GetUser(comUserList.SelectedValue.UserID)


        For Each workout As PM3SmartCardWorkout In CurrentUser.UserWorkouts
            arlWorkoutList.Add(workout.GetDescription)
        Next

        ' This expects the user to have at least five workouts. Any beyond the fifth are not
        ' shown.
        lblWorkout1.Text = arlWorkoutList(0)
        lblWorkout2.Text = arlWorkoutList(1)
        lblWorkout3.Text = arlWorkoutList(2)
        lblWorkout4.Text = arlWorkoutList(3)
        lblWorkout5.Text = arlWorkoutList(4)

    End Sub
    Private Sub pnlEnable_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlEnable.EnabledChanged
        btnAdd.Enabled = sender.Enabled
        ' Delete needs both the panel and the read button to be enabled. EnableReadWriteClear
        ' applies the same rule, so whichever runs last decides the state.
        btnDelete.Enabled = IIf((Not sender.Enabled) OrElse (Not btnReadCard.Enabled), False, True)
        btnSelectAll.Enabled = sender.Enabled
        btnUnselectAll.Enabled = sender.Enabled
        btnChangeWorkout1.Enabled = sender.Enabled
        btnChangeWorkout2.Enabled = sender.Enabled
        btnChangeWorkout3.Enabled = sender.Enabled
        btnChangeWorkout4.Enabled = sender.Enabled
        btnChangeWorkout5.Enabled = sender.Enabled
        Application.DoEvents()
    End Sub
    Private Sub EnableReadWriteClear(ByVal Enable As Boolean)
        btnReadCard.Enabled = Enable
        btnRestoreCard.Enabled = Enable
        btnSaveWorkouts.Enabled = Enable
        ' This uses the same rule as pnlEnable_EnabledChanged, so the order of the two calls does
        ' not change the result.
        btnDelete.Enabled = IIf((Not Enable) OrElse (Not pnlEnable.Enabled), False, True)
        Application.DoEvents()
    End Sub
    Private Sub ChangeStatus(ByVal StatusType As StatusType, Optional ByVal Message As String = "")

        ' Change the values displayed on the panel to match the current state of the system
        lblMessage.Text = Message

        ' Now change the other objects around
        Select Case StatusType
            Case Rowpro.GUI.frmPm3LoadRow.StatusType.Active
                lblStatusType.BackColor = Color.Green
            Case Rowpro.GUI.frmPm3LoadRow.StatusType.Discovery
                lblStatusType.BackColor = Color.Orange
            Case Rowpro.GUI.frmPm3LoadRow.StatusType.Inactive
                lblStatusType.BackColor = Color.Red
        End Select

        ' So the screen updates
        Application.DoEvents()

    End Sub
#End Region
#Region "Control Closing Code"
    Private Sub frmPm3LoadRow_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Disable the polling loop (if Active). This will be vubject to a delay depending on whether the
        ' polling loop is active.
        blnPollForCard = False

        ' Check we have an instantiated object. If not don't worry.
        If Not IsNothing(Pm3SmartCard) Then
            ' We do so ShutDown the object instance.
            Pm3SmartCard.ShutDown()
            ' Delete any backup file
            Pm3SmartCard.DeleteBackupFile()
        End If

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region
    Private Sub tabPM3LogCard_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabPM3LogCard.SelectedIndexChanged
        ' Handles when the workout tab is made visable

        Select Case tabPM3LogCard.SelectedTab.Name
            Case "tabRows"
                ' Only one of btnDelete and btnSaveWorkouts is visible at a time, since both sit
                ' at the same place on the form.
                pnlEnable.Visible = True
                btnDelete.Visible = True
                btnSaveWorkouts.Visible = False
            Case "tabWorkouts"
                pnlEnable.Visible = False
                btnDelete.Visible = False
                btnSaveWorkouts.Visible = True
        End Select

        ' So the screen updates
        Application.DoEvents()
    End Sub

    Private Sub btnChangeWorkout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeWorkout1.Click, btnChangeWorkout2.Click, btnChangeWorkout3.Click, btnChangeWorkout4.Click, btnChangeWorkout5.Click

        ' Code the handles the modifying of workout descriptions.
        Dim formSelector As New frmWorkoutSelector                      ' Form to select and return a workout

        ' Get the current user
        Dim CurrentUser As PM3SmartCardUser = Pm3SmartCard.GetUser(comUserList.SelectedValue.UserID)

        ' Get the selected workout object from the current user. Note we can't use the display
        ' member here like in the desktop, so we have to look at each indexed item until we find
        ' the one currently selected.
        For Each workout As PM3SmartCardWorkout In CurrentUser.UserWorkouts
            ' Each button's Tag, from "0" to "4", must equal the UniqueID of its workout. The
            ' Select below maps the same tag to lblWorkout1 to lblWorkout5.
            If workout.UniqueID = CInt(sender.Tag) Then
                ' OK, we have found our workout, so pass it to the workout selector
                workout = formSelector.ShowDialog(workout)
                ' Now we have the formula, so change the displayed list accordingly
                If Not workout Is Nothing Then
                    Select Case CInt(sender.tag)
                        Case 0
                            lblWorkout1.Text = formSelector.SessionDescription
                        Case 1
                            lblWorkout2.Text = formSelector.SessionDescription
                        Case 2
                            lblWorkout3.Text = formSelector.SessionDescription
                        Case 3
                            lblWorkout4.Text = formSelector.SessionDescription
                        Case 4
                            lblWorkout5.Text = formSelector.SessionDescription
                    End Select
                    ' Change the workout to the new one
                    Pm3SmartCard.GetUser(comUserList.SelectedValue.UserID).ChangeWorkout(sender.tag, workout)
                End If
                ' Refresh the workout list to add the new text
                RefreshWorkoutList()
                Exit For
            End If
        Next
        formSelector.Dispose()


    End Sub

    Private Sub frmPm3LoadRow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = GetIcon()

        ' If we are using RowingLog then we do not permit the modificaiton of the workout descriptions
        ' so remove the Favorites tab
        If blnRowingLog Then
            ' Index 1 is tabWorkouts, going by the order the tabs were added in the designer.
            tabPM3LogCard.TabPages.RemoveAt(1)
        End If
    End Sub

    Private Sub LsvRows_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles LsvRows.ColumnClick


        Dim new_sorting_column As ColumnHeader = LsvRows.Columns(e.Column)
        ' The arrows double as a visible sort indicator and as stored state.
        Dim sort_order As System.Windows.Forms.SortOrder

        If IsNothing(m_SortingColumn) Then
            ' New column. Sort ascending.
            sort_order = SortOrder.Ascending
        Else
            ' See whether new column is the same as the old column.
            If new_sorting_column.Equals(m_SortingColumn) Then
                ' Same column. Switch the sort order.
                If m_SortingColumn.Text.StartsWith("▲ ") Then
                    sort_order = SortOrder.Descending
                Else
                    sort_order = SortOrder.Ascending
                End If
            Else
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            End If

            ' Remove the old sort indicator.
            m_SortingColumn.Text = _
                m_SortingColumn.Text.Substring(2)
        End If

        ' Display the new sort order.
        m_SortingColumn = new_sorting_column
        If sort_order = Windows.Forms.SortOrder.Ascending Then
            m_SortingColumn.Text = "▲ " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "▼ " & m_SortingColumn.Text
        End If

        ' Create a comparer.
        LsvRows.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)

        ' Sort.
        LsvRows.Sort()
    End Sub
End Class
