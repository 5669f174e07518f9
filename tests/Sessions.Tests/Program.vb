Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports RowPro.GUI
Imports Rowpro.Realtime.Interop
Imports RowPro.Database

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program as its start (frmMain_Load) leaves it for the rowing jobs: settings, no user signed
''' in, the session, the display mediator and the main window, over a fresh copy of the blank
''' database, with the sample stroke file as the PM. No InRowControl runs: the engine delivers its
''' events through the message loop.
''' </summary>
Friend Module Program
    Private config As String

    ''' <summary>The test's (the program's) folder, with a separator at its end.</summary>
    Public ReadOnly Property Folder As String
        Get
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        End Get
    End Property

    Public Sub Start(Optional ByVal strokeFiles As String = Nothing, Optional ByVal speed As Integer = 100)
        EndProgramFolderWithSeparator()
        ' the Just Row an earlier test left running ends as a session screen ends it
        If JustRowSession.GetInstance().SessionState = JustRowSession.State.Started Then
            JustRowSession.GetInstance().RunNextJustRow = False
            JustRowSession.GetInstance().SuppressPrompt = True
            JustRowSession.GetInstance().AbortJustRow()
        End If
        Environment.SetEnvironmentVariable("RP_ERG_STROKES", If(strokeFiles, Folder & "sample_strokes.csv"))
        Environment.SetEnvironmentVariable("RP_ERG_SPEED", CStr(speed))

        ' settings, database and folders as a new installation has them
        Directory.CreateDirectory(Folder & "Media" & Path.DirectorySeparatorChar & "hires")
        If config Is Nothing Then config = File.ReadAllText(Folder & "RowPro.config")
        File.WriteAllText(Folder & "RowPro.config", config)
        File.Delete(Db.GetFullDBPath & "Rowing.mdb")
        Db.GetFullDBName()

        SetGlobal("Config", New clsConfig)
        SetGlobal("clsUser", New User)
        User.SetCurrentUser(0)
        SetGlobal("clsSession", New clsSessionA)
        SetGlobal("frmDisplayMediator", DisplayMediatorM.Instance())
        Dim forms As Object = GetType(frmMain).Assembly.GetType("RowPro.GUI.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing, Nothing)
        ' the program's main window (My.Forms.frmMain): its constructor makes it MainForm
        If Main Is Nothing Then forms.GetType().GetProperty("frmMain").GetValue(forms, Nothing)
        ' Session Setup (My.Forms.frmSS) as a new start first opens it, not as an earlier test left it
        forms.GetType().GetProperty("frmSS").SetValue(forms, Nothing)
        Pump(Function() False, 100)
    End Sub

    Public Function Db() As clsDatabase
        Return CType(Globals("db"), clsDatabase)
    End Function

    Public Function User() As User
        Return CType(Globals("clsUser"), User)
    End Function

    Public Function Session() As clsSessionA
        Return CType(Globals("clsSession"), clsSessionA)
    End Function

    Public Function Main() As frmMain
        Return CType(Globals("MainForm"), frmMain)
    End Function

    ''' <summary>
    ''' A PM's stroke file for longer sessions than the sample's: a steady row of the given
    ''' minutes, a stroke each 2.5 s at 24 spm and 2:00/500m.
    ''' </summary>
    Public Function SteadyRow(ByVal minutes As Integer, Optional ByVal serial As String = "430000001", Optional ByVal label As String = "PM3") As String
        Dim file As String = Folder & "steady_" & minutes & "_" & serial & ".csv"
        Dim lines As New List(Of String) From {String.Format("# label={0}; serial={1}; firmware={0} Firmware{2}", label, serial, If(label = "PM4", "19.012", "99.012"))}
        For stroke As Integer = 1 To minutes * 24
            lines.Add(String.Format(Globalization.CultureInfo.InvariantCulture, "{0:0.00},{1:0.0},24,203,140", stroke * 2.5, stroke * 2.5 * 500 / 120))
        Next
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    ''' <summary>Test data: a statement on the program's database, its values as parameters.</summary>
    Public Sub Sql(ByVal statement As String, ParamArray values() As Object)
        Using connection As New RowPro.OleDb.OleDbConnection(Db.DBConnectionString)
            connection.Open()
            Dim command As New RowPro.OleDb.OleDbCommand(statement, connection)
            For Each v As Object In values
                command.Parameters.AddWithValue("p" & command.Parameters.Count, v)
            Next
            command.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Runs the window messages (the engine's events among them) until the condition holds; fails
    ''' after the time is up.
    ''' </summary>
    Public Sub Pump(ByVal done As Func(Of Boolean), Optional ByVal milliseconds As Integer = 20000)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If done() Then Return
            Threading.Thread.Sleep(10)
        Loop While watch.ElapsedMilliseconds < milliseconds
        If milliseconds > 100 Then Throw New TimeoutException("Waited " & milliseconds & " ms in vain; windows: " &
            String.Join(" || ", Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).Select(Function(f) f.Name & If(f.Modal, " (modal)", "") & ": " & Dialogs.AllText(f))) &
            "; dialogs answered: " & If(Dialogs.Current Is Nothing, "", String.Join(" || ", Dialogs.Current.Texts)) &
            "; display: " & Display())
    End Sub

    ''' <summary>What the engine stand-in's display shows.</summary>
    <Runtime.InteropServices.DllImport("rowprort")>
    Private Function Display_Describe() As IntPtr
    End Function

    Public Function Display() As String
        Return Runtime.InteropServices.Marshal.PtrToStringAnsi(Display_Describe())
    End Function

    ''' <summary>Selects the item of a list whose first column has the text.</summary>
    Public Sub SelectItem(ByVal list As ListView, ByVal text As String)
        Dim item As ListViewItem = list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = text)
        item.Selected = True
    End Sub
