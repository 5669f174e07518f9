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

    ''' <summary>The line of frmMain_Load that shows the race server's status in the tray.</summary>
    Public Sub HookTray(ByVal main As frmMain)
        Dim handler As [Delegate] = [Delegate].CreateDelegate(GetType(NetServerConnection.Status_ChangedEventHandler), main, "NetServerConnection_Status_Changed")
        AddHandler NetServerConnection.Status_Changed, CType(handler, NetServerConnection.Status_ChangedEventHandler)
        AddHandler main.Disposed, Sub() RemoveHandler NetServerConnection.Status_Changed, CType(handler, NetServerConnection.Status_ChangedEventHandler)
    End Sub

    ''' <summary>Sets a (friend) property of the GUI.</summary>
    Public Sub SetMember(ByVal owner As Object, ByVal name As String, ByVal value As Object)
        owner.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).SetValue(owner, value, Nothing)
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
