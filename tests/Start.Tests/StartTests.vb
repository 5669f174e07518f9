Imports System.Diagnostics
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports RowPro.GUI

''' <summary>
''' The program's two starts: My.Application with frmMain (the start sequence in frmMain_Load), and
''' "-L", which opens the Logbook instead.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Runs the program's entry point in this process, in an application domain whose base is the
    ''' program's folder, as when the exe is started there.
    ''' </summary>
    <Fact>
    Public Sub StartReachesMainWindowUnlicensed()
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"
        Dim setup As New AppDomainSetup With {.ApplicationBase = folder, .ConfigurationFile = folder & "RowProGUI.exe.config"}
        Dim domain As AppDomain = AppDomain.CreateDomain("RowProGUI", Nothing, setup)
        Dim probe = CType(domain.CreateInstanceAndUnwrap(GetType(StartProbe).Assembly.FullName, GetType(StartProbe).FullName), StartProbe)

        Dim purchased As Boolean? = probe.RunToMainWindow()

        Assert.True(purchased.HasValue, "the start did not reach the main window")
        Assert.False(purchased.Value)
    End Sub

    ''' <summary>
    ''' Starts the program as a user does with -L, from its folder under this display, and waits for
    ''' the Logbook window.
    ''' </summary>
    <Fact>
    Public Sub LogbookOptionOpensRowingLog()
        Dim info As New ProcessStartInfo("mono", "RowProGUI.exe -L") With {
            .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory, .UseShellExecute = False}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim title As String = Nothing
        Using program As Process = Process.Start(info)
            Dim started As DateTime = Now
            Do While title Is Nothing AndAlso Not program.HasExited AndAlso (Now - started).TotalSeconds < 120
                Threading.Thread.Sleep(500)
                title = X11.WindowTitles().FirstOrDefault(Function(t) t.StartsWith("Concept2 Logbook"))
            Loop
            If Not program.HasExited Then program.Kill()
        End Using

        Assert.NotNull(title)
    End Sub

End Class

''' <summary>
''' Runs in the program's application domain: answers the activation manager that the start shows
''' to an unlicensed copy with Continue and, once the start sequence has started Just Row with the
''' main window up, reads the licence and closes the window; the evaluation feedback that closing
''' shows is answered with OK, and the program ends.
''' </summary>
Public Class StartProbe
    Inherits MarshalByRefObject

    ''' <summary>Whether the licence is a purchased edition, or Nothing if the main window was not reached.</summary>
    Public Function RunToMainWindow() As Boolean?
        Dim purchased As Boolean? = Nothing
        Dim started As DateTime = Now
        Dim ticker As New Timer With {.Interval = 250}
        AddHandler ticker.Tick,
            Sub()
                Dim main As frmMain = Application.OpenForms.OfType(Of frmMain)().FirstOrDefault()
                If main IsNot Nothing AndAlso main.Visible AndAlso JustRowSession.GetInstance.SessionState = JustRowSession.State.Started _
                   AndAlso Not Application.OpenForms.Cast(Of Form).Any(Function(f) f.Modal) Then
                    ticker.Stop()
                    purchased = RowProLicense.GetInstance.IsPurchasedEdition
                    main.Close()
                ElseIf (Now - started).TotalSeconds > 120 OrElse Application.OpenForms.OfType(Of frmError)().Any() Then
                    ticker.Stop()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        f.Close()
                    Next
                End If
            End Sub
        Using New DialogAnswerer("Continue", "OK ")
            ticker.Start()
            GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        End Using
        Return purchased
    End Function

End Class

''' <summary>Reads the titles of the windows on the X display that DISPLAY names.</summary>
Friend Module X11

    <DllImport("libX11.so.6")>
    Private Function XOpenDisplay(ByVal name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Private Function XCloseDisplay(ByVal display As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")>
    Private Function XDefaultRootWindow(ByVal display As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Private Function XQueryTree(ByVal display As IntPtr, ByVal window As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef count As Integer) As Integer
    End Function
    <DllImport("libX11.so.6")>
    Private Function XFetchName(ByVal display As IntPtr, ByVal window As IntPtr, ByRef name As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")>
    Private Function XFree(ByVal data As IntPtr) As Integer
    End Function

    Function WindowTitles() As List(Of String)
        Dim titles As New List(Of String)
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        If display = IntPtr.Zero Then Return titles
        Collect(display, XDefaultRootWindow(display), titles)
        XCloseDisplay(display)
        Return titles
    End Function

    Private Sub Collect(ByVal display As IntPtr, ByVal window As IntPtr, ByVal titles As List(Of String))
        Dim name As IntPtr
        If XFetchName(display, window, name) <> 0 AndAlso name <> IntPtr.Zero Then
            titles.Add(Marshal.PtrToStringAnsi(name))
            XFree(name)
        End If
        Dim root, parent, children As IntPtr
        Dim count As Integer
        If XQueryTree(display, window, root, parent, children, count) = 0 Then Return
        For i As Integer = 0 To count - 1
            Collect(display, Marshal.ReadIntPtr(children, i * IntPtr.Size), titles)
        Next
        If children <> IntPtr.Zero Then XFree(children)
    End Sub

End Module
