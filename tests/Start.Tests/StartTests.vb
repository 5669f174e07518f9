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
    ''' program's folder, as when the exe is started there. The stand-in licence service refuses the
    ''' activation manager's Free Tryout, and the start goes on unlicensed.
    ''' </summary>
    <Fact>
    Public Sub StartReachesMainWindowUnlicensedAfterARefusedFreeTryout()
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"
        Dim setup As New AppDomainSetup With {.ApplicationBase = folder, .ConfigurationFile = folder & "RowProGUI.exe.config"}
        Dim domain As AppDomain = AppDomain.CreateDomain("RowProGUI", Nothing, setup)
        Dim probe = CType(domain.CreateInstanceAndUnwrap(GetType(StartProbe).Assembly.FullName, GetType(StartProbe).FullName), StartProbe)

        Dim purchased As Boolean? = probe.RunToMainWindow()

        Assert.True(purchased.HasValue, "the start did not reach the main window")
        Assert.False(purchased.Value)
        Assert.StartsWith("Activation Problem |", probe.TryoutShowed.Single())
    End Sub

    ''' <summary>
    ''' Settings changed in the program are written to RowPro.config beside it, where the next
    ''' start's clsConfig reads them; the race server that the shipped file names stays.
    ''' </summary>
    <Fact>
    Public Sub SettingsAreKeptOverARestart()
        EndProgramFolderWithSeparator()
        Dim file As String = AppDomain.CurrentDomain.BaseDirectory & "RowPro.config"
        Dim shipped As String = IO.File.ReadAllText(file)
        Try
            Dim config As New clsConfig
            config.Login = clsConfig.LoginType.LastUser
            config.LastLogin = "Ann Lee"
            config.Resolution = "4x"
            config.UseProxy = clsConfig.ProxyType.Manual
            config.ProxyPort = "8080"

            Dim restarted As New clsConfig
            Assert.Equal(clsConfig.LoginType.LastUser, restarted.Login)
            Assert.Equal("Ann Lee", restarted.LastLogin)
            Assert.Equal(clsConfig.ResolutionLevelType.NoTrees, restarted.ResolutionLevel)
            Assert.Equal(clsConfig.ProxyType.Manual, restarted.UseProxy)
            Assert.Equal("8080", restarted.ProxyPort)
            Assert.Equal("127.0.0.1:8732", restarted.RaceServer)
        Finally
            IO.File.WriteAllText(file, shipped)
        End Try
    End Sub

    ''' <summary>A proxy password in RowPro.config that can't be decrypted is read as none.</summary>
    <Fact>
    Public Sub AProxyPasswordThatCannotBeDecryptedIsReadAsNone()
        EndProgramFolderWithSeparator()
        Dim file As String = AppDomain.CurrentDomain.BaseDirectory & "RowPro.config"
        Dim shipped As String = IO.File.ReadAllText(file)
        Try
            IO.File.WriteAllText(file, shipped.Replace("</General>", "<ProxyPassword>secret</ProxyPassword></General>"))
            Assert.Equal("", New clsConfig().ProxyPassword)
        Finally
            IO.File.WriteAllText(file, shipped)
        End Try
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
''' Runs in the program's application domain: in the activation manager that the start shows to an
''' unlicensed copy, fills in a login, password and country and presses Free Tryout, closes the
''' Activation Problem dialog that the refusal opens and answers Continue; once the start sequence
''' has started Just Row with the main window up, reads the licence and closes the window; the
''' evaluation feedback that closing shows is answered with OK, and the program ends.
''' </summary>
Public Class StartProbe
    Inherits MarshalByRefObject

    ''' <summary>What Free Tryout showed: the dialogs answered, each as its title and texts, or the exception it threw.</summary>
    Public ReadOnly Property TryoutShowed As New List(Of String)

    ''' <summary>
    ''' Whether the licence is a purchased edition, or Nothing if the main window was not reached. The
    ''' stand-in server runs in this domain: under Mono a timer of its left in the test's domain can
    ''' hang the runner when that domain is unloaded.
    ''' </summary>
    Public Function RunToMainWindow() As Boolean?
        Dim server As New StandIn.StandInServer(FreePort())
        server.Start()
        Dim settings = CType(GetType(frmMain).Assembly.GetType("RowPro.GUI.My.MySettings").GetProperty("Default").GetValue(Nothing, Nothing), Configuration.ApplicationSettingsBase)
        settings("RPEngine_License_LicenseService") = "http://127.0.0.1:" & server.Port & "/LicenseService.asmx"
        Dim purchased As Boolean? = Nothing
        Dim answerer As DialogAnswerer = Nothing
        Dim shown As Boolean = False
        Dim started As DateTime = Now
        Dim ticker As New Timer With {.Interval = 250}
        AddHandler ticker.Tick,
            Sub()
                Dim manager As frmActivationManager = Application.OpenForms.OfType(Of frmActivationManager)().FirstOrDefault()
                Dim main As frmMain = Application.OpenForms.OfType(Of frmMain)().FirstOrDefault()
                If answerer Is Nothing AndAlso manager IsNot Nothing AndAlso manager.Visible Then
                    manager.Controls.Find("txtLogin", True)(0).Text = "ann@example.org"
                    manager.Controls.Find("txtPassword", True)(0).Text = "secret"
                    CType(manager.Controls.Find("CountryLookup", True)(0), ComboBox).SelectedItem = "Canada"
                    Using problem As New DialogAnswerer("Close")
                        Try
                            CType(manager.Controls.Find("btnTryout", True)(0), Button).PerformClick()
                        Catch ex As Exception
                            TryoutShowed.Add(ex.GetType().Name & ": " & ex.Message)
                        End Try
                        TryoutShowed.AddRange(problem.Texts)
                    End Using
                    answerer = New DialogAnswerer("Continue", "OK ")
                    ' The main window is closed only once its Load (which shows the manager) is over.
                    AddHandler main.Shown, Sub() shown = True
                ElseIf shown AndAlso JustRowSession.GetInstance.SessionState = JustRowSession.State.Started _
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
        ticker.Start()
        GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        If answerer IsNot Nothing Then answerer.Dispose()
        server.Stop()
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