End Module

''' <summary>
''' Answers the modal dialogs the code under test opens: each new modal window goes to the first
''' waiting handler, which acts on it and returns True when it was the one it waited for. The text
''' of every modal window seen is kept.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Private ReadOnly handlers As New List(Of Func(Of Form, Boolean))
    ''' <summary>The dialogs answered while they are up; one shown again (the session screen's prompt is) is new.</summary>
    Private ReadOnly seen As New HashSet(Of Form)
    Private WithEvents ticker As New Timer With {.Interval = 50}
    Public ReadOnly Texts As New List(Of String)

    Public Shared Current As Dialogs

    Public Sub New(ParamArray answers() As Func(Of Form, Boolean))
        Current = Me
        For Each a As Func(Of Form, Boolean) In answers
            handlers.Add(a)
        Next
        ticker.Start()
    End Sub

    Public ReadOnly Property Done As Boolean
        Get
            Return handlers.Count = 0
        End Get
    End Property

    ''' <summary>Clicks the button with (one of) these texts on the next dialog that has one.</summary>
    Public Shared Function Press(ParamArray button() As String) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   Dim b As Button = Buttons(f).FirstOrDefault(Function(x) button.Contains(x.Text.Replace("&", "").Trim()))
                   If b Is Nothing Then Return False
                   b.PerformClick()
                   Return True
               End Function
    End Function

    Private Shared Iterator Function Buttons(ByVal c As Control) As IEnumerable(Of Button)
        For Each child As Control In c.Controls
            If TypeOf child Is Button Then Yield CType(child, Button)
            For Each b As Button In Buttons(child)
                Yield b
            Next
        Next
    End Function

    Public Shared Function AllText(ByVal c As Control) As String
        Dim texts As New List(Of String)
        If c.Visible AndAlso c.Text <> "" Then texts.Add(c.Text)
        For Each child As Control In c.Controls
            Dim t As String = AllText(child)
            If t <> "" Then texts.Add(t)
        Next
        Return String.Join(" | ", texts)
    End Function

    ''' <summary>
    ''' The handler runs from a timer of its own, not in this tick: a handler that opens the next
    ''' dialog holds its message loop, and a timer does not tick while its handler runs.
    ''' </summary>
    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        If busy Then Return
        seen.RemoveWhere(Function(f) f.IsDisposed)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible OrElse seen.Contains(f) OrElse handlers.Count = 0 Then Continue For
            busy = True
            Dim later As New Timer With {.Interval = 1}
            AddHandler later.Tick, Sub()
                                       later.Dispose()
                                       Answer(f)
                                   End Sub
            later.Start()
            Return
        Next
    End Sub

    Private busy As Boolean

    ''' <summary>The first waiting handler takes the dialog, or is put back if it is not its one.</summary>
    Private Sub Answer(ByVal f As Form)
        busy = False
        ' not while a window is still being set up (its Load or VisibleChanged pumps messages)
        If New StackTrace().GetFrames().Any(Function(fr) fr.GetMethod().Name = "OnVisibleChanged" OrElse fr.GetMethod().Name = "OnLoad") Then Return
        If f.IsDisposed OrElse Not f.Visible OrElse seen.Contains(f) OrElse handlers.Count = 0 Then Return
        Dim handler As Func(Of Form, Boolean) = handlers(0)
        handlers.RemoveAt(0)
        seen.Add(f)
        Dim hidden As EventHandler = Nothing
        hidden = Sub()
                     If f.Visible Then Return
                     seen.Remove(f)
                     RemoveHandler f.VisibleChanged, hidden
                 End Sub
        AddHandler f.VisibleChanged, hidden
        Texts.Add(AllText(f))
        If Not handler(f) Then
            handlers.Insert(0, handler)
            RemoveHandler f.VisibleChanged, hidden
            seen.Remove(f)
            Texts.RemoveAt(Texts.Count - 1)
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Stop()
        ticker.Dispose()
    End Sub
End Class
