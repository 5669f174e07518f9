Imports System.Windows.Forms
Imports RowPro.GUI

''' <summary>
''' The database jobs of the Control Centre and the Logbook, through the program's own forms and
''' classes, each on a fresh copy of the blank database.
''' </summary>
<Collection("GUI")>
Public Class GuiJobTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each Fact, so this constructor runs before
    ''' every test and each one starts from GuiHost.Fresh: the database file is deleted and fetched
    ''' again, the user is logged out and a new log filter is set. The Collection attribute puts
    ''' these tests into one xUnit collection, so they do not run in parallel over the shared
    ''' globals.
    ''' </summary>
    Public Sub New()
        GuiHost.Fresh()
    End Sub

    ''' <summary>
    ''' The first user made on the fresh database gets ID 1, and RowProGeneral's NextUserID then
    ''' reads 2, one past it.
    ''' </summary>
    <Fact>
    Public Sub CreateAUserProfileAndEditIt()
        ' NewUser also makes the new user current, which is why CurrentUser reads "Ann Lee"
        ' straight after.
        Dim id As Integer = NewUser("Ann", "Lee").UserID
        Assert.Equal(1, id)
        Assert.Equal("Ann Lee", CurrentUser().Fullname())
        Assert.Equal(2, Db.GetInteger("SELECT NextUserID FROM RowProGeneral"))

        ' The Control Centre's User Profile tab: each box is stored as it is left.
        Dim host As New Form
        ' The profile tab sits on a form that is shown, so its controls are created and laid out
        ' as in the program before DisplayUserDetails fills them from the current user.
        Dim profile As New uclUserProfileTab
        host.Controls.Add(profile)
        host.Show()
        profile.DisplayUserDetails()
        Field(Of TextBox)(profile, "txtCity").Text = "York"
        ' Nothing moves focus in a test, so the city's Leave handler is run by name after the text
        ' is set. The radio buttons and the weight below get no such call, so their change alone
        ' must store them for the later asserts to pass.
        Invoke(profile, "txtCity_Leave", profile, EventArgs.Empty)
        Field(Of RadioButton)(profile, "rdbKg").Checked = True
        Field(Of NumericUpDown)(profile, "nudWeight").Value = 71
        Field(Of RadioButton)(profile, "rdbFemale").Checked = True
        ' Both names blank: the first name left last is put back.
        Field(Of TextBox)(profile, "txtSurname").Text = ""
        ' The surname is blanked and stored first, so when the first names are blanked after it
        ' both are empty. The first-names box then gets "Ann" back rather than leaving a user with
        ' no name.
        Invoke(profile, "txtSurname_Leave", profile, EventArgs.Empty)
        Field(Of TextBox)(profile, "txtFirstNames").Text = ""
        Invoke(profile, "txtFirstNames_Leave", profile, EventArgs.Empty)
        Assert.Equal("Ann", Field(Of TextBox)(profile, "txtFirstNames").Text)
        host.Dispose()

        ' Switching to user 0 and back to user 1 reloads the profile, so the asserts below read
        ' what was stored rather than values still held in the User object.
        CurrentUser().SetCurrentUser(0)
        CurrentUser().SetCurrentUser(1)
        Assert.Equal("York", CurrentUser().City)
        Assert.Equal("KG", CurrentUser().WeightUnit)
        Assert.Equal(71.0F, CurrentUser().Weight)
        Assert.Equal("F", CurrentUser().Gender)
        ' Trim is needed because the surname stays blank; only the first name was put back.
        Assert.Equal("Ann", CurrentUser().Fullname().Trim())
    End Sub

    ''' <summary>A profile with no height stored gets the default, not the last user's.</summary>
    <Fact>
    Public Sub SwitchingToAUserWithNoHeightGivesTheDefaultHeight()
        ' Ann's height is 180, so if the profile switch carried the last user's value, Bob would
        ' show 180 rather than the 170 default.
        NewUser("Ann", "Lee").Height = 180
        Dim bob As Integer = NewUser("Bob", "Day").UserID
        ' Run sends the statement with its parameters in order, so @UserID takes Bob's ID. Setting
        ' the column to NULL gives his row no height at all.
        Run("UPDATE [User] SET Height = NULL WHERE UserID = @UserID", bob)
        CurrentUser().SetCurrentUser(1)
        CurrentUser().SetCurrentUser(bob)
        Assert.Equal(170.0F, CurrentUser().Height)
    End Sub

    ''' <summary>A profile whose training plan defaults fail to load is reported, not shown as loaded.</summary>
    <Fact>
    Public Sub SwitchingToAUserWhoseDefaultsFailToLoadFails()
        NewUser("Ann", "Lee")
        Dim bob As Integer = NewUser("Bob", "Day").UserID
        ' A NULL YearsRacing in Bob's training plan defaults is what makes his switch fail. The
        ' expected InvalidCastException shows the failure reaches the caller rather than being
        ' swallowed.
        Run("UPDATE UserTrainingPlanDefaults SET YearsRacing = NULL WHERE UserID = @UserID", bob)
        CurrentUser().SetCurrentUser(1)
        Assert.Throws(Of InvalidCastException)(Sub() CurrentUser().SetCurrentUser(bob))
    End Sub

    ''' <summary>A profile with no gender, shown after a man's, checks neither button, so Male can be stored.</summary>
    <Fact>
    Public Sub SwitchingToAUserWithNoGenderLetsMaleBeStored()
        NewUser("Ann", "Lee")
        ' The Using block disposes the form and the tab at its end, even when an assert inside it
        ' fails.
        Using host As New Form, profile As New uclUserProfileTab
            host.Controls.Add(profile)
            host.Show()
            profile.DisplayUserDetails()
            ' Checking Male while Ann is shown stores "M" for her, as the first assert after the
            ' block confirms.
            Field(Of RadioButton)(profile, "rdbMale").Checked = True
            ' NewUser makes Bob current, so the second DisplayUserDetails below shows his profile,
            ' which has no gender.
            Dim bob As Integer = NewUser("Bob", "Day").UserID
            profile.DisplayUserDetails()
            ' Had Male stayed checked from Ann, checking it again would raise no change, and Bob's
            ' gender would never be stored. The assert guards against that.
            Assert.False(Field(Of RadioButton)(profile, "rdbMale").Checked)
            Field(Of RadioButton)(profile, "rdbMale").Checked = True
        End Using
        CurrentUser().SetCurrentUser(1)
        Assert.Equal("M", CurrentUser().Gender)
        CurrentUser().SetCurrentUser(2)
        Assert.Equal("M", CurrentUser().Gender)
    End Sub

    <Fact>
    Public Sub AUserWithNoNameIsRefused()
        ' The answerer clicks OK on the message box and keeps its text. Single requires exactly
        ' one message, so a second prompt would fail the test.
        Using answer As New DialogAnswerer("OK")
            NewUser("", "")
            Assert.Contains("You must enter either a Surname or a FirstName.", answer.Texts.Single())
        End Using
        ' A count of one shows the refused attempt stored nothing for the nameless user.
        Assert.Equal(1L, Db.GetTableCount("User"))
    End Sub

    ''' <summary>A row in the current user's log, as the manual entry form stores one.</summary>
    Private Sub ManualRow(ByVal day As Date, ByVal metres As Integer, ByVal minutes As Integer, ByVal format As String, Optional ByVal eventType As Integer = 0, Optional ByVal paceTenths As String = "0")
        ' ManualRow builds an entry as a user would type it. The time is 0:MM:00.0, so minutes=8
        ' with metres=2000 is an 8-minute 2,000 m row, and the pace is 2:00 plus the given tenths
        ' per 500 m.
        Dim frm As New frmRowingLogManual
        frm.Show()
        ' The event type is chosen only when it is positive, so the default 0 leaves the combo as
        ' the form sets it.
        If eventType > 0 Then Field(Of ComboBox)(frm, "comType").SelectedValue = eventType
        Field(Of DateTimePicker)(frm, "dtpRowDate").Value = day
        Field(Of TextBox)(frm, "txtMetres").Text = metres.ToString()
        ' The distance box's Tag is given the same text as its Text.
        Field(Of TextBox)(frm, "txtMetres").Tag = metres.ToString()
        Field(Of TextBox)(frm, "txtTimeHH").Text = "0"
        Field(Of TextBox)(frm, "txtTimeMM").Text = minutes.ToString()
        Field(Of TextBox)(frm, "txtTimeSS").Text = "0"
        Field(Of TextBox)(frm, "txtTimeD").Text = "0"
        Field(Of TextBox)(frm, "txtPaceM").Text = "2"
        Field(Of TextBox)(frm, "txtPaceSS").Text = "0"
        Field(Of TextBox)(frm, "txtPaceD").Text = paceTenths
        Field(Of TextBox)(frm, "TxtFormat").Text = format
        ' The Add button's click handler is run directly, and the form is disposed straight after,
        ' so the row must be stored by the handler itself.
        Invoke(frm, "btnAdd_Click", frm, EventArgs.Empty)
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' RowingLog hosts a new log control on a shown form, bound to the current user, and fills it.
    ''' Each call reads the database afresh, which is why the tests call it again after a change.
    ''' </summary>
    Private Function RowingLog() As uclRowingLog
        Dim host As New Form
        Dim log As New uclRowingLog
        log.User = CurrentUser()
        host.Controls.Add(log)
        host.Show()
        log.DisplayRowingLog()
        Return log
    End Function

    Private Function LogItems(ByVal log As uclRowingLog) As List(Of ListViewItem)
        ' The items are copied into a List so callers can count and index them. The tests use
        ' these columns: 1 for the date, 2 for the source, 4 for the format and 6 for the
        ' distance, which is shown with a thousands separator.
        Return Field(Of ListView)(log, "LsvRowLog").Items.Cast(Of ListViewItem).ToList()
    End Function

    <Fact>
    Public Sub AManualLogEntryShowsInTheRowingLog()
        NewUser("Ann", "Lee")
        ManualRow(#3/1/2008#, 2000, 8, "2000m test")

        Dim items As List(Of ListViewItem) = LogItems(RowingLog())
        Assert.Equal(1, items.Count)
        Assert.Equal("2000m test", items(0).SubItems(4).Text)
        Assert.Equal("2,000", items(0).SubItems(6).Text)
        Assert.Equal("Manual", items(0).SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub AManualLogEntryWithThePaceTenthsBoxClearedIsSaved()
        NewUser("Ann", "Lee")
        ' A cleared tenths box counts as 0, so the pace is 2:00.0, or 120 s per 500 m. Stored per
        ' metre that is 0.24, and times 500 gives the 120 checked below.
        ManualRow(#3/1/2008#, 2000, 8, "A", paceTenths:="")
        ' 2:00 per 500 m, stored per metre.
        Assert.Equal(120, Db.GetInteger("SELECT AveragePace * 500 FROM [Row]"))
    End Sub

    <Fact>
    Public Sub RowsAreFilteredSortedAndDeleted()
        NewUser("Ann", "Lee")
        ' There are three rows: A at 2,000 m, B at 5,000 m and C at 1,000 m. The filter and the
        ' sort below rest on these distances.
        ManualRow(#3/1/2008#, 2000, 8, "A")
        ManualRow(#3/2/2008#, 5000, 20, "B")
        ManualRow(#3/3/2008#, 1000, 4, "C")
        Dim log As uclRowingLog = RowingLog()
        Dim list As ListView = Field(Of ListView)(log, "LsvRowLog")

        ' Filter: distances from 1,500 m to 6,000 m.
        Dim filter As RowingLogFilter = CType(Globals("clsRowingLogFilter"), RowingLogFilter)
        ' The filter object lives in the globals, so the log reads these settings on its next
        ' DisplayRowingLog. Only C, at 1,000 m, falls outside 1,500 to 6,000.
        filter.UseFilter = True
        filter.FilterByDistance = True
        filter.DistanceFrom = 1500
        filter.DistanceTo = 6000
        log.DisplayRowingLog()
        Assert.Equal({"A", "B"}, LogItems(log).Select(Function(i) i.SubItems(4).Text).ToArray())
        ' The filter is switched off and the log redisplayed, so all three rows are present for
        ' the sort.
        filter.UseFilter = False
        log.DisplayRowingLog()

        ' Sort by distance: first click ascending, second descending.
        Invoke(log, "LsvRowLog_ColumnClick", list, New ColumnClickEventArgs(6))
        ' Two clicks on column 6 sort by distance descending: 5,000 m, then 2,000 m, then 1,000 m,
        ' which gives B, A, C.
        Invoke(log, "LsvRowLog_ColumnClick", list, New ColumnClickEventArgs(6))
        Assert.Equal({"B", "A", "C"}, LogItems(log).Select(Function(i) i.SubItems(4).Text).ToArray())

        ' Delete the selected row after the confirmation.
        list.SelectedItems.Clear()
        ' After the descending sort the first item is B. Its Tag is kept because the checks below
        ' use it as the RowID.
        Dim row As ListViewItem = list.Items(0)
        Dim deleted As String = CStr(row.Tag)
        row.Selected = True
        ' GetRecordType is run with the row's Tag before DeleteRow.
        Invoke(log, "GetRecordType", CStr(row.Tag))
        Using answer As New DialogAnswerer("Yes")
            Invoke(log, "DeleteRow")
        End Using
        Assert.Equal({"A", "C"}, LogItems(log).Select(Function(i) i.SubItems(4).Text).ToArray())
        ' Two Row records remain, A and C.
        Assert.Equal(2L, Db.GetTableCount("Row"))
        ' The row's link and splits go with it, so Print Log lists the two rows that are left.
        Assert.Equal(0L, Db.GetTableCount("UserRow", "WHERE RowID = " & deleted))
        Assert.Equal(0L, Db.GetTableCount("Split", "WHERE RowID = " & deleted))
        ' The answerer closes the print window. Its captured text names the report rptRowingLog.
        Using answer As New DialogAnswerer("Close")
            Click(log, "btnPrint")
            Assert.Contains("rptRowingLog", answer.Texts.Single())
        End Using
    End Sub

    <Fact>
    Public Sub TheTimeFilterListsATimedRowInMinutesAndSeconds()
        NewUser("Ann", "Lee")
        ' Event type 2 is chosen, and the 20 minutes entered are the row's time. The time filter
        ' lists it as minutes, seconds and tenths: 20:00.0.
        ManualRow(#3/1/2008#, 5000, 20, "B", eventType:=2)
        Dim log As uclRowingLog = RowingLog()
        Invoke(log, "BtnTime_Click", log, EventArgs.Empty)
        Assert.Equal({"All", "20:00.0"}, Field(Of ListView)(log, "LsvFilter").Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
    End Sub

    <Fact>
    Public Sub ASecondClickOnAFilterButtonWithNothingChosenClosesItsList()
        NewUser("Ann", "Lee")
        ManualRow(#3/1/2008#, 2000, 8, "A")
        Dim log As uclRowingLog = RowingLog()
        Dim list As ListView = Field(Of ListView)(log, "LsvFilter")
        ' The first click opens the category filter list. With its selection cleared, the second
        ' click must close it without filtering, so the log still holds its one row.
        Invoke(log, "BtnCategory_Click", log, EventArgs.Empty)
        list.SelectedItems.Clear()
        Invoke(log, "BtnCategory_Click", log, EventArgs.Empty)
        Assert.False(list.Visible)
        Assert.Single(LogItems(log))
    End Sub

    <Fact>
    Public Sub ClearingTheOpeningBalanceSetsItToNought()
        NewUser("Ann", "Lee").StartMetres = 1500
        Dim log As uclRowingLog = RowingLog()
        Dim box As TextBox = Field(Of TextBox)(log, "txtStartDistance")
        ' GotFocus is run before the box is cleared, as focus would arrive before the user edits.
        ' On Leave the empty text becomes 0, both in the user's StartMetres and in the box.
        Invoke(log, "txtStartDistance_GotFocus", box, EventArgs.Empty)
        box.Text = ""
        Invoke(log, "txtStartDistance_Leave", box, EventArgs.Empty)
        Assert.Equal(0, CurrentUser().StartMetres)
        Assert.Equal("0", box.Text)
    End Sub

    ''' <summary>Runs one of the program's statements with its parameters in order.</summary>
    Private Sub Run(ByVal sql As String, ByVal ParamArray values() As Object)
        ' The program's own connection string is used, so the statement reaches the same database
        ' file the forms use.
        TestDatabase.Run(Db.DBConnectionString, sql, values)
    End Sub

    ''' <summary>The session the program's start makes, as the rowing screens use it.</summary>
    Private Function Session() As clsSessionA
        ' The session is stored in the globals under "clsSession" and read back from there, so
        ' program code that looks it up there finds this same object, bound to the current user.
        SetGlobal("clsSession", New clsSessionA With {.UserID = CurrentUser().UserID})
        Return CType(Globals("clsSession"), clsSessionA)
    End Function

    <Fact>
    Public Sub ASessionStoppedBeforeItsFirstStrokeMakesWayForTheNext()
        NewUser("Ann", "Lee")
        Dim s As clsSessionA = Session()
        ' Session Setup's Row makes the row; the Just Row that follows the stop clears it.
        s.GetNextRowID()
        s.CreateRow()
        s.CleanUpRowingLog()
        Assert.Equal(0L, Db.GetTableCount("UserRow"))
        s.GetNextRowID()
        s.CreateRow()
        Assert.Equal(1L, Db.GetTableCount("UserRow", "WHERE RowID = " & s.RowID))
    End Sub

    <Fact>
    Public Sub ARaceResultCopiedIntoTheLogShowsTheDayItWasRowed()
        NewUser("Ann", "Lee")
        ' A venue race as Session Setup records it: the race, then a crew's row before it is rowed.
        Dim s As clsSessionA = Session()
        ' Origin is a non-public property, so it is set through reflection. Enum.ToObject turns 21
        ' into a value of the property's own enum type, since SetValue needs that type and not an
        ' Integer.
        Dim origin As Reflection.PropertyInfo = GetType(clsSessionA).GetProperty("Origin", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        origin.SetValue(s, [Enum].ToObject(origin.PropertyType, 21), Nothing)
        s.EventType = 1
        s.Format = "500m"
        ' CreateRace returns the new race's ID. The crew row is added to that race before it is
        ' rowed.
        Dim raceID As Integer = s.CreateRace("Club race", 500)
        s.CreateRaceRow(raceID, "Crew A", "M", CurrentUser().Visual, 0)

        Dim log As uclRowingLog = RowingLog()
        ' The third log type is selected, after which the race tree and race list are used.
        Field(Of ComboBox)(log, "comLogType").SelectedIndex = 2
        Dim races As TreeView = Field(Of TreeView)(log, "trvRaceLog")
        ' Find searches every level of the tree for the key "RACE" plus the ID. Single requires
        ' exactly one matching node.
        races.SelectedNode = races.Nodes.Find("RACE" & raceID, True).Single()
        Field(Of ListView)(log, "lsvRaceLog").Items(0).Selected = True
        Using answer As New DialogAnswerer("Copy")
            Invoke(log, "CopyToUserLog_Click", log, EventArgs.Empty)
        End Using

        Dim items As List(Of ListViewItem) = LogItems(RowingLog())
        ' A race row that was never rowed is copied into the log with today's date, the day it was
        ' made.
        Assert.Equal(Date.Today, CDate(items.Single().SubItems(1).Text))
    End Sub

    <Fact>
    Public Sub DeletingAUserLeavesNothingOfTheirs()
        ' Bob is made first and gets ID 1, so Ann (ID 2) is current for all the data made below.
        ' This data is a row, a note, a custom session, a pace boat and a training plan.
        NewUser("Bob", "Day")
        Dim ann As Integer = NewUser("Ann", "Lee").UserID
        ManualRow(#3/1/2008#, 2000, 8, "A")
        Dim notes As New frmNotes
        ' SetField writes the form's private field through reflection, pointing the notes at the
        ' newest row.
        SetField(notes, "gvintRowId", Db.GetInteger("SELECT MAX(RowID) FROM [Row]"))
        notes.SetNote(0, "Felt strong")
        notes.Dispose()
        Dim studio As New frmCustomSessionStudio
        studio.Show()
        Field(Of TextBox)(studio, "TxtName").Text = "Pyramid"
        Click(studio, "btnSave")
        Dim boats As New frmPaceBoatStudio
        boats.Show()
        Field(Of TextBox)(boats, "TxtName").Text = "Steady 2k"
        Click(boats, "btnSave")
        ' modTrainingPlan is reached by reflection from the GUI assembly. Its shared
        ' CreateTrainingPlan takes a template ID, a name and a start date. Template 502 is the one
        ' the wizard picks in the wizard test below.
        GetType(frmMain).Assembly.GetType("RowPro.GUI.modTrainingPlan").GetMethod("CreateTrainingPlan").Invoke(Nothing, New Object() {502, "Get fit", Date.Today})

        Dim users As New frmUsers
        users.Show()
        Dim list As ListView = Field(Of ListView)(users, "lsvUsers")
        list.SelectedItems.Clear()
        ' Each user's ImageKey holds their ID as text, which is how Ann's entry is found and
        ' selected.
        list.Items.Cast(Of ListViewItem).Single(Function(i) i.ImageKey = CStr(ann)).Selected = True
        Using answer As New DialogAnswerer("Yes")
            Click(users, "btnDelete")
        End Using
        users.Dispose()

        For Each table As String In {"User", "UserRow", "UserSettings", "UserSessionDefaults", "UserTrainingPlanDefaults", "TrainingPlan", "Session", "Boat", "WorkLevel"}
            Assert.Equal(0L, Db.GetTableCount(table, "WHERE UserID = " & ann))
        Next
        ' These tables are counted whole, because only Ann had any rows, notes or plan sessions.
        For Each table As String In {"Row", "Split", "RowNote", "TrainingPlanSession"}
            Assert.Equal(0L, Db.GetTableCount(table))
        Next
        ' Child rows whose parent session or boat is gone would show up here. A count of 0 means
        ' deleting Ann left no orphans.
        Assert.Equal(0L, Db.GetTableCount("SessionWorkLevel", "WHERE SessionID NOT IN (SELECT SessionID FROM [Session])"))
        Assert.Equal(0L, Db.GetTableCount("BoatSplit", "WHERE BoatID NOT IN (SELECT BoatID FROM Boat)"))
        Assert.Equal(1L, Db.GetTableCount("User", "WHERE FirstNames = 'Bob'"))
    End Sub

    ''' <summary>
    ''' In the Logbook, Add logs the current user out; a cancelled new-user dialog still tells the
    ''' Logbook to reload.
    ''' </summary>
    <Fact>
    Public Sub CancellingANewUserStillAsksForAReload()
        ' blnRowingLog is a global, so it is set back to False in Finally, even if an assert
        ' fails. Without this, later tests would run as if in the Logbook.
        SetGlobal("blnRowingLog", True)
        Try
            NewUser("Ann", "Lee")
            Dim users As New frmUsers
            users.Show()
            Using answer As New DialogAnswerer("Cancel")
                Click(users, "btnAdd")
            End Using
            ' After Add the current user ID is 0, showing the user was logged out before the
            ' dialog was cancelled.
            Assert.Equal(0, CurrentUser().UserID)
            Assert.True(users.ReLoadList)
            users.Dispose()
        Finally
            SetGlobal("blnRowingLog", False)
        End Try
    End Sub

    <Fact>
    Public Sub RowNotesAreSavedAndShown()
        NewUser("Ann", "Lee")
        ManualRow(#3/1/2008#, 2000, 8, "A")
        Dim rowID As Integer = Db.GetInteger("SELECT MAX(RowID) FROM [Row]")

        Dim notes As New frmNotes
        SetField(notes, "gvintRowId", rowID)
        ' Slot 0 holds the free-text note and slot 1 the first item. A new form is opened below so
        ' both are read back from the database.
        notes.SetNote(0, "Felt strong")
        notes.SetNote(1, "2.4")
        notes.Dispose()

        notes = New frmNotes
        SetField(notes, "gvintRowId", rowID)
        notes.Show()
        Assert.Equal("Felt strong", Field(Of TextBox)(notes, "TxtNotes").Text)
        Assert.Equal("2.4", Field(Of TextBox)(notes, "TxtItem1").Text)
        notes.Dispose()
        ' The log's tooltip for the row carries the note after "NOTES: ".
        Assert.Contains("NOTES: Felt strong", LogItems(RowingLog())(0).ToolTipText)
    End Sub

    <Fact>
    Public Sub ANoteInTheLastItemAloneIsReported()
        NewUser("Ann", "Lee")
        ManualRow(#3/1/2008#, 2000, 8, "A")
        Dim notes As New frmNotes
        ' ShowDialog blocks until the form closes. So the last item is typed, left and the form
        ' closed from the Shown handler, and the result then comes back from ShowDialog.
        AddHandler notes.Shown, Sub()
                                    Field(Of TextBox)(notes, "TxtItem5").Text = "Sore back"
                                    Invoke(notes, "TxtItem5_Leave", notes, EventArgs.Empty)
                                    notes.Close()
                                End Sub
        ' ShowDialog takes the row ID and returns True when the row has a note. Here that note is
        ' in the fifth item only.
        Assert.True(notes.ShowDialog(Db.GetInteger("SELECT MAX(RowID) FROM [Row]"), ""))
        notes.Dispose()
    End Sub

    <Fact>
    Public Sub RowsAreTransferredToAnotherUser()
        NewUser("Bob", "Day")
        NewUser("Ann", "Lee")
        ManualRow(#3/1/2008#, 2000, 8, "A")
        Dim log As uclRowingLog = RowingLog()
        Dim list As ListView = Field(Of ListView)(log, "LsvRowLog")
        list.Items(0).Selected = True

        Dim frm As New frmTransfer
        Using answer As New DialogAnswerer("Transfer")
            ' ShowDialog blocks, so the target user (Bob, ID 1) is chosen from the Shown handler,
            ' and the answerer then presses Transfer.
            AddHandler frm.Shown, Sub() Field(Of ComboBox)(frm, "comUserList").SelectedValue = 1
            frm.ShowDialog(list.SelectedItems, frmTransfer.TransferType.Move)
        End Using
        ' Move changes the row's owner in UserRow to Bob and leaves Ann's log empty.
        Assert.Equal(1, Db.GetInteger("SELECT UserID FROM UserRow"))
        Assert.Equal(0, LogItems(RowingLog()).Count)
    End Sub

    <Fact>
    Public Sub TheLogbookKeepsTheChosenUserWhenItsListIsReloaded()
        SetGlobal("blnRowingLog", True)
        Try
            NewUser("Ann", "Lee")
            Dim zed As Integer = NewUser("", "Zed").UserID
            Dim logbook As New frmRowingLog
            logbook.Show()
            Dim users As ComboBox = Field(Of ComboBox)(logbook, "comWhoAreYou")
            ' Choosing a user in the Logbook's combo makes that user current. Reloading the list
            ' must not move the choice to another user.
            users.SelectedValue = zed
            Assert.Equal(zed, CurrentUser().UserID)
            ' as Users... does when the users have changed
            logbook.LoadUserList(users)
            Assert.Equal(zed, CurrentUser().UserID)
            logbook.Dispose()
        Finally
            SetGlobal("blnRowingLog", False)
        End Try
    End Sub

    ''' <summary>Runs a form's button in a dialog of its own, choosing one option and answering its file dialog.</summary>
    Private Function RunFileForm(ByVal frm As Form, ByVal optionName As String, ByVal dialogName As String, ByVal button As String, ByVal file As String) As String
        ' RunFileForm works from the Shown handler, because ShowDialog blocks. It picks the
        ' option, arms both answerers, clicks the button and collects every message, joined with "
        ' / ". It then closes the form, so ShowDialog returns and the texts are handed back.
        Dim texts As String = ""
        AddHandler frm.Shown, Sub()
                                  Field(Of RadioButton)(frm, optionName).Checked = True
                                  Using files As New FileDialogAnswerer(Field(Of FileDialog)(frm, dialogName), file), answer As New DialogAnswerer("OK")
                                      Click(frm, button)
                                      texts = String.Join(" / ", answer.Texts)
                                  End Using
                                  frm.Close()
                              End Sub
        frm.ShowDialog()
        Return texts
    End Function

    <Fact>
    Public Sub ARowIsExportedAsRowAndCsvAndImportedBack()
        NewUser("Ann", "Lee")
        ManualRow(#3/1/2008#, 2000, 8, "A")
        Dim rowID As Integer = Db.GetInteger("SELECT MAX(RowID) FROM [Row]")
        Dim dir As String = Path.Combine(Path.GetTempPath(), "rowpro-files-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)

        Dim export As New frmExport
        SetField(export, "gvintRowId", rowID)
        ' The .row export is done with a fresh form for each export, with the row ID set before it
        ' opens.
        Assert.StartsWith("Export Successful", RunFileForm(export, "optMe", "dlgExport", "btnExport", Path.Combine(dir, "a.row")))
        export = New frmExport
        SetField(export, "gvintRowId", rowID)
        Assert.StartsWith("Export Successful", RunFileForm(export, "optCSVFile", "dlgExport", "btnExport", Path.Combine(dir, "a.csv")))
        ' The CSV holds the time in milliseconds and the distance in metres: 8 minutes is 480 s,
        ' or 480,000 ms, followed by 2,000 m.
        Assert.Contains(",480000,2000,", File.ReadAllText(Path.Combine(dir, "a.csv")))

        ' Importing the .row file adds a second row with the same distance and format, so the
        ' count below is 2.
        Assert.StartsWith("Row Imported", RunFileForm(New frmImport, "optRowFile", "dlgImport", "btnImport", Path.Combine(dir, "a.row")))
        Assert.Equal(2L, Db.GetTableCount("Row", "WHERE TotalDistance = 2000 AND Format = 'A'"))
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub ARestoreOfAFileThatIsNoDatabaseKeepsTheCurrentOne()
        ' The copy that an earlier restore set aside is left behind, as that restore ends the program.
        File.Copy(Db.GetFullDBName(), Path.Combine(CStr(Globals("dirBackups")), "Temp.rpb"), True)
        NewUser("Ann", "Lee")
        Dim notADatabase As String = Path.Combine(Path.GetTempPath(), "rowpro-" & Guid.NewGuid().ToString("N") & ".rpb")
        File.WriteAllText(notADatabase, "not a database")

        ' A text file with the .rpb extension is refused with "Restore Error", and Ann's user is
        ' still in the current database.
        Assert.StartsWith("Restore Error", RunFileForm(New frmImport, "optRestoreDB", "dlgImport", "btnImport", notADatabase))
        Assert.Equal(1L, Db.GetTableCount("User", "WHERE FirstNames = 'Ann'"))
        File.Delete(notADatabase)
    End Sub

    <Fact>
    Public Sub AnERowWorkoutSummaryIsImported()
        NewUser("Ann", "Lee")
        Dim file As String = Path.GetTempFileName()
        ' The workout holds two 500 m splits of 120 s each and a final line of 240 s over 1,000 m.
        ' This is why the log shows 1,000 m and the Split table holds 2 rows.
        IO.File.WriteAllLines(file, {"title=Test", "date=" & #3/1/2008 10:00:00 AM#.ToString(), "version=400", "interval=1",
            "duration=distance", "rower=Ann Lee",
            "split=120" & vbTab & "500" & vbTab & "120" & vbTab & "500" & vbTab & "120" & vbTab & "24" & vbTab & "150",
            "split=240" & vbTab & "1000" & vbTab & "120" & vbTab & "500" & vbTab & "120" & vbTab & "25" & vbTab & "155",
            "final=240" & vbTab & "1000" & vbTab & "120" & vbTab & "25" & vbTab & "155"})
        Using answer As New DialogAnswerer("OK")
            ' OpenERowFile returns the rower's name from the file. The answerer clicks OK on the
            ' message it shows.
            Assert.Equal("Ann Lee", New RowFile().OpenERowFile(file))
        End Using
        IO.File.Delete(file)

        Dim items As List(Of ListViewItem) = LogItems(RowingLog())
        Assert.Equal(1, items.Count)
        Assert.Equal("e-Row", items(0).SubItems(4).Text)
        Assert.Equal("1,000", items(0).SubItems(6).Text)
        Assert.Equal(2L, Db.GetTableCount("Split"))
    End Sub

    <Fact>
    Public Sub ACustomSessionIsSavedAndListed()
        NewUser("Ann", "Lee")
        Dim studio As New frmCustomSessionStudio
        studio.Show()
        Field(Of TextBox)(studio, "TxtName").Text = "Pyramid"
        Click(studio, "btnSave")
        Dim list As New FrmSessionList
        list.Show()
        ' Every subitem of every row is searched, so the name is found whichever column shows it.
        Assert.Contains("Pyramid", Field(Of ListView)(list, "LsvSessions").Items.Cast(Of ListViewItem).SelectMany(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem)).Select(Function(s) s.Text))
        list.Dispose()
    End Sub

    ''' <summary>A row clicked in a list, then the selection moved on to another with the arrow keys.</summary>
    Private Sub ClickThenMoveTo(ByVal list As Form, ByVal view As ListView, ByVal clicked As ListViewItem, ByVal moved As ListViewItem)
        ' The clicked row gets a MouseUp two pixels inside its bounds, as from a real click. The
        ' selection then moves to another row with no further mouse event, as arrow keys would
        ' move it.
        clicked.Selected = True
        Invoke(list, view.Name & "_MouseUp", view, New MouseEventArgs(MouseButtons.Left, 1, clicked.Bounds.X + 2, clicked.Bounds.Y + 2, 0))
        clicked.Selected = False
        moved.Selected = True
    End Sub

    <Fact>
    Public Sub TheSessionMovedToWithTheKeyboardIsTheOneDeleted()
        NewUser("Ann", "Lee")
        For Each name As String In {"Pyramid", "Ladder"}
            Dim studio As New frmCustomSessionStudio
            studio.Show()
            Field(Of TextBox)(studio, "TxtName").Text = name
            Click(studio, "btnSave")
        Next
        Dim list As New FrmSessionList
        list.Show()
        Dim sessions As ListView = Field(Of ListView)(list, "LsvSessions")
        ' A row is found by the name in its second column. Single requires that name to appear
        ' exactly once.
        Dim named = Function(n As String) sessions.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = n)
        ' Pyramid is clicked and Ladder is moved to, so Delete must act on Ladder, the current
        ' selection, and not on the clicked row.
        ClickThenMoveTo(list, sessions, named("Pyramid"), named("Ladder"))
        Click(list, "btnDelete")
        Assert.Equal({"Pyramid"}, sessions.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())
        Assert.Equal(0L, Db.GetTableCount("Session", "WHERE Name = 'Ladder'"))
        Assert.Equal(1L, Db.GetTableCount("Session", "WHERE Name = 'Pyramid'"))
        list.Dispose()
    End Sub

    <Fact>
    Public Sub EditingACustomSessionShowsAndKeepsItsTargets()
        Dim user As Integer = NewUser("Ann", "Lee").UserID
        ' A continuous row as the studio stores one: its ranges (level -1) and its targets (level 2).
        Run(Db.sqlInsertSession, user, "Steady", 0, 500, 1, True, True, True, False, 1, 100)
        Dim id As Integer = Db.GetInteger("SELECT MAX(SessionID) FROM [Session]")
        Run(Db.sqlInsertSessionInterval, id, 1, 1, 500, 2)
        Run(Db.sqlInsertSessionWorkLevel, id, -1, 5, 5, 2)
        Run(Db.sqlInsertSessionWorkLevel, id, 2, 150, 150, 24)

        Dim studio As New frmCustomSessionStudio
        SetField(studio, "gvintSessionId", id)
        studio.Show()
        ' Box 9 of the HR and SPM columns shows the level 2 targets, 150 and 24. Saving with Yes
        ' must keep the HR at 150 in SessionWorkLevel.
        Assert.Equal("150", Field(Of TextBox)(studio, "TxtHR9").Text)
        Assert.Equal("24", Field(Of TextBox)(studio, "TxtSPM9").Text)
        Using answer As New DialogAnswerer("Yes")
            Click(studio, "btnSave")
        End Using
        Assert.Equal(150, Db.GetInteger("SELECT SessionWorkLevel.HR FROM SessionWorkLevel INNER JOIN [Session] ON SessionWorkLevel.SessionID = [Session].SessionID WHERE Name = 'Steady' AND WorkLevelID = 2"))
    End Sub

    <Fact>
    Public Sub TheDemosPaceBoatsAreThere()
        Dim field As clsField = Session().Field
        ' ResetDemo fills the field with the demo lanes. Each pace-boat lane's ID loads a boat of
        ' 2,000 m in 4 splits, whose fourth split pace lies between 90 and 120.
        field.ResetDemo()
        For Each lane As clsLane_PaceBoat In field
            Dim boat As New PaceBoat(lane.ID)
            Assert.Equal(2000, boat.Duration)
            Assert.Equal(4, boat.SplitCount)
            Assert.InRange(boat.SplitPace(4), 90.0, 120.0)
        Next
    End Sub

    <Fact>
    Public Sub APaceBoatIsSavedAndListed()
        NewUser("Ann", "Lee")
        Dim studio As New frmPaceBoatStudio
        studio.Show()
        Field(Of TextBox)(studio, "TxtName").Text = "Steady 2k"
        Click(studio, "btnSave")
        Dim list As New FrmBoatList
        list.Show()
        Assert.Contains("Steady 2k", Field(Of ListView)(list, "LsvBoats").Items.Cast(Of ListViewItem).SelectMany(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem)).Select(Function(s) s.Text))
        list.Dispose()
    End Sub

    <Fact>
    Public Sub TheBoatMovedToWithTheKeyboardIsTheOneDeleted()
        NewUser("Ann", "Lee")
        For Each name As String In {"Steady 2k", "Fast 2k"}
            Dim studio As New frmPaceBoatStudio
            studio.Show()
            Field(Of TextBox)(studio, "TxtName").Text = name
            Click(studio, "btnSave")
        Next
        Dim list As New FrmBoatList
        list.Show()
        Dim boats As ListView = Field(Of ListView)(list, "LsvBoats")
        Dim named = Function(n As String) boats.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = n)
        ' Steady 2k is clicked and Fast 2k is moved to, so Fast 2k is the boat deleted.
        ClickThenMoveTo(list, boats, named("Steady 2k"), named("Fast 2k"))
        Click(list, "btnDelete")
        Assert.Equal({"Steady 2k"}, boats.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())
        Assert.Equal(0L, Db.GetTableCount("Boat", "WHERE Name = 'Fast 2k'"))
        Assert.Equal(1L, Db.GetTableCount("Boat", "WHERE Name = 'Steady 2k'"))
        list.Dispose()
    End Sub

    <Fact>
    Public Sub TheTrainingPlanWizardCreatesAPlanThatThePlanViewShows()
        NewUser("Ann", "Lee")
        Dim wizard As New frmTrainingPlanWizard
        wizard.Show()
        Field(Of RadioButton)(wizard, "btnFitness").Checked = True
        Field(Of RadioButton)(wizard, "btnCardio").Checked = True
        ' Age and score are written straight into the wizard's private fields instead of being
        ' entered on its pages. TemplateSelection then turns them, with Fitness and Cardio, into
        ' template 502.
        SetField(wizard, "intAge", 40)
        SetField(wizard, "intUserScore", 10)
        wizard.TemplateSelection()
        Dim template As Integer = Field(Of Integer)(wizard, "intTemplateID")
        Assert.Equal(502, template)
        GetType(frmMain).Assembly.GetType("RowPro.GUI.modTrainingPlan").GetMethod("CreateTrainingPlan").Invoke(Nothing, New Object() {template, "Get fit", Date.Today})
        wizard.Dispose()

        ' The first plan made gets ID 1 and becomes Ann's current plan.
        Assert.Equal(1, Db.GetInteger("SELECT CurrentTrainingPlanID FROM [User] WHERE UserID = 1"))
        Dim view As New frmTrainingPlanView
        ' The view takes the plan ID from its Tag.
        view.Tag = 1
        view.Show()
        ' AllText joins every control's text with "|", so a day's cells read as "|25min|UT|" when
        ' their controls are neighbours.
        Dim texts As String = String.Join("|", AllText(view))
        Assert.Contains("Ann Lee (" & Format(Date.Today, "d MMM yyyy"), texts)
        ' Day 1 of the cardio plan, level 2: 25 minutes of aerobic rowing; day 4 holds intervals.
        Assert.Contains("|25min|UT|", texts)
        Assert.Contains("Threshold intervals", texts)
        view.Dispose()
    End Sub

    <Fact>
    Public Sub APlanDaysDetailsShowTheWeekAndTheMentalEffort()
        NewUser("Ann", "Lee")
        GetType(frmMain).Assembly.GetType("RowPro.GUI.modTrainingPlan").GetMethod("CreateTrainingPlan").Invoke(Nothing, New Object() {502, "Get fit", Date.Today})
        Dim details As New frmTrainingPlanDayDetails
        Dim shown As String = ""
        AddHandler details.Shown, Sub()
                                      shown = Field(Of Label)(details, "LblWeek").Text & " " & Field(Of Label)(details, "lblMentalEffort").Text
                                      details.Close()
                                  End Sub
        ' Day 22 begins week 4, the recovery week of the cardio plan.
        details.ShowDialog(1, 22)
        Assert.Equal("Recovery Low", shown)
    End Sub

    <Fact>
    Public Sub APlanTailoredToATestShowsTheDay()
        Dim user As Integer = NewUser("Ann", "Lee").UserID
        GetType(frmMain).Assembly.GetType("RowPro.GUI.modTrainingPlan").GetMethod("CreateTrainingPlan").Invoke(Nothing, New Object() {502, "Get fit", Date.Today})
        ' A test in the user's log (origin 4), as a session makes its row.
        Run(Db.sqlCreateRow, 1, 1, 4, 1, 5, "Test", 60, 0, 0, 0, 0, 0, "", user)
        Run(Db.sqlCreateUserRow, user, 1)

        Dim tailor As New frmTailorTrainingPlan
        AddHandler tailor.Shown, Sub()
                                     ' The second entry of the test selector is chosen, and OK is
                                     ' clicked from Shown, because ShowDialog blocks until the
                                     ' form closes.
                                     Field(Of ComboBox)(tailor, "comTestSelector").SelectedIndex = 1
                                     Click(tailor, "btnOK")
                                 End Sub
        tailor.ShowDialog(1, 0)
        Dim host As New Form
        Dim plans As New uclTrainingPlanTab
        host.Controls.Add(plans)
        host.Show()
        plans.DisplayTrainingPlans()
        ' The plan's fifth column shows today's date in the "d MMM yyyy" form after tailoring.
        Assert.Equal(Format(Now, "d MMM yyyy"), Field(Of ListView)(plans, "LsvTrainingPlans").Items(0).SubItems(4).Text)
        host.Dispose()
    End Sub

    ''' <summary>Set as Active and Delete on a listed template (the menu stays on) change no plan.</summary>
    <Fact>
    Public Sub ThePlanMenuOnATemplateLeavesThePlansAlone()
        NewUser("John", "Sample")
        GetType(frmMain).Assembly.GetType("RowPro.GUI.modTrainingPlan").GetMethod("CreateTrainingPlan").Invoke(Nothing, New Object() {502, "Get fit", Date.Today})
        Dim host As New Form
        Dim plans As New uclTrainingPlanTab
        host.Controls.Add(plans)
        host.Show()
        plans.DisplayTrainingPlans()
        ' With templates listed, the first item is a template, not Ann's plan. The menu's Set as
        ' Active and Delete must leave CurrentTrainingPlanID at 1 and the one plan in place.
        Field(Of CheckBox)(plans, "ChkTemplates").Checked = True
        Field(Of ListView)(plans, "LsvTrainingPlans").Items(0).Selected = True
        Field(Of MenuItem)(plans, "TPCurrent").PerformClick()
        Field(Of MenuItem)(plans, "TPDelete").PerformClick()
        Assert.Equal(1, Db.GetInteger("SELECT CurrentTrainingPlanID FROM [User] WHERE UserID = 1"))
        Assert.Equal(1L, Db.GetTableCount("TrainingPlan"))
        host.Dispose()
    End Sub

    ''' <summary>
    ''' AllText walks the control tree depth first, giving a control's own text before its
    ''' children's and skipping empty texts.
    ''' </summary>
    Private Iterator Function AllText(ByVal c As Control) As IEnumerable(Of String)
        If c.Text <> "" Then Yield c.Text
        For Each child As Control In c.Controls
            For Each t As String In AllText(child)
                Yield t
            Next
        Next
    End Function

    ''' <summary>Types a file name into the program's file dialog when it opens and presses Open/Save.</summary>
    Private Class FileDialogAnswerer
        Implements IDisposable
        ''' <summary>
        ''' A WinForms timer ticks on the UI thread, so it still fires while the modal file dialog
        ''' runs its own message loop. It ticks every 100 ms until the dialog's button exists.
        ''' </summary>
        Private WithEvents Ticker As New Timer With {.Interval = 100}
        Private ReadOnly dialog As FileDialog
        Private ReadOnly fileName As String

        Public Sub New(ByVal dialog As FileDialog, ByVal fileName As String)
            Me.dialog = dialog
            Me.fileName = fileName
            Ticker.Start()
        End Sub

        ''' <summary>
        ''' Each tick looks for the dialog's open/save button. Until it is there and visible the
        ''' tick returns, and the timer keeps trying.
        ''' </summary>
        Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
            Dim button As Button = Field(Of Button)(dialog, "openSaveButton")
            If button Is Nothing OrElse Not button.Visible Then Return
            ' The timer is stopped first, so the name is typed and the button pressed only once.
            Ticker.Stop()
            Field(Of ComboBox)(dialog, "fileNameComboBox").Text = fileName
            button.PerformClick()
        End Sub

        ''' <summary>
        ''' Dispose stops and releases the timer, so if the dialog never opened, no timer is left
        ''' ticking into later tests.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Ticker.Stop()
            Ticker.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub TheDatabaseIsBackedUpAndRestored()
        NewUser("Ann", "Lee")
        Dim settings As New uclSystemSettingsTab
        Dim host As New Form
        host.Controls.Add(settings)
        host.Show()
        Dim backup As String = Path.Combine(Path.GetTempPath(), "rowpro-backup-" & Guid.NewGuid().ToString("N") & ".rpb")

        ' Backup opens the export dialog, which the answerer fills with the temporary path. Its
        ' one message must start with "Database Backup", and the file must exist.
        Using files As New FileDialogAnswerer(Field(Of FileDialog)(settings, "dlgExport"), backup), answer As New DialogAnswerer("OK")
            Click(settings, "BtnBackupDB")
            Assert.StartsWith("Database Backup", answer.Texts.Single())
            Assert.True(File.Exists(backup))
        End Using
        ' Bob is added after the backup, so the restore must remove him while keeping Ann.
        NewUser("Bob", "Day")

        ' The restore shows two messages, each answered with OK. The last one reports success.
        Using files As New FileDialogAnswerer(Field(Of FileDialog)(settings, "dlgImport"), backup), answer As New DialogAnswerer("OK", "OK")
            Click(settings, "BtnRestoreDB")
            Assert.StartsWith("Restore Database Successful", answer.Texts.Last())
        End Using
        Assert.Equal(1L, Db.GetTableCount("User", "WHERE FirstNames = 'Ann'"))
        Assert.Equal(0L, Db.GetTableCount("User", "WHERE FirstNames = 'Bob'"))
        File.Delete(backup)
        host.Dispose()
    End Sub
End Class
