Imports System.IO
Imports System.Reflection
Imports RowPro.GUI
Imports Rowpro.Realtime.Interop

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the program's start (frmMain_Load) sets up before its screens are used: settings, a fresh
''' copy of the blank database, no user signed in, the session and the main window. The engine
''' delivers its events through the message loop.
''' </summary>
Friend Module Host

    Public ReadOnly Property Folder As String
        Get
            Return AppDomain.CurrentDomain.BaseDirectory
        End Get
    End Property

    Private started As Boolean

    Public Sub Start(Optional ByVal strokeFile As String = Nothing)
        EndProgramFolderWithSeparator()
        If Not started Then
            ' a new installation: the licence file and its second copy are made afresh (an evaluation copy)
            File.Delete(Path.Combine(Folder, "rowpro.lf"))
            File.Delete(Path.Combine(Folder, "X2CUEPSR.rpx"))
            started = True
        End If
        Environment.SetEnvironmentVariable("RP_ERG_STROKES", strokeFile)
        Environment.SetEnvironmentVariable("RP_ERG_SPEED", "200")
        Directory.CreateDirectory(Path.Combine(Folder, "Media", "hires"))
        File.Delete(Db.GetFullDBPath & "Rowing.mdb")
        Db.GetFullDBName()
        SetGlobal("Config", New clsConfig)
        SetGlobal("clsUser", New User)
        CType(Globals("clsUser"), User).SetCurrentUser(0)
        SetGlobal("clsSession", New clsSessionA)
        SetGlobal("frmDisplayMediator", DisplayMediatorM.Instance())
        If Globals("MainForm") Is Nothing Then
            ' My.Forms.frmMain: its constructor makes it the program's MainForm
            Dim forms As Object = Gui.GetType("RowPro.GUI.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing, Nothing)
            forms.GetType().GetProperty("frmMain").GetValue(forms, Nothing)
        End If
    End Sub

    Public ReadOnly Gui As Assembly = GetType(frmMain).Assembly

    Public Function Db() As RowPro.Database.clsDatabase
        Return CType(Globals("db"), RowPro.Database.clsDatabase)
    End Function

    Public Function Main() As frmMain
        Return CType(Globals("MainForm"), frmMain)
    End Function

    Public Sub SetField(ByVal owner As Object, ByVal name As String, ByVal value As Object)
        owner.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(owner, value)
    End Sub

    ''' <summary>Runs the window messages until the condition holds.</summary>
    Public Sub Pump(ByVal done As Func(Of Boolean), Optional ByVal milliseconds As Integer = 30000)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If done() Then Return
            Threading.Thread.Sleep(10)
        Loop While watch.ElapsedMilliseconds < milliseconds
        Throw New TimeoutException("Windows open: " & String.Join(" || ", Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).Select(Function(f) f.Name & ": " & AllText(f))))
    End Sub

    ''' <summary>The texts of a window's visible controls.</summary>
    Public Function AllText(ByVal c As Control) As String
        Dim texts As New List(Of String)
        If c.Visible AndAlso c.Text <> "" Then texts.Add(c.Text)
        For Each child As Control In c.Controls
            Dim t As String = AllText(child)
            If t <> "" Then texts.Add(t)
        Next
        Return String.Join(" | ", texts)
    End Function

    Public Iterator Function Descendants(ByVal c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each d As Control In Descendants(child)
                Yield d
            Next
        Next
    End Function
End Module

''' <summary>
''' Answers the modal windows that the code under test opens, in turn: each handler gets the next
''' new modal window and acts on it. The texts of the windows answered are kept.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Private ReadOnly handlers As New Queue(Of Action(Of Form))
    Private ReadOnly seen As New HashSet(Of Form)
    Private WithEvents ticker As New Timer With {.Interval = 50}
    Public ReadOnly Texts As New List(Of String)

    Public Sub New(ParamArray answers() As Action(Of Form))
        For Each a As Action(Of Form) In answers
            handlers.Enqueue(a)
        Next
        ticker.Start()
    End Sub

    Public ReadOnly Property Done As Boolean
        Get
            Return handlers.Count = 0
        End Get
    End Property

    ''' <summary>Clicks the button with this text.</summary>
    Public Shared Function Press(ByVal text As String) As Action(Of Form)
        Return Sub(f) Descendants(f).OfType(Of Button).First(Function(b) b.Text.Replace("&", "").Trim() = text).PerformClick()
    End Function

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        seen.RemoveWhere(Function(f) f.IsDisposed OrElse Not f.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible OrElse seen.Contains(f) OrElse handlers.Count = 0 Then Continue For
            seen.Add(f)
            ' answered from the message queue: the handler may open the next modal window
            f.BeginInvoke(New Action(Sub()
                                         ' not while the window is still being set up (its Load or VisibleChanged pumps messages)
                                         If New StackTrace().GetFrames().Any(Function(fr) fr.GetMethod().Name = "OnVisibleChanged" OrElse fr.GetMethod().Name = "OnLoad") Then
                                             seen.Remove(f)
                                             Return
                                         End If
                                         Texts.Add(AllText(f))
                                         Try : handlers.Dequeue()(f) : Catch ex As Exception : Console.WriteLine("Dialog handler failed on " & AllText(f) & ": " & ex.ToString()) : f.Close() : End Try
                                     End Sub))
            Return
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Stop()
        ticker.Dispose()
    End Sub
End Class
