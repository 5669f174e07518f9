Imports System.Reflection
Imports System.Windows.Forms
Imports RowPro.GUI

''' <summary>
''' What the program's start gives the race screens (settings, a signed-in user), read and set
''' through the program's globals, and what the tests wait with.
''' </summary>
Friend Module GuiUser

    Public Sub Prepare(ByVal raceServer As String)
        UiThread()
        EndProgramFolderWithSeparator()
        If Globals("Config") Is Nothing Then SetGlobal("Config", New clsConfig)
        CType(Globals("Config"), clsConfig).RaceServer = raceServer
        If Globals("clsUser") Is Nothing Then SetGlobal("clsUser", New User)
        SignIn(7, "Ann", "Rower")
    End Sub

    ''' <summary>
    ''' This thread is the GUI's thread: what is posted to it runs in order while it pumps messages,
    ''' as the program's window thread does.
    ''' </summary>
    Public Sub UiThread()
        If TypeOf Threading.SynchronizationContext.Current IsNot WindowsFormsSynchronizationContext Then
            Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        End If
    End Sub

    ''' <summary>The user of this computer, as the user list sets it when one is picked.</summary>
    Public Sub SignIn(ByVal userID As Integer, ByVal firstNames As String, ByVal surname As String)
        Dim user As User = CType(Globals("clsUser"), User)
        user.UserID = 0
        user.FirstNames = firstNames
        user.Surname = surname
        user.UserID = userID
    End Sub

    ''' <summary>
    ''' The program's main window (My.Forms.frmMain) with its display set going, as frmMain_Load
    ''' does it: the engine's work runs and its events reach the screens while this thread pumps.
    ''' </summary>
    Public Function MainWindow() As frmMain
        Dim main As frmMain = CType(MyForm("frmMain"), frmMain)
        SetGlobal("MainForm", main)
        If Not displays.Contains(main) Then
            Invoke(Field(Of Object)(main, "objInRowControl"), "Init")
            displays.Add(main)
        End If
        Return main
    End Function

    Private ReadOnly displays As New List(Of frmMain)

    ''' <summary>A form as the program names it, My.Forms.name.</summary>
    Private Function MyForm(ByVal name As String) As Form
        Dim forms As Object = GetType(frmMain).Assembly.GetType("RowPro.GUI.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing, Nothing)
        Return CType(forms.GetType().GetProperty(name).GetValue(forms, Nothing), Form)
    End Function

    ''' <summary>A fresh copy of the blank database with a user of its own, signed in, as the users window makes one.</summary>
    Public Sub NewRower(ByVal firstNames As String, ByVal surname As String)
        Dim db As RowPro.Database.clsDatabase = CType(Globals("db"), RowPro.Database.clsDatabase)
        IO.File.Delete(db.GetFullDBPath & "Rowing.mdb")
        db.GetFullDBName()
        NewUser(firstNames, surname)
    End Sub

    ''' <summary>
    ''' Session Setup from the main window's toolbar during a Just Row: Online, Create Quick Row, its
    ''' name and distance, then Row.
    ''' </summary>
    Public Sub QuickRow(ByVal main As frmMain, ByVal name As String, ByVal metres As Integer)
        Dim ss As frmSS = CType(MyForm("frmSS"), frmSS)
        ' Handled after the screen's own handler, which sets the screen up on each showing
        Dim ready As Boolean = False
        Dim shown As EventHandler = Sub() ready = ss.Visible
        AddHandler ss.VisibleChanged, shown
        Dim ticker As New Timer With {.Interval = 100}
        AddHandler ticker.Tick, Sub()
                                    If Not ready Then Return
                                    Field(Of RadioButton)(ss, "ubtnInternet").Checked = True
                                    ' a quick row is offered once the screen has reached the race server
                                    If Not Field(Of Button)(ss, "ubtnQuickRace").Enabled Then Return
                                    ticker.Dispose()
                                    RemoveHandler ss.VisibleChanged, shown
                                    Click(ss, "ubtnQuickRace")
                                    Field(Of TextBox)(ss, "txtRaceName").Text = name
                                    Field(Of NumericUpDown)(ss, "nudDuration").Value = metres
                                    Click(ss, "ubtnRow")
                                End Sub
        ticker.Start()
        JustRowSession.GetInstance().RunJustRow()
        Field(Of ToolStripButton)(main, "tsbSessionSetup").PerformClick()
    End Sub

    ''' <summary>The Just Row that an ended session went back to ends, as a session screen ends it.</summary>
    Public Sub EndJustRow()
        JustRowSession.GetInstance().RunNextJustRow = False
        JustRowSession.GetInstance().SuppressPrompt = True
        JustRowSession.GetInstance().AbortJustRow()
    End Sub

    ''' <summary>The line of frmMain_Load that shows the race server's status in the tray.</summary>
    Public Sub HookTray(ByVal main As frmMain)
        Dim handler As [Delegate] = [Delegate].CreateDelegate(GetType(NetServerConnection.Status_ChangedEventHandler), main, "NetServerConnection_Status_Changed")
        AddHandler NetServerConnection.Status_Changed, CType(handler, NetServerConnection.Status_ChangedEventHandler)
        AddHandler main.Disposed, Sub() RemoveHandler NetServerConnection.Status_Changed, CType(handler, NetServerConnection.Status_ChangedEventHandler)
    End Sub

    ''' <summary>
    ''' Closes a main window of the tests. Its tray icons are hidden first: Mono leaves an icon that
    ''' showed a balloon to its finalizer, which fails once the display connection is gone.
    ''' </summary>
    Public Sub CloseMain(ByVal main As frmMain)
        Field(Of NotifyIcon)(main, "nfiRS_Connection").Visible = False
        Field(Of NotifyIcon)(main, "nfiWS_Connection").Visible = False
        main.Dispose()
    End Sub
End Module

Friend Module Wait
    ''' <summary>Pumps this thread's messages until the condition holds (or fails after 20 s).</summary>
    Public Sub [Until](ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20, <Runtime.CompilerServices.CallerLineNumber> Optional ByVal line As Integer = 0)
        Dim started As DateTime = Now
        Do Until condition()
            If (Now - started).TotalSeconds > seconds Then Throw New TimeoutException("Waited " & seconds & " s in vain (line " & line & ")")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub
End Module
