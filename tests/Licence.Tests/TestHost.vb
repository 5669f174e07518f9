Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports RowPro.GUI

''' <summary>
''' What the program's start gives the screens under test, set through the program's own globals:
''' a fresh copy of the blank database and a fresh licence file in the test's folder, the
''' settings pointed at the stand-in server that the test starts, and helpers to reach controls.
''' </summary>
Friend Module TestHost
    Private ready As Boolean

    ''' <summary>Where the licence file's second copy goes (the code puts it under SystemRoot).</summary>
    Public ReadOnly SecondCopyFolder As String = Path.Combine(Path.GetTempPath(), "rp-licence-" & Diagnostics.Process.GetCurrentProcess().Id)

    Public Sub Prepare()
        If Not ready Then
            EndProgramFolderWithSeparator()
            Directory.CreateDirectory(SecondCopyFolder)
            Environment.SetEnvironmentVariable("SystemRoot", SecondCopyFolder)
            PointServicesAt(Port)
            ready = True
        End If
        If Globals("Config") Is Nothing Then SetGlobal("Config", New clsConfig)
        If Globals("clsUser") Is Nothing Then SetGlobal("clsUser", New User)
        If Globals("clsSession") Is Nothing Then SetGlobal("clsSession", New clsSessionA)
        If Globals("frmDisplayMediator") Is Nothing Then SetGlobal("frmDisplayMediator", Rowpro.Realtime.Interop.DisplayMediatorM.Instance())
    End Sub

    ''' <summary>A copy of Backups/Blank.rpb as the program makes it when no database is there.</summary>
    Public Sub FreshDatabase()
        Prepare()
        File.Delete(Db.GetFullDBPath & "Rowing.mdb")
        Db.GetFullDBName()
        CurrentUser.LogOutCurrentUser()
    End Sub

    ''' <summary>
    ''' Closes the licence file the program holds open and removes it and its second copy, so the
    ''' next RowProLicense.GetInstance opens a new file, as on a first start.
    ''' </summary>
    Public Sub FreshLicence()
        Prepare()
        ReopenLicence()
        File.Delete(CStr(Globals("dirAppPath")) & "rowpro.lf")
        For Each f As String In Directory.GetFiles(SecondCopyFolder)
            File.Delete(f)
        Next
    End Sub

    ''' <summary>Closes the licence file, so that the next RowProLicense.GetInstance reads it again.</summary>
    Public Sub ReopenLicence()
        Dim instance As FieldInfo = GetType(RowProLicense).GetFields(BindingFlags.Static Or BindingFlags.NonPublic).First(Function(f) f.FieldType Is GetType(RowProLicense))
        If instance.GetValue(Nothing) IsNot Nothing Then PPP_Definitions.pp_lfclose(PPP_Definitions.lfhandle)
        instance.SetValue(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The connection monitor as on a new start: stopped, with no status and no failed tries
    ''' counted (after five it waits a minute before it tries again).
    ''' </summary>
    Public Sub ResetConnectionMonitor()
        InternetConnection.Disconnect()
        For Each name As String In {"intRetryCount", "iTick"}
            GetType(InternetConnection).GetField(name, BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, 0)
        Next
    End Sub

    ''' <summary>
    ''' Sets BROWSER, to which the desktop's opener hands a link, to a script that writes the link
    ''' to the file whose name this returns (and that does not yet exist).
    ''' </summary>
    Public Function RecordOpenedLink() As String
        Dim opened As String = Path.Combine(SecondCopyFolder, "opened")
        File.Delete(opened)
        File.WriteAllText(opened & ".sh", "printf %s ""$1"" > " & opened & ".part && mv " & opened & ".part " & opened)
        Environment.SetEnvironmentVariable("BROWSER", "sh " & opened & ".sh")
        Return opened
    End Function

    ''' <summary>A number field of the licence file the program holds open.</summary>
    Public Function LfNumber(ByVal field As PPP_Definitions.NumberField) As Integer
        Dim value As Integer
        PPP_Definitions.pp_getvarnum(PPP_Definitions.lfhandle, field, value)
        Return value
    End Function

    ''' <summary>A text field of the licence file the program holds open.</summary>
    Public Function LfText(ByVal field As PPP_Definitions.CharacterField) As String
        Dim value As String = ""
        PPP_Definitions.pp_getvarchar(PPP_Definitions.lfhandle, field, value)
        Return value
    End Function

    ''' <summary>A bare row in the log.</summary>
    Public Sub AddRow(ByVal rowID As Integer)
        Dim cmd As New RowPro.OleDb.OleDbCommand("INSERT INTO [Row] (RowID, RowDate, TotalDistance) VALUES (@RowID, @RowDate, 2000)")
        cmd.Parameters.AddWithValue("@RowID", rowID)
        cmd.Parameters.AddWithValue("@RowDate", Today)
        Using cn As New RowPro.OleDb.OleDbConnection(Db().DBConnectionString)
            cn.Open()
            cmd.Connection = cn
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The port of the stand-in server, one for the whole run: the connection monitor keeps the
    ''' addresses it read first.
    ''' </summary>
    Public ReadOnly Port As Integer = FreePort()

    ''' <summary>The stand-in web services, started on Port.</summary>
    Public Function StartServer() As StandIn.StandInServer
        Dim server As New StandIn.StandInServer(Port)
        server.Start()
        Return server
    End Function

    ''' <summary>Points the three web-service settings at a server on this machine.</summary>
    Private Sub PointServicesAt(ByVal port As Integer)
        Dim settings As Configuration.ApplicationSettingsBase = CType(GetType(frmMain).Assembly.GetType("RowPro.GUI.My.MySettings").GetProperty("Default").GetValue(Nothing, Nothing), Configuration.ApplicationSettingsBase)
        settings("RPEngine_SessionServer_SessionServer") = "http://127.0.0.1:" & port & "/SessionServer.asmx"
        settings("RPEngine_License_LicenseService") = "http://127.0.0.1:" & port & "/LicenseService.asmx"
        settings("RPEngine_SolvoNix_RowFile") = "http://127.0.0.1:" & port & "/RowFile.asmx"
    End Sub

    Public Function Db() As RowPro.Database.clsDatabase
        Return CType(Globals("db"), RowPro.Database.clsDatabase)
    End Function

    Public Function CurrentUser() As User
        Return CType(Globals("clsUser"), User)
    End Function

    ''' <summary>Pumps this thread's messages until the condition holds (or fails after 20 s).</summary>
    Public Sub WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim started As DateTime = Now
        Do Until condition()
            If (Now - started).TotalSeconds > seconds Then Throw New TimeoutException("Waited " & seconds & " s in vain")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub
End Module

''' <summary>
''' Answers the modal dialogs that the code under test opens, in turn: each step gets the next
''' dialog (fill a box, press a button). The texts shown on each answered dialog are kept.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Private ReadOnly Steps As New Queue(Of Action(Of Form))
    Private ReadOnly Handled As New HashSet(Of Form)
    Private WithEvents Ticker As New Timer With {.Interval = 100}
    ''' <summary>Title and shown texts of each answered dialog, in order.</summary>
    Public ReadOnly Seen As New List(Of String)

    Public Sub New(ParamArray answers() As Action(Of Form))
        For Each a As Action(Of Form) In answers
            Steps.Enqueue(a)
        Next
        Ticker.Start()
    End Sub

    ''' <summary>A step that presses the button with this text.</summary>
    Public Shared Function Press(ByVal text As String) As Action(Of Form)
        Return Sub(f) Push(f, text)
    End Function

    ''' <summary>A step that types into the named boxes (name, text, name, text...) and presses a button.</summary>
    Public Shared Function Fill(ByVal buttonText As String, ParamArray boxes() As String) As Action(Of Form)
        Return Sub(f)
                   For i As Integer = 0 To boxes.Length - 1 Step 2
                       f.Controls.Find(boxes(i), True)(0).Text = boxes(i + 1)
                   Next
                   Push(f, buttonText)
               End Sub
    End Function

    ''' <summary>Presses the button; a dialog without it is closed, so that the test goes on and fails.</summary>
    Private Shared Sub Push(ByVal f As Form, ByVal text As String)
        Dim b As Button = Button(f, text)
        If b IsNot Nothing Then
            b.PerformClick()
        Else
            Missed.Add(text)
            f.Close()
        End If
    End Sub

    ''' <summary>Buttons that a step looked for in vain.</summary>
    Public Shared ReadOnly Missed As New List(Of String)

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Steps.Count = 0 Then Exit For
            If Not f.Modal OrElse Not f.Visible OrElse Handled.Contains(f) Then Continue For
            Handled.Add(f)
            Seen.Add(String.Join(" | ", AllText(f)))
            ' Posted, so that a dialog the step opens is answered by later ticks.
            Dim [step] As Action(Of Form) = Steps.Dequeue()
            f.BeginInvoke([step], f)
        Next
    End Sub

    Public Shared Function Button(ByVal c As Control, ByVal text As String) As Button
        For Each child As Control In c.Controls
            Dim b As Button = TryCast(child, Button)
            If b IsNot Nothing AndAlso b.Visible AndAlso b.Text.Replace("&", "") = text Then Return b
            Dim inner As Button = Button(child, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Public Shared Function AllText(ByVal c As Control) As IEnumerable(Of String)
        Dim texts As New List(Of String)
        If c.Text <> "" Then texts.Add(c.Text)
        For Each child As Control In c.Controls
            If child.Visible Then texts.AddRange(AllText(child))
        Next
        Return texts
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Stop()
        Ticker.Dispose()
    End Sub

    ''' <summary>Steps that found no dialog.</summary>
    Public ReadOnly Property Unused As Integer
        Get
            Return Steps.Count
        End Get
    End Property
End Class
