Imports System.Reflection
Imports System.Windows.Forms
Imports RowPro.GUI
Imports Rowpro.Realtime.Interop

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The jobs that use the web services, through the program's own screens, against the stand-in
''' server that each test starts on 127.0.0.1 (or leaves stopped): uploading rows to the online
''' logbook, the Control Centre's Internet tab, and the online races of Session Setup. Each test
''' starts from a fresh copy of the blank database, with a user, and with the connection monitor
''' reset as on a new start.
''' </summary>
Public Class NetworkTests
    Implements IDisposable

    ''' <summary>
    ''' Set only by StartServer. Tests that keep the server stopped leave it Nothing, which is why
    ''' Dispose checks it before stopping it.
    ''' </summary>
    Private server As StandIn.StandInServer
    ''' <summary>
    ''' Set only by the hosted-race test, which runs a race server beside the session server.
    ''' </summary>
    Private race As StandIn.RaceServer
    ''' <summary>
    ''' Every window a test shows, from Shown and the Session Setup forms, so that Dispose can
    ''' dispose them before the next test.
    ''' </summary>
    Private ReadOnly hosts As New List(Of Form)

    Public Sub New()
        TestHost.FreshDatabase()
        TestHost.ResetConnectionMonitor()
        NewUser("Ann", "Lee")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In hosts
            f.Dispose()
        Next
        ' A log's Export to C2 keeps it listening to the connection monitor: a disposed one must
        ' not hear the next test's connection, as no log of a new start does.
        GetType(InternetConnection).GetField("Status_ChangedEvent", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, Nothing)
        ' Drops a race-server connection that a Session Setup test may have opened, so the next
        ' test starts without one.
        NetServerConnection.Disconnect()
        If race IsNot Nothing Then race.Stop()
        If server IsNot Nothing Then server.Stop()
    End Sub

    ''' <summary>
    ''' TestHost.Port is one port for the whole run, so each test's server listens where the
    ''' previous one did. That previous server must already be stopped, which Dispose does.
    ''' </summary>
    Private Sub StartServer()
        server = TestHost.StartServer()
    End Sub

    ''' <summary>Waits for the connection monitor, as a program that has run a while has it.</summary>
    Private Shared Sub WaitForConnection()
        ' Uses TestHost.WaitUntil's default limit of 20 s. Without this wait, an upload would take
        ' the stopped-server path and wait for the connection.
        TestHost.WaitUntil(Function() InternetConnection.IsConnected)
    End Sub

    ''' <summary>A control shown in a window of its own, as the Control Centre's tabs show it.</summary>
    Private Function Shown(Of T As Control)(ByVal control As T) As T
        ' A plain Form is the host. Showing it creates the control's handle as a real tab page
        ' would, and the host is kept for Dispose.
        Dim host As New Form
        host.Controls.Add(control)
        host.Show()
        hosts.Add(host)
        Return control
    End Function

    ''' <summary>The rowing log with a manual row per distance, all selected.</summary>
    Private Function LogWithRows(ParamArray metres() As Integer) As uclRowingLog
        ' One manual row per argument, a day apart from 1 March 2008. For example,
        ' LogWithRows(2000, 5000) gives 2000 m on 1 March and 5000 m on 2 March.
        For i As Integer = 0 To metres.Length - 1
            ManualRow(#3/1/2008#.AddDays(i), metres(i))
        Next
        ' The user is set through the initializer so that it is in place before DisplayRowingLog
        ' fills the list.
        Dim log As uclRowingLog = Shown(New uclRowingLog With {.User = TestHost.CurrentUser()})
        log.DisplayRowingLog()
        ' Every listed row is selected, so an upload or export acts on all of them.
        For Each item As ListViewItem In Rows(log).Items
            item.Selected = True
        Next
        Invoke(log, "GetRecordType", CStr(Rows(log).Items(0).Tag))
        Return log
    End Function

    ''' <summary>
    ''' The log's private list view, reached by its field name.
    ''' </summary>
    Private Shared Function Rows(ByVal log As uclRowingLog) As ListView
        Return Field(Of ListView)(log, "LsvRowLog")
    End Function

    ''' <summary>The C2 column of the log's rows.</summary>
    Private Shared Function Marks(ByVal log As uclRowingLog) As String()
        ' Sub-item 13 holds the C2 mark. The asserts expect "C2" for an uploaded row and an empty
        ' text otherwise.
        Return Rows(log).Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(13).Text).ToArray()
    End Function

    Private Shared Function UploadedInDatabase() As Integer
        ' Counts the rows the database marks as uploaded. The count stays 0 while an upload waits
        ' or after one fails.
        Return TestHost.Db().GetInteger("SELECT COUNT(*) FROM [Row] WHERE UploadStatusID = 1")
    End Function

    ''' <summary>
    ''' Fills the manual entry form as a user would, then runs its Add handler directly instead of
    ''' clicking.
    ''' </summary>
    Private Shared Sub ManualRow(ByVal day As Date, ByVal metres As Integer)
        Dim frm As New frmRowingLogManual
        frm.Show()
        Field(Of DateTimePicker)(frm, "dtpRowDate").Value = day
        Field(Of TextBox)(frm, "txtMetres").Text = metres.ToString()
        Field(Of TextBox)(frm, "txtMetres").Tag = metres.ToString()
        For Each box As String In {"txtTimeHH", "txtTimeSS", "txtTimeD", "txtPaceSS", "txtPaceD"}
            Field(Of TextBox)(frm, box).Text = "0"
        Next
        ' Minutes are metres \ 250, which matches the fixed pace of 2:00 per 500 m. For example,
        ' 2000 m gives 8 minutes and 5000 m gives 20 minutes.
        Field(Of TextBox)(frm, "txtTimeMM").Text = CStr(metres \ 250)
        Field(Of TextBox)(frm, "txtPaceM").Text = "2"
        Field(Of TextBox)(frm, "TxtFormat").Text = metres & "m"
        ' The handler runs with the form as sender. After that the form is no longer needed and is
        ' disposed.
        Invoke(frm, "btnAdd_Click", frm, EventArgs.Empty)
        frm.Dispose()
    End Sub

    ''' <summary>Answers the upload window: closes it once it says the uploads are complete.</summary>
    Private Shared Function CloseWhenComplete() As Action(Of Form)
        ' The upload window opens before the upload ends, so the step polls every 100 ms instead
        ' of pressing Close at once.
        Return Sub(f)
                   Dim ticker As New Timer With {.Interval = 100}
                   AddHandler ticker.Tick, Sub()
                                               If Field(Of Label)(f, "lblUploadHeader").Text <> "UPLOAD COMPLETE" Then Exit Sub
                                               ' The timer is stopped before Close, so no later
                                               ' tick touches a closed window.
                                               ticker.Stop()
                                               Dialogs.Button(f, "Close").PerformClick()
                                           End Sub
                   ticker.Start()
               End Sub
    End Function

    <Fact>
    Public Sub UploadSelectedRowsToTheOnlineLogbook()
        StartServer()
        WaitForConnection()
        Dim log As uclRowingLog = LogWithRows(2000, 5000)
        ' The logbook ID is asked for once and kept with the user.
        Using d As New Dialogs(Dialogs.Fill("OK", "txtUserID", "4711"), CloseWhenComplete())
            ' Both dialogs are modal, so the handler returns only after both have been answered
            ' and closed.
            Invoke(log, "UploadToC2_Click", log, EventArgs.Empty)
            Assert.StartsWith("Concept2 Ranking ID # |", d.Seen(0))
            Assert.StartsWith("Rowfile Uploads |", d.Seen(1))
        End Using
        Assert.Equal({"C2", "C2"}, Marks(log))
        Assert.Equal(2, UploadedInDatabase())
        Assert.Equal("4711", TestHost.CurrentUser().C2Index)
        Dim sent As Data.DataSet() = server.RowFiles.Logged
        Assert.Equal(2, sent.Length)
        Assert.Equal({2000.0, 5000.0}, sent.Select(Function(ds) CDbl(ds.Tables("Session").Rows(0)("TotalDistance"))).OrderBy(Function(m) m).ToArray())
        Assert.All(sent, Sub(ds) Assert.Equal("4711", CStr(ds.Tables("Rower").Rows(0)("C2UID"))))
    End Sub

    <Fact>
    Public Sub ExportARowToTheOnlineLogbook()
        StartServer()
        WaitForConnection()
        Dim log As uclRowingLog = LogWithRows(2000)
        Dim exportToConcept2 As Action(Of Form) = Sub(f)
                                                      Field(Of RadioButton)(f, "optConcept2").Checked = True
                                                      Dialogs.Button(f, "Export").PerformClick()
                                                      ' A newly entered ID sends the row, says so and closes the window.
                                                      If f.Visible Then Dialogs.Button(f, "Cancel").PerformClick()
                                                  End Sub
        ' The three steps answer the export window, the ID prompt its Export opens, and the
        ' success message. Seen(1) is the ID prompt.
        Using d As New Dialogs(exportToConcept2, Dialogs.Fill("OK", "txtUserID", "4711"), Dialogs.Press("OK"))
            Invoke(log, "ExportRow")
            Assert.StartsWith("RowPro Export Utility |", d.Seen(0))
            Assert.StartsWith("Export Successful |", d.Seen(2))
        End Using
        Assert.Equal({"C2"}, Marks(log))
        Assert.Equal(1, UploadedInDatabase())
        Assert.Single(server.RowFiles.Logged)
    End Sub

    ''' <summary>
    ''' Export's Ranking ID # (for the Concept2 website) opens the Concept2 Ranking ID dialog: each
    ''' of its two links hands the logbook page to the desktop's opener, which gives it to BROWSER,
    ''' here a script that records it.
    ''' </summary>
    <Fact>
    Public Sub RankingIDLinksOpenTheLogbookPage()
        Dim log As uclRowingLog = LogWithRows(2000)
        ' No server is started here, because opening the links needs none.
        Dim opened As String = TestHost.RecordOpenedLink()
        Dim links As New List(Of String)
        Dim clickLinks As Action(Of Form) = Sub(f)
                                                Try
                                                    For Each name As String In {"llbNoID", "llbForgotID"}
                                                        Dim link As LinkLabel = Field(Of LinkLabel)(f, name)
                                                        ' OnLinkClicked is protected, so it is invoked by
                                                        ' name with the label's first link, as a click on it
                                                        ' would raise it.
                                                        Invoke(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
                                                        ' The script writes to a .part file and renames it,
                                                        ' so once the file exists its text is complete.
                                                        TestHost.WaitUntil(Function() IO.File.Exists(opened))
                                                        links.Add(IO.File.ReadAllText(opened))
                                                        ' The file is deleted so the second link's wait sees
                                                        ' only that link's write.
                                                        IO.File.Delete(opened)
                                                    Next
                                                Finally
                                                    ' Closing in Finally lets ExportRow return even when
                                                    ' a wait times out, so the test fails instead of
                                                    ' hanging.
                                                    f.Close()
                                                End Try
                                            End Sub
        ' btnC2ID opens the ID dialog modally. Later ticks answer it with clickLinks, and only
        ' after that is the export window closed.
        Using d As New Dialogs(Sub(f)
                                   Field(Of RadioButton)(f, "optConcept2").Checked = True
                                   Click(f, "btnC2ID")
                                   f.Close()
                               End Sub, clickLinks)
            Invoke(log, "ExportRow")
        End Using
        ' Clears BROWSER so that later tests do not hand links to the recording script.
        Environment.SetEnvironmentVariable("BROWSER", Nothing)
        Assert.Equal({"http://www.concept2.com/sranking03/log.asp", "http://www.concept2.com/sranking03/log.asp"}, links.ToArray())
    End Sub

    <Fact>
    Public Sub UploadWaitsForTheConnectionWhileTheServerIsStopped()
        ' No server is started, so the connection monitor cannot connect.
        Dim log As uclRowingLog = LogWithRows(2000)
        Using d As New Dialogs(Dialogs.Fill("OK", "txtUserID", "4711"), CloseWhenComplete())
            Invoke(log, "UploadToC2_Click", log, EventArgs.Empty)
            ' What the tray icon's tip shows of the connection monitor.
            TestHost.WaitUntil(Function() InternetConnection.StatusText = "Unable to Connect")
            ' No dialog has appeared yet: the whole upload, the ID prompt included, waits for the
            ' connection.
            Assert.Empty(d.Seen)
            Assert.Equal({""}, Marks(log))
            Assert.Equal(0, UploadedInDatabase())

            ' Once the monitor reaches the server, the waiting upload goes ahead.
            StartServer()
            ' The limit is longer because the monitor must first reach the newly started server,
            ' and then the ID prompt and the upload still have to run.
            TestHost.WaitUntil(Function() Marks(log)(0) = "C2", 30)
        End Using
        Assert.Equal(1, UploadedInDatabase())
        Assert.Single(server.RowFiles.Logged)
    End Sub

    <Fact>
    Public Sub UploadSaysItFailedWhenTheServiceStopsAfterConnecting()
        StartServer()
        WaitForConnection()
        Dim log As uclRowingLog = LogWithRows(2000)
        ' The server stops after the monitor has connected, so the upload goes ahead and then
        ' fails partway.
        server.Stop()
        ' The window, closed once it has counted the row, does not say the upload is complete.
        Dim header As String = Nothing
        Dim closeWhenCounted As Action(Of Form) = Sub(f)
                                                      Dim ticker As New Timer With {.Interval = 100}
                                                      AddHandler ticker.Tick, Sub()
                                                                                  ' The progress text counts a failed row too. At that
                                                                                  ' point the header is read and kept for the assert
                                                                                  ' after the window closes.
                                                                                  If Field(Of ToolStripStatusLabel)(f, "lblProgress").Text <> "Uploaded 1 of 1" Then Exit Sub
                                                                                  ticker.Stop()
                                                                                  header = Field(Of Label)(f, "lblUploadHeader").Text
                                                                                  Dialogs.Button(f, "Close").PerformClick()
                                                                              End Sub
                                                      ticker.Start()
                                                  End Sub
        ' The third step presses OK on the failure message, which is the third dialog seen.
        Using d As New Dialogs(Dialogs.Fill("OK", "txtUserID", "4711"), closeWhenCounted, Dialogs.Press("OK"))
            Invoke(log, "UploadToC2_Click", log, EventArgs.Empty)
            Assert.StartsWith("Upload Failed! |", d.Seen(2))
        End Using
        Assert.Equal("UPLOADING NOW", header)
        Assert.Equal({""}, Marks(log))
        Assert.Equal(0, UploadedInDatabase())
    End Sub

    <Fact>
    Public Sub InternetTabLogsOnAndRegistersForASession()
        StartServer()
        server.Sessions.SessionSaveBeta("2", "other-computer", New com_solvonixwww.InternetSession With {
            .Name = "Sunday 5k", .UserID = 3, .Scheduled = Now.AddDays(1),
            .Duration = New com_solvonixwww.Duration With {.value = 5000, .Unit = com_solvonixwww.UnitType.meters}})
        WaitForConnection()
        Dim tab As uclOarbitsMain = Shown(New uclOarbitsMain)
        tab.Refresh()
        Assert.Equal("You are successfully connected to the Oarbits server.", Message(tab))
        ' Logging on must have registered exactly one rower, named from the user's first names and
        ' surname.
        Dim rower As StandIn.SessionService.RowerRecord = server.Sessions.Rowers.Single(Function(r) r.Rower.Name = "Ann Lee")
        Assert.Equal(TestHost.CurrentUser().UserID, rower.UserId)

        Dim sessions As ListView = Field(Of ListView)(tab, "lsvSessions")
        Assert.Equal("Sunday 5k", sessions.Items.Cast(Of ListViewItem).Single().Text)
        sessions.Items(0).Selected = True
        Click(tab, "btnRegister")
        Assert.Contains(rower.Rower.Id, server.Sessions.Sessions.Single().Participants)
        Assert.Equal("Registered", sessions.Items(0).SubItems(2).Text)

        sessions.Items(0).Selected = True
        Click(tab, "btnWithdraw")
        Assert.DoesNotContain(rower.Rower.Id, server.Sessions.Sessions.Single().Participants)
        Assert.Equal("", sessions.Items(0).SubItems(2).Text)
    End Sub

    Private Shared Function Message(ByVal owner As Control, Optional ByVal label As String = "ctlInternetConnectionLabel") As String
        Return Field(Of ctlInternetConnectionLabel)(owner, label).ConnectionMessage.Message
    End Function

    <Fact>
    Public Sub InternetTabSaysItCannotConnectWhileTheServerIsStopped()
        ' No server runs in this test, and the previous one was stopped in Dispose. The wait lasts
        ' until the monitor reports the failure.
        TestHost.WaitUntil(Function() Not InternetConnection.IsConnected AndAlso InternetConnection.StatusText = "Unable to Connect")
        Dim tab As uclOarbitsMain = Shown(New uclOarbitsMain)
        tab.Refresh()
        Assert.Equal("Unable to Connect", Message(tab))
        Assert.Empty(Field(Of ListView)(tab, "lsvSessions").Items)
    End Sub

    <Fact>
    Public Sub HostedScheduledRaceIsListedInSessionSetup()
        StartServer()
        ' The race server gets its own free port and shares the session server's store, so it can
        ' list the session hosted below.
        race = New StandIn.RaceServer(server.Sessions, FreePort())
        race.Start()
        CType(Globals("Config"), clsConfig).RaceServer = "127.0.0.1:" & race.Port
        WaitForConnection()

        ' Hosting, from the Control Centre's Internet tab: the session server keeps the race.
        Dim tab As uclOarbitsMain = Shown(New uclOarbitsMain)
        tab.Refresh()
        Field(Of TextBox)(tab, "txtHostName").Text = "Evening 2k"
        Field(Of NumericUpDown)(tab, "nudHostDuration").Value = 2000
        Field(Of DateTimePicker)(tab, "dtpHostScheduled").Value = Now.AddHours(2)
        Click(tab, "btnHost")
        ' Single also checks that hosting stored exactly one session.
        Dim stored As com_solvonixwww.InternetSession = server.Sessions.Sessions.Single().Session
        Dim id As Integer = stored.Id
        Assert.Equal({"Evening 2k", "2000", "ScheduledRace"}, {stored.Name, CStr(stored.Duration.value), stored.Type.ToString()})
        Assert.Equal("Evening 2k", Field(Of ListView)(tab, "lsvSessions").Items(0).Text)

        Dim ss As New frmSS
        hosts.Add(ss)
        ss.Show()
        Field(Of RadioButton)(ss, "ubtnInternet").Checked = True
        Dim list As ListView = Field(Of ListView)(ss, "LsvSession")
        ' The list is filled later. The wait is until its time column ends in " GMT", which shows
        ' the row is complete.
        TestHost.WaitUntil(Function() list.Items.Count = 1 AndAlso list.Items(0).SubItems(2).Text.EndsWith(" GMT"))
        ' The expected columns are name, metres with "m", scheduled time in UTC as HH:mm plus "
        ' GMT", and the session ID. For example, 19:30 UTC shows as "19:30 GMT".
        Assert.Equal({"Evening 2k", "2000m", Format(stored.Scheduled.ToUniversalTime, "HH:mm") & " GMT", CStr(id)}, list.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(4).Select(Function(s) s.Text).ToArray())
        Assert.True(Field(Of Button)(ss, "ubtnRow").Enabled)
    End Sub

    <Fact>
    Public Sub SessionSetupSaysItCannotConnectWhileTheServerIsStopped()
        ' A free port has nothing listening on it, so Session Setup's connection to the race
        ' server fails.
        CType(Globals("Config"), clsConfig).RaceServer = "127.0.0.1:" & FreePort()
        Dim ss As New frmSS
        hosts.Add(ss)
        ss.Show()
        Field(Of RadioButton)(ss, "ubtnInternet").Checked = True
        ' This screen reports through its own message control, so Message is given that control's
        ' name.
        TestHost.WaitUntil(Function() Message(ss, "ctlAlertMessage").StartsWith("RowPro is unable to Connect to the Online Rowing Server."))
        Assert.False(Field(Of Button)(ss, "ubtnRow").Enabled)
        Assert.False(Field(Of ListView)(ss, "LsvSession").Visible)
    End Sub

End Class
