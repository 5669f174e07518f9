''' <summary>
''' Shows the results and stored workouts on a PM3 LogCard, copies chosen results into the rowing
''' log, and reads, clears, restores or rewrites the card. ShowDialog prepares the shared
''' Pm3SmartCard object, loads any saved card image, initialises the reader and fills the user list
''' before showing the form. Driver state events then set the status label, and when no card is
''' present they may start a thread that polls for one. Choosing a user rebuilds the results list
''' and workout labels from that user's data, and the card buttons write the in-memory image back to
''' the card. Closing stops polling, shuts the card object down and deletes the backup file;
''' ChangeStatus and EnableReadWriteClear switch to the UI thread so the poll thread can call them.
''' </summary>
Public Class frmPm3LoadRow

    ''' <summary>
    ''' Picks the tab that is selected when the dialog opens; Rows is 0 and Workouts follows as 1.
    ''' </summary>
    Public Enum StartTab
        Rows = 0
        Workouts
    End Enum

    ''' <summary>
    ''' The card buttons start disabled, and only the driver state handler or the poll thread turns
    ''' them on. blnPollForCard must be True before anything can start PollForCard, or its loop
    ''' would end at once.
    ''' </summary>
    Overloads Function ShowDialog(ByVal StartTab As StartTab) As DialogResult
        btnReadCard.Enabled = False
        comUserList.Enabled = False

        blnPollForCard = True

        EnableReadWriteClear(False)

        Select Case StartTab

            Case StartTab.Rows
                tabPM3LogCard.SelectedTab = tabRows

            Case StartTab.Workouts
                tabPM3LogCard.SelectedTab = tabWorkouts

        End Select

        If IsNothing(Pm3SmartCard) Then
            Pm3SmartCard = New clsPM3SmartCard
        End If

        ' If a backup card image exists, force a user to sync it to the log
        Dim BackupFound As Boolean = Pm3SmartCard.RestoreArrayFromFile()
        ' The Restore button is shown only when a saved image was loaded; btnRestore_Click writes
        ' that image back to the card.
        lblBackup.Visible = BackupFound
        btnRestoreCard.Visible = BackupFound

        ' Now initialise the lot
        Pm3SmartCard.Initialise()

        ' The user list is bound and the panel enabled only when GetUserList returns True;
        ' otherwise the combo stays disabled from the first lines.
        If Pm3SmartCard.GetUserList() Then
            comUserList.DataSource = Pm3SmartCard.UserList
            comUserList.DisplayMember = "UserIdentifierString"
            comUserList.Enabled = True
            pnlEnable.Enabled = True
        End If

        ' Blocks until the form closes.
        Return MyBase.ShowDialog


    End Function


    ''' <summary>
    ''' Used by ChangeStatus and EnableReadWriteClear to call themselves again on the UI thread when
    ''' called from the poll thread.
    ''' </summary>
    Public Delegate Sub ChangeStatusCallback(ByVal StatusType As StatusType, ByVal Message As String)
    Public Delegate Sub EnableReadWriteClearCallback(ByVal Enable As Boolean)


    ''' <summary>
    ''' ChangeStatus colours the status label by this value: Active green, Discovery orange,
    ''' Inactive red.
    ''' </summary>
    Public Enum StatusType
        Active = 1
        Discovery = 2
        Inactive = 3
    End Enum

    Private formula As New clsFormula

    ''' <summary>
    ''' Declared WithEvents so DriverState_Changed receives its events; ShowDialog creates it only
    ''' if it is still Nothing.
    ''' </summary>
    Public WithEvents Pm3SmartCard As clsPM3SmartCard

    ''' <summary>
    ''' Shared by the UI thread and the poll thread: set True in ShowDialog and cleared in the
    ''' Closing handler to end PollForCard.
    ''' </summary>
    Dim blnPollForCard As Boolean

    Dim conReadTime As Object = 16
    Dim conWriteTime As Object = 22

    ''' <summary>
    ''' The header that currently carries the arrow prefix; it stays Nothing until the first column
    ''' click.
    ''' </summary>
    Dim m_SortingColumn As ColumnHeader

    Public Sub New()

        InitializeComponent()

        ' These buttons are wired here rather than with Handles clauses.
        AddHandler btnDelete.Click, AddressOf btnDelete_Click
        AddHandler btnReadCard.Click, AddressOf btnReadCard_Click
        AddHandler btnClearCard.Click, AddressOf btnClearCard_Click
        AddHandler btnRestoreCard.Click, AddressOf btnRestore_Click
        AddHandler btnSaveWorkouts.Click, AddressOf btnSaveWorkouts_Click

    End Sub

    Private Sub frmPm3LoadRow_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested

        LaunchContextHelp("WorkingwithConcept2LogCards")

    End Sub

    Private Sub InitialiseProgressBar(ByVal Visible As Boolean)
        ProgressBar.Value = 0
        ProgressBar.Visible = Visible
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim Entry As ListViewItem

        For Each Entry In LsvRows.Items
            Entry.Selected = True
        Next
        LsvRows.Focus()
    End Sub

    Private Sub btnUnselectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUnselectAll.Click
        Dim Entry As ListViewItem

        For Each Entry In LsvRows.Items
            Entry.Selected = False
        Next
        LsvRows.Focus()
    End Sub

    ''' <summary>
    ''' Copies the selected card rows into the log with SaveRowToLog, keyed by ImageIndex, which
    ''' RefreshRowList sets to each row's UniqueID. Only successful saves are counted. For example,
    ''' with 3 selected, if the first saves and the user picks Cancel at a duplicate on the second,
    ''' the loop ends and the report reads 1 of 3.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim intSelectedRows As Integer = LsvRows.SelectedItems.Count
        If intSelectedRows = 0 Then
            ' None selected
            MessageBox( _
                ml_string(1201, "No Entries Selected"), _
                ml_string(1200, "You have not selected any entries to add to your Concept2 Logbook."), _
                MessageBoxStyle.Exclamation)
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim intRowsAdded As Integer

        Dim EntryCard As ListViewItem
        ' SelectedValue is late-bound; UserID is read from the bound user object.
        Dim CurrentUser As PM3SmartCardUser = Pm3SmartCard.GetUser(comUserList.SelectedValue.UserID)

        For Each EntryCard In LsvRows.SelectedItems

            ' SubItems 1 and 2 are the date and time columns written by RefreshRowList; column 0
            ' is blank.
            If DuplicateRowCheck(EntryCard.SubItems(1).Text, EntryCard.SubItems(2).Text) Then

                Dim DialogResult As String
                Dim RowString As String = "     " & EntryCard.SubItems(1).Text & "     " & EntryCard.SubItems(2).Text _
                    & "     " & EntryCard.SubItems(3).Text & "     " & EntryCard.SubItems(4).Text _
                    & "     " & EntryCard.SubItems(5).Text
                ' The normal cursor is restored while the question is shown, then the wait cursor
                ' is set again after.
                System.Windows.Forms.Cursor.Current = Cursors.Default


                DialogResult = MessageBox(ml_string(1204, "Duplicate Row Found?"), _
                    String.Format(ml_string(1203, "There is already an entry in your rowing log with the " & _
                    "same date and time as the following entry that you selected:{0}{0}{1}{0}{0}Do you want " & _
                    "to add this row to your log anyway?"), ControlChars.NewLine, RowString), _
                    MessageBoxStyle.YesNoCancel)
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                ' The MessageBox helper returns the chosen button as a string, so the cases match
                ' button names.
                Select Case DialogResult

                    ' Should not have an option to rename the file as there is no way of knowing when it was rowed.

                    Case "Yes"
                        If CurrentUser.SaveRowToLog(EntryCard.ImageIndex) Then intRowsAdded += 1


                    Case "No"
                        'Do nothing - just carry on

                    Case "Cancel"
                        ' Cancel ends the whole import; rows already saved stay in the log.
                        Exit For

                End Select

            Else

                If CurrentUser.SaveRowToLog(EntryCard.ImageIndex) Then intRowsAdded += 1

            End If

        Next

        System.Windows.Forms.Cursor.Current = Cursors.Default
        MessageBox( _
        ml_string(1206, "Import Completed"), _
        String.Format( _
        ml_string(1205, "Imported {0} of {1} selected Results to the Rowing Log."), _
        intRowsAdded, intSelectedRows), _
        MessageBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Counts Row records whose RowDate, formatted to the minute, equals the entry's date and time;
    ''' seconds are dropped, so any log row in the same minute counts as a duplicate.
    ''' </summary>
    Private Function DuplicateRowCheck(ByVal strDate As String, ByVal strTime As String) As Boolean
        Dim cn As New OleDb.OleDbConnection(modInit.db.DBConnectionString)
        Dim cmdCheckExists As OleDb.OleDbCommand
        Dim strSql As String
        Dim rowCount As Integer

        strSql = "SELECT COUNT(*) FROM Row WHERE  " & _
            "Format([RowDate],'dd-mm-yy hh:nn') = ?"


        cmdCheckExists = New OleDb.OleDbCommand(strSql, cn)
        ' CDate parses the text with the current culture, the same culture RefreshRowList used to
        ' format it. A date of 5 March 2010 at 14:07 becomes "05-03-10 14:07", matching the
        ' query's dd-mm-yy hh:nn format, where nn is minutes.
        cmdCheckExists.Parameters.AddWithValue("@RowDate", Format(CDate(strDate), "dd-MM-yy") & _
           " " & Format(CDate(strTime), "HH:mm"))

        ' Finally closes and disposes the connection even when the query throws; the exception
        ' still reaches the caller.
        Try
            cn.Open()

            rowCount = CType(cmdCheckExists.ExecuteScalar, Integer)
        Finally
            cn.Close()
            cn.Dispose()
        End Try

        ' The Integer count converts to the Boolean result: 0 is False, any other count is True.
        Return rowCount

    End Function


    ''' <summary>
    ''' Maps driver states to the status line. Once initialised with a card present, the card
    ''' buttons are enabled. With no card, OK starts a poll thread and Cancel leaves the buttons
    ''' disabled.
    ''' </summary>
    Private Sub DriverState_Changed(ByVal driverState As DriverState) Handles Pm3SmartCard.DriverState_Changed

        Select Case driverState

            Case driverState.Initialising

                ChangeStatus(StatusType.Discovery, ml_string(1214, "Finding LogCard - check the LogCard Reader is on and the LogCard is inserted."))

            Case driverState.Initialised

                If Pm3SmartCard.SmartCard.GetCardState = LogcardState.Present Then
                    EnableReadWriteClear(True)
                    ChangeStatus(StatusType.Active, ml_string(1215, "LogCard found."))
                Else
                    ChangeStatus(StatusType.Inactive, ml_string(1216, "LogCard Reader found. LogCard not present."))
                    If MessageBox(ml_string(1218, "Insert LogCard"), ml_string(1217, "Please insert a LogCard into the LogCard Reader and click OK."), MessageBoxStyle.OKCancel) = "Ok" Then
                        ' A Thread is a foreground thread by default; it ends only when a card
                        ' appears or Closing clears blnPollForCard.
                        Dim pollThread As New System.Threading.Thread(AddressOf PollForCard)
                        pollThread.Start()
                    End If

                End If

            Case driverState.ReadError
                ChangeStatus(StatusType.Inactive, ml_string(1219, "There was a problem reading the LogCard. Try again."))

            Case driverState.WriteError
                ChangeStatus(StatusType.Inactive, ml_string(1219, "There was a problem reading the LogCard. Try again."))

        End Select

        ' Lets the status label repaint before the handler returns.
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and checks for a card every 250 ms. Each pass re-sends the
    ''' Inactive status through Invoke.
    ''' </summary>
    Private Sub PollForCard()

        Do While blnPollForCard AndAlso Pm3SmartCard.SmartCard.GetCardState <> LogcardState.Present
            ChangeStatus(StatusType.Inactive, ml_string(1216, "LogCard Reader found. LogCard not present."))
            System.Threading.Thread.Sleep(250)
        Loop

        ' Polling was stopped because the dialog is closing, so the controls are left alone.
        If Not blnPollForCard Then Exit Sub

        EnableReadWriteClear(True)
        ChangeStatus(StatusType.Active, ml_string(1215, "LogCard found."))

    End Sub

    ''' <summary>
    ''' SelectedIndex is -1 while the combo has no data, such as just after ShowCardUsers clears its
    ''' DataSource, so no refresh is done then.
    ''' </summary>
    Private Sub comUserList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comUserList.SelectedIndexChanged
        If comUserList.SelectedIndex > -1 Then
            RefreshRowList()
            RefreshWorkoutList()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the user's rows that are not flagged Deleted. The columns are blank,
    ''' date, time, type, work time and distance with thousands separators, so 12345 shows as
    ''' "12,345".
    ''' </summary>
    Private Sub RefreshRowList()
        Dim lvi As ListViewItem
        Dim Row As PM3SmartCardRow
        Dim CurrentUser As PM3SmartCardUser = Pm3SmartCard.GetUser(comUserList.SelectedValue.UserID)

        LsvRows.Items.Clear()

        For Each Row In CurrentUser.UserRows
            If Row.Deleted = False Then
                ' The second constructor argument is the image index; it carries Row.UniqueID for
                ' the add and delete handlers rather than selecting an image.
                lvi = New ListViewItem(New String() {"", Format(Row.LogEntryDate, "Short Date"), Format(Row.LogEntryTime, "Short Time"), Row.WorkoutTypeDescription, Row.DisplayTotalWorkTime, Format(Row.GetTotalDistance, "#,##0")}, Row.UniqueID)
                LsvRows.Items.AddRange(New ListViewItem() {lvi})
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills the five labels from the first five workout descriptions, in UserWorkouts order. The
    ''' code needs at least five workouts, since the ArrayList indexer throws for a missing index.
    ''' </summary>
    Private Sub RefreshWorkoutList()
        Dim WorkoutList As New ArrayList
        Dim CurrentUser As PM3SmartCardUser = Pm3SmartCard.GetUser(comUserList.SelectedValue.UserID)
        Dim Workout As PM3SmartCardWorkout

        For Each Workout In CurrentUser.UserWorkouts
            WorkoutList.Add(Workout.GetDescription)
        Next

        lblWorkout1.Text = WorkoutList(0)
        lblWorkout2.Text = WorkoutList(1)
        lblWorkout3.Text = WorkoutList(2)
        lblWorkout4.Text = WorkoutList(3)
        lblWorkout5.Text = WorkoutList(4)

    End Sub

    ''' <summary>
    ''' The panel's enabled state drives the add, select and workout buttons. Delete also needs
    ''' btnReadCard enabled, which happens only once a card is found.
    ''' </summary>
    Private Sub pnlEnable_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlEnable.EnabledChanged
        btnAdd.Enabled = sender.Enabled
        btnDelete.Enabled = If(sender.Enabled = False OrElse btnReadCard.Enabled = False, False, True)

        ' Also deal with seelect all etc.
        btnSelectAll.Enabled = sender.Enabled
        btnUnselectAll.Enabled = sender.Enabled

        btnChangeWorkout1.Enabled = sender.Enabled
        btnChangeWorkout2.Enabled = sender.Enabled
        btnChangeWorkout3.Enabled = sender.Enabled
        btnChangeWorkout4.Enabled = sender.Enabled
        btnChangeWorkout5.Enabled = sender.Enabled

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Buttons that touch the card. Delete is on only when Enable is True and the panel is enabled;
    ''' the If yields 1 or 0, which becomes True or False.
    ''' </summary>
    Private Sub EnableReadWriteClear(ByVal Enable As Boolean)

        If Me.InvokeRequired = True Then
            Dim EnableCallback As New EnableReadWriteClearCallback(AddressOf EnableReadWriteClear)
            Me.Invoke(EnableCallback, New Object() {(Enable)})
        Else
            btnReadCard.Enabled = Enable
            btnRestoreCard.Enabled = Enable
            btnSaveWorkouts.Enabled = Enable
            btnDelete.Enabled = If(Enable And pnlEnable.Enabled = True, 1, 0)
            Application.DoEvents()
        End If

    End Sub

    ''' <summary>
    ''' Sets the status text and colour. It can be called from the poll thread, so it re-invokes
    ''' itself on the UI thread when needed.
    ''' </summary>
    Private Sub ChangeStatus(ByVal StatusType As StatusType, ByVal Message As String)

        If Me.InvokeRequired = True Then
            Dim StatusCallback As New ChangeStatusCallback(AddressOf ChangeStatus)
            Me.Invoke(StatusCallback, New Object() {(StatusType), (Message)})
        Else
            lblMessage.Text = Message
            ' update status 
            Select Case StatusType
                Case StatusType.Active
                    lblStatusType.BackColor = Color.Green
                Case StatusType.Discovery
                    lblStatusType.BackColor = Color.Orange
                Case StatusType.Inactive
                    lblStatusType.BackColor = Color.Red
            End Select
            Application.DoEvents()
        End If

    End Sub

    ''' <summary>
    ''' Clearing the flag lets a running poll thread leave its loop and skip its control updates.
    ''' Deleting the backup here means a saved image lasts only while this dialog is open.
    ''' </summary>
    Private Sub frmPm3LoadRow_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        blnPollForCard = False

        If Not IsNothing(Pm3SmartCard) Then

            Pm3SmartCard.ShutDown()
            Pm3SmartCard.DeleteBackupFile()

        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ' The card buttons, attached in New. Each write rebuilds the card from the image held by
    ' Pm3SmartCard; a read replaces that image and keeps a recovery copy until the dialog closes.
    Private Sub btnReadCard_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Pm3SmartCard.ReadSmartCard()
        Pm3SmartCard.BackupArrayToFile()
        ' Rebinds the user list from the newly read image.
        ShowCardUsers()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Marks each selected row by its UniqueID, writes the whole image once, then rebuilds the
    ''' list, which hides rows flagged Deleted.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurrentUser As PM3SmartCardUser = Pm3SmartCard.GetUser(comUserList.SelectedValue.UserID)
        For Each EntryCard As ListViewItem In LsvRows.SelectedItems
            CurrentUser.DeleteRowFromCard(EntryCard.ImageIndex)
        Next
        Pm3SmartCard.WriteSmartCard()
        RefreshRowList()
    End Sub

    Private Sub btnClearCard_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Pm3SmartCard.ClearSmartCard()
        ' Reading after the clear makes the in-memory image match the now blank card before the
        ' users are rebound.
        Pm3SmartCard.ReadSmartCard()
        ShowCardUsers()
    End Sub

    Private Sub btnRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The image restored from LogCardBackup.hex in ShowDialog goes back onto the card.
        Pm3SmartCard.WriteSmartCard()
        ' Once the image is on the card, the backup and the restore controls are no longer needed.
        Pm3SmartCard.DeleteBackupFile()
        lblBackup.Visible = False
        btnRestoreCard.Visible = False
    End Sub

    Private Sub btnSaveWorkouts_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Puts workout changes made through ChangeWorkout onto the card, then reloads the labels.
        Pm3SmartCard.WriteSmartCard()
        RefreshWorkoutList()
    End Sub

    ''' <summary>
    ''' Dropping the old DataSource first leaves nothing stale bound. With no users the panel is
    ''' disabled and the row list emptied.
    ''' </summary>
    Private Sub ShowCardUsers()
        comUserList.DataSource = Nothing
        pnlEnable.Enabled = Pm3SmartCard.GetUserList()
        comUserList.Enabled = pnlEnable.Enabled
        If pnlEnable.Enabled Then
            comUserList.DataSource = Pm3SmartCard.UserList
            comUserList.DisplayMember = "UserIdentifierString"
        Else
            LsvRows.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Switches the visible controls by the selected tab's Name, so the designer names must stay
    ''' tabRows and tabWorkouts.
    ''' </summary>
    Private Sub tabPM3LogCard_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabPM3LogCard.SelectedIndexChanged
        Dim TabPage As String = tabPM3LogCard.SelectedTab.Name
        Select Case TabPage
            Case "tabRows"
                pnlEnable.Visible = True
                btnDelete.Visible = True
                btnSaveWorkouts.Visible = False

            Case "tabWorkouts"
                pnlEnable.Visible = False
                btnDelete.Visible = False
                btnSaveWorkouts.Visible = True

        End Select

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Each button's Tag holds 0 to 4 and is matched against Workout.UniqueID, so Tag N edits the
    ''' workout with UniqueID N and label N+1. The selector returns Nothing when nothing is chosen.
    ''' Nothing is written to the card here; btnSaveWorkouts_Click does that.
    ''' </summary>
    Private Sub btnChangeWorkout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeWorkout2.Click, btnChangeWorkout3.Click, btnChangeWorkout4.Click, btnChangeWorkout5.Click, btnChangeWorkout1.Click

        Dim frmOpen As New frmWorkoutSelector
        Dim CurrentUser As PM3SmartCardUser = Pm3SmartCard.GetUser(comUserList.SelectedValue.UserID)
        Dim Workout As PM3SmartCardWorkout

        For Each Workout In CurrentUser.UserWorkouts
            If Workout.UniqueID = CInt(sender.Tag) Then


                ' Perform a little hack to get buttons to change the labels
                Workout = frmOpen.ShowDialog(Workout)
                If Not Workout Is Nothing Then
                    Select Case CInt(sender.tag)
                        Case 0
                            lblWorkout1.Text = frmOpen.SessionDescription
                        Case 1
                            lblWorkout2.Text = frmOpen.SessionDescription
                        Case 2
                            lblWorkout3.Text = frmOpen.SessionDescription
                        Case 3
                            lblWorkout4.Text = frmOpen.SessionDescription
                        Case 4
                            lblWorkout5.Text = frmOpen.SessionDescription
                    End Select

                    Pm3SmartCard.GetUser(comUserList.SelectedValue.UserID).ChangeWorkout(sender.tag, Workout)

                End If
                ' Runs even when nothing was chosen, and reloads every label from the user's
                ' workouts, overriding the SessionDescription text set above.
                RefreshWorkoutList()
                Exit For
            End If
        Next
        frmOpen.Dispose()

    End Sub

    Private Sub frmPm3LoadRow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Removes the tab at index 1 when blnRowingLog is set.
        If blnRowingLog Then
            ' Remove Workouts Tab (Diary not supported yet)
            tabPM3LogCard.TabPages.RemoveAt(1)
        End If

    End Sub

    ' Sort Column procedures
    Private Sub LsvRows_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles LsvRows.ColumnClick

        ' Clicking the sorted column again flips the order, read from its arrow prefix; any other
        ' column sorts ascending. Clicking "Date" gives "▲ Date", again gives "▼ Date", then
        ' clicking "Time" restores "Date" and shows "▲ Time". Substring(2) strips the
        ' two-character prefix.
        Dim Sortascending As SortOrder
        Dim new_sorting_column As ColumnHeader = LsvRows.Columns(e.Column)

        ' Determine what the last sort order was and
        ' Sort in ascending order (the default).
        If m_SortingColumn Is Nothing Then

            Sortascending = SortOrder.Ascending

        Else
            ' New column. Sort ascending.
            If new_sorting_column.Equals(m_SortingColumn) Then

                If m_SortingColumn.Text.StartsWith("▲ ") Then

                    Sortascending = SortOrder.Descending

                Else

                    Sortascending = SortOrder.Ascending

                End If

            Else

                Sortascending = SortOrder.Ascending

            End If

            ' Remove the old sort indicator.
            m_SortingColumn.Text = _
                m_SortingColumn.Text.Substring(2)

        End If

        ' Display the new sort order.
        m_SortingColumn = new_sorting_column
        If Sortascending = SortOrder.Ascending Then
            m_SortingColumn.Text = "▲ " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "▼ " & m_SortingColumn.Text
        End If

        ' Create a comparer.
        LsvRows.ListViewItemSorter = New ListViewComparer(e.Column, Sortascending)

        ' Sort.
        LsvRows.Sort()

    End Sub

End Class
