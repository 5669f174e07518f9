' Tracks whether the application can reach the internet and publishes the result through shared
' events. Connect fills a list of three service URLs from settings and starts a fast test timer
' and a five-minute keep-alive timer. The test timer runs a 20-tick cycle that samples the WinInet
' connection state and grades quality on three levels. On tick 1 it starts a worker thread that
' opens each URL through the configured proxy and then runs a license test. Every status
' transition goes through ChangeStatus, which animates a connecting icon, rebuilds the details
' text and raises Status_Changed. All state lives in shared fields touched by the timer threads
' and the worker thread.
Imports System.Threading
Imports System.Timers

'//////////////////////////////////////////////////////////////////////////////////////////////
'  Class:      InternetConnection
'  Desc:       Provides a singleton object to monitor the state of an internet connection 
'//////////////////////////////////////////////////////////////////////////////////////////////
Public Class InternetConnection

    ' singleton
    Private Shared _singleton As InternetConnection
    ''' <summary>
    ''' Guards the lazy creation below so two threads calling GetInstance at once cannot both build
    ''' an instance; the Finally releases it even if the constructor throws.
    ''' </summary>
    Private Shared _mu As System.Threading.Mutex = New System.Threading.Mutex()
    ''' <summary>
    ''' Returns the one shared instance, creating it on first call. Every field of the class is
    ''' Shared, so the instance itself carries no state.
    ''' </summary>
    Public Shared Function GetInstance() As InternetConnection
        _mu.WaitOne()
        Try
            If _singleton Is Nothing Then
                _singleton = New InternetConnection()
            End If
        Finally
            _mu.ReleaseMutex()
        End Try

        Return (_singleton)
    End Function

    ' decl

    Public Enum InetConnectionStates As Integer
        InternetConnectionModem = &H1
        InternetConnectionLan = &H2
        InternetConnectionProxy = &H4
        InternetConnectionModemBusy = &H8
    End Enum
    ''' <summary>
    ''' Bit values tested against the flags InternetGetConnectedState writes into its first
    ''' argument; CheckConnectionMethod and CheckConnectionQuality mask with these.
    ''' </summary>
    Public Enum InetConnState As Integer
        modem = &H1
        lan = &H2
        proxy = &H4
        ras = &H10
        offline = &H20
        configured = &H40
    End Enum
    ''' <summary>
    ''' None is the initial value of _connectionstatus and what Disconnect sets. Connecting and
    ''' Verifying are set during a test, and Connected or NotConnected are its outcomes.
    ''' </summary>
    Public Enum ConnectionStatus As Integer
        None = 0
        Connecting = 1
        Connected = 2
        NotConnected = 3
        Verifying = 4
    End Enum

    Private Shared _connectionstatus As ConnectionStatus
    ''' <summary>
    ''' Last status recorded by ChangeStatus or by tick 1 of the test loop. ChangeStatus compares
    ''' against it to decide the HasChanged flag for Connected and Verifying.
    ''' </summary>
    Private Shared _previousconnectionstatus As ConnectionStatus = ConnectionStatus.NotConnected
    Public Shared ReadOnly Property StatusText() As String
        Get
            Dim strReturnValue As String = ""

            ' Maps the current status to a localized label; a value outside the five cases leaves
            ' the empty string.
            Select Case _connectionstatus
                Case ConnectionStatus.Connected
                    strReturnValue = MLString.ml_string(1269, "Connected")
                Case ConnectionStatus.Connecting
                    strReturnValue = MLString.ml_string(1990, "Connecting")
                Case ConnectionStatus.Verifying
                    strReturnValue = MLString.ml_string(1991, "Verifying Connection")
                Case ConnectionStatus.None
                    strReturnValue = MLString.ml_string(148, "None")
                Case ConnectionStatus.NotConnected
                    strReturnValue = MLString.ml_string(1890, "Unable to Connect")
            End Select

            Return strReturnValue
        End Get
    End Property
    Public Shared ReadOnly Property IsConnected() As Boolean
        Get
            ' Connect only starts the timers, so the test runs later on other threads. A call made
            ' while disconnected still returns False, and a later call sees the outcome.
            If _connectionstatus <> ConnectionStatus.Connected Then
                ' If back online run connection test. 
                InternetConnection.Connect()
            End If

            If _connectionstatus = ConnectionStatus.Connected Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    Public Shared ReadOnly Property ProxyString() As String
        Get
            ' Yields Nothing when no proxy host is known, the bare host when there is no port, and
            ' otherwise host:port. For example, host "gw" and port "8080" give "gw:8080".
            If ProxyAddress = "" Then Return Nothing
            If ProxyPort = "" Then Return ProxyAddress

            Return ProxyAddress & ":" & ProxyPort
        End Get
    End Property
    Public Shared ReadOnly Property ProxyAddress() As String
        Get
            ' In Automatic mode the host comes from the per-user Internet Settings registry
            ' values. Only when ProxyEnable reads "1" is ProxyServer split at colons and its first
            ' piece taken. In any other mode the configured address is returned unchanged.
            If modInit.Config.UseProxy = clsConfig.ProxyType.Automatic Then
                If modInit.GetRegistryValue("Software\Microsoft\Windows\CurrentVersion\Internet Settings", "ProxyEnable") = "1" Then
                    Dim strServerDetails As String = modInit.GetRegistryValue("Software\Microsoft\Windows\CurrentVersion\Internet Settings", "ProxyServer")
                    Return (strServerDetails.Split(New Char() {":"c}))(0)
                Else
                    Return ""
                End If
            Else
                Return modInit.Config.ProxyAddress
            End If
        End Get
    End Property
    Public Shared ReadOnly Property ProxyPort() As String
        Get
            If modInit.Config.UseProxy = clsConfig.ProxyType.Automatic Then
                If modInit.GetRegistryValue("Software\Microsoft\Windows\CurrentVersion\Internet Settings", "ProxyEnable") = "1" Then
                    Dim strServerDetails As String = modInit.GetRegistryValue("Software\Microsoft\Windows\CurrentVersion\Internet Settings", "ProxyServer")

                    ' A ProxyServer value with no colon has no port, so an empty port is returned.
                    ' Otherwise the piece after the first colon is returned, so "gw:8080" yields
                    ' "8080".
                    If strServerDetails.Split(New Char() {":"c}).Length = 1 Then Return ""
                    Return (strServerDetails.Split(New Char() {":"c}))(1)
                Else
                    Return ""
                End If
            Else
                Return modInit.Config.ProxyPort
            End If
        End Get
    End Property

    ''' <summary>
    ''' Private so instances come only from GetInstance.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Sets status None before stopping the timers; ChangeStatus stops the icon timer too, but only
    ''' if the status was not already None. A worker thread already running is left to finish and
    ''' may still change the status afterwards.
    ''' </summary>
    Public Shared Sub Disconnect()
        ChangeStatus(ConnectionStatus.None)
        tmrConnectionTest.Stop()
        tmrKeepAlive.Stop()
    End Sub
    Public Shared Sub Connect()
        ' The site list is built once and reused, so repeated calls from IsConnected and the
        ' keep-alive timer only restart the timers. iTick and intRetryCount are not reset, so a
        ' restarted loop resumes from the counters' current values.
        If IsNothing(colKnownSites) Then
            colKnownSites = New Microsoft.VisualBasic.Collection()
            colKnownSites.Add(My.MySettings.Default.RPEngine_SessionServer_SessionServer)
            colKnownSites.Add(My.MySettings.Default.RPEngine_License_LicenseService)
            colKnownSites.Add(My.MySettings.Default.RPEngine_SolvoNix_RowFile)
        End If

        tmrConnectionTest.Start()
        tmrKeepAlive.Start()
    End Sub


    ' Methods + Helpers
    ' The wininet.dll calls below (InternetGetConnectedState, InternetOpen, InternetOpenUrl,
    ' InternetSetOptionStr, InternetCloseHandle) are answered by the WinInet stand-in module.

    ' Members and management thereof 
    Private Shared colKnownSites As Collection
    ''' <summary>
    ''' Set while a ConnectionProcess worker is alive so tick 1 does not start a second one; cleared
    ''' in the worker's Finally.
    ''' </summary>
    Private Shared blnProcessBusy As Boolean = False
    ''' <summary>
    ''' True only while the license test runs, which keeps the timer from aborting the worker during
    ''' that test.
    ''' </summary>
    Private Shared blnRunningTest As Boolean = False
    ''' <summary>
    ''' Counts completed 20-tick cycles. Values 0 to 4 are active attempts, 5 to 19 are waiting
    ''' cycles, and reaching 20 restarts attempts.
    ''' </summary>
    Private Shared intRetryCount As Integer
    ''' <summary>
    ''' Position within the current 20-tick cycle of tmrConnectionTest.
    ''' </summary>
    Private Shared iTick As Integer
    ''' <summary>
    ''' Multi-line text built by UpdateStatusText and passed as the StatusText argument of
    ''' Status_Changed.
    ''' </summary>
    Private Shared strConnectionDetails As String
    Private Shared strConnectionMethod As String

    ' Constants
    Private Const conKeepAliveInterval As Integer = 5 * 60 * 1000
    ''' <summary>
    ''' Milliseconds between test-loop ticks. One 20-tick cycle lasts 2.4 seconds, so five attempt
    ''' cycles plus fifteen waiting cycles take about 48 seconds.
    ''' </summary>
    Private Const conConnectionTest As Integer = 120
    ''' <summary>
    ''' Milliseconds between frames of the connecting icon; six frames make a 1.2 second loop.
    ''' </summary>
    Private Const conConnecting As Integer = 200
    Private Const conNumRetryConnects As Integer = 5
    ''' <summary>
    ''' Used twice: as the tick count that ends a waiting cycle and as the retry count at which
    ''' waiting ends.
    ''' </summary>
    Private Const conNumRetryWaits As Integer = 20


    ' Constants - WinInet
    Private Const INTERNET_OPEN_TYPE_PRECONFIG As Integer = 0 ' use configuration by any proxy that the Microsoft Internet Explorer uses)
    Private Const INTERNET_OPEN_TYPE_PROXY As Integer = 3
    ''' <summary>
    ''' Together these flags make WinInet fetch each URL from the server rather than from a cached
    ''' copy, and skip writing the response to the cache.
    ''' </summary>
    Private Const INTERNET_FLAG_RELOAD As Integer = &H80000000
    Private Const INTERNET_FLAG_KEEP_CONNECTION As Integer = 4194304
    Private Const INTERNET_FLAG_NO_CACHE_WRITE As Integer = 67108864
    ''' <summary>
    ''' Option codes for InternetSetOptionStr that set the proxy credentials on the session handle.
    ''' </summary>
    Private Const INTERNET_OPTION_PROXY_USERNAME As Integer = 43
    Private Const INTERNET_OPTION_PROXY_PASSWORD As Integer = 44


    ' Events
#Region "Events"
    ''' <summary>
    ''' Raised from ChangeStatus on whichever thread changes the status: a timer callback, the
    ''' worker thread, or the caller of Disconnect. StatusText carries the full details text, not
    ''' only the status label.
    ''' </summary>
    Public Shared Event Status_Changed(ByVal Status As ConnectionStatus, ByVal StatusText As String, ByVal HasChanged As Boolean)

    Public Shared Event Change_Connecting_Icon(ByVal Icon As Icon)
#End Region


    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on thread-pool threads, so the handlers below run off the
    ''' caller's thread and may overlap with each other and with the worker.
    ''' </summary>
    Private Shared WithEvents tmrKeepAlive As New System.Timers.Timer(conKeepAliveInterval)
    Private Shared WithEvents tmrConnectionTest As New System.Timers.Timer(conConnectionTest)
    Private Shared WithEvents tmrConnecting As New System.Timers.Timer(conConnecting)

    Private Shared intConnectingIcon As Integer = 1
    ''' <summary>
    ''' Last worker started by tick 1; the test loop aborts it when attempts run out.
    ''' </summary>
    Private Shared objConnectionProcessThread As Thread

    ''' <summary>
    ''' During active cycles, tick 1 samples method and quality and starts a worker if none is
    ''' running, tick 10 re-samples quality, and tick 20 ends the cycle. Tick 20 resets iTick to 0
    ''' and the increment below makes it 1, so the next tick is tick 1 again. After five cycles the
    ''' loop only counts ticks until intRetryCount hits 20. It then resets the count and resumes
    ''' mid-cycle, so tick 1 is next reached on the following cycle.
    ''' </summary>
    Private Shared Sub tmrConnectionTest_Elapsed(ByVal sender As Object, ByVal e As ElapsedEventArgs) Handles tmrConnectionTest.Elapsed
        ' If we've retried 5 times we go into retry wait *or* if we've already gone to retry wait we continue that                        
        If intRetryCount >= conNumRetryConnects Then
            ' If we've waited 10 times begin connecting again
            If intRetryCount = conNumRetryWaits Then
                ' Waiting is over; the next tick falls into the active branch with iTick wherever
                ' it stands.
                intRetryCount = 0
            End If

            If iTick = conNumRetryWaits Then
                iTick = 0
                intRetryCount += 1
            End If
        Else
            ' Here we work through our loop of action or inaction
            Select Case iTick
                Case 1
                    ' 1. Connection Method 
                    CheckConnectionMethod()

                    ' 2. Connection Quality
                    CheckConnectionQuality()

                    ' 3. Time to perform a connection test
                    If blnProcessBusy Then
                        ' Leave as we are                    
                        ChangeStatus(ConnectionStatus.Connecting)
                    Else
                        ' If busy then start process                            
                        _previousconnectionstatus = _connectionstatus
                        ' Marked busy before the thread starts so a later tick 1 cannot start a
                        ' second worker. The previous status is recorded first so ChangeStatus can
                        ' compare against it.
                        blnProcessBusy = True
                        ChangeStatus(ConnectionStatus.Connecting)
                        objConnectionProcessThread = New Thread(New ThreadStart(AddressOf ConnectionProcess))
                        objConnectionProcessThread.Start()
                    End If

                ' A second quality sample in mid-cycle, so a steady connection moves from Off
                ' through Intermittent to Good within one cycle.
                Case 10
                    ' 2. Connection Quality
                    CheckConnectionQuality()
                Case 20
                    iTick = 0
                    intRetryCount += 1
            End Select
        End If

        ' Increment timer state
        iTick += 1

        ' Now something is broken so lets abort
        If Not blnRunningTest AndAlso intRetryCount = conNumRetryConnects AndAlso _connectionstatus = ConnectionStatus.Connecting Then
            ' Runs when the fifth active cycle has ended while the worker has produced no result
            ' and is not inside the license test. Setting NotConnected first makes the condition
            ' false on later ticks, so the abort happens once. The worker's Catch and Finally
            ' still run and clear the busy flags, and the test timer keeps running into the
            ' waiting cycles.
            ChangeStatus(ConnectionStatus.NotConnected)
            objConnectionProcessThread.Abort()
        End If
    End Sub

    ' Purpose is to start tmrConnecting & run connection tests 
    Private Shared Sub ConnectionProcess()
        ' WinInet handles are kept as Integer, and 0 means the open failed, which is why each
        ' handle is tested against 0.
        Dim hInternet As Integer = 0
        Dim hInternetFile As Integer = 0
        Dim dwFlags As Integer
        Dim oUrl As Object

        Try
            ' Automatic mode uses the system proxy configuration. Otherwise the session goes
            ' through ProxyString, with credentials set only when a username is configured.
            If modInit.Config.UseProxy = clsConfig.ProxyType.Automatic Then
                hInternet = InternetOpen("RowPro", INTERNET_OPEN_TYPE_PRECONFIG, Nothing, Nothing, 0)
            Else
                hInternet = InternetOpen("RowPro", INTERNET_OPEN_TYPE_PROXY, ProxyString, Nothing, 0)

                If modInit.Config.ProxyUsername.Length > 0 Then
                    InternetSetOptionStr(hInternet, INTERNET_OPTION_PROXY_USERNAME, modInit.Config.ProxyUsername, modInit.Config.ProxyUsername.Length)
                    InternetSetOptionStr(hInternet, INTERNET_OPTION_PROXY_PASSWORD, modInit.Config.ProxyPassword, modInit.Config.ProxyPassword.Length)
                End If
            End If

            If hInternet <> 0 Then
                dwFlags = INTERNET_FLAG_RELOAD Or INTERNET_FLAG_KEEP_CONNECTION Or INTERNET_FLAG_NO_CACHE_WRITE
                ' Sites are tried in the order Connect added them. The first one that opens ends
                ' the loop, so later sites are contacted only when earlier ones fail.
                For Each oTmp As Object In colKnownSites
                    oUrl = oTmp
                    hInternetFile = InternetOpenUrl(hInternet, oUrl.ToString(), Nothing, 0, dwFlags, 0)
                    If hInternetFile <> 0 Then
                        InternetCloseHandle(hInternetFile)

                        ' SHIT CHILD WE CONNECTED
                        ChangeStatus(ConnectionStatus.Verifying)
                        ' Flags the license test as running so tmrConnectionTest_Elapsed will not
                        ' abort this thread during it.
                        blnRunningTest = True

                        ' Reaching a site is not enough; the license test decides between
                        ' Connected and NotConnected. Connected also stops the test timer, leaving
                        ' the keep-alive timer to restart it.
                        If Test() Then
                            ChangeStatus(ConnectionStatus.Connected)
                        Else
                            ChangeStatus(ConnectionStatus.NotConnected)
                        End If
                        InternetCloseHandle(hInternet)
                        Return
                    End If
                Next
            End If

            ' no more sites and still not connected
            InternetCloseHandle(hInternet)
            ' Reached when the session failed to open or no site opened.
            ChangeStatus(ConnectionStatus.NotConnected)

        Catch ex As Exception
            If hInternet <> 0 Then InternetCloseHandle(hInternet)
            ChangeStatus(ConnectionStatus.NotConnected)
        Finally
            ' Cleared on every exit, whether by return, exception or abort, so the next tick 1 can
            ' start a new worker.
            blnRunningTest = False
            blnProcessBusy = False
        End Try
    End Sub
    ''' <summary>
    ''' Any exception from creating or testing the license counts as a failed connection.
    ''' </summary>
    Private Shared Function Test() As Boolean
        Try
            Dim objLicense As MyLicense = New MyLicense()
            Return objLicense.Test()
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' Members to simplify management of events
    Private Shared Sub ChangeStatus(ByVal Status As ConnectionStatus)
        ' Does nothing when the status is unchanged, so repeated calls with the same status raise
        ' no event and touch no timer.
        Dim blnHasChanged As Boolean

        If _connectionstatus <> Status Then
            ' if matches previous event, don't raise it again
            Select Case Status
                Case ConnectionStatus.Connecting
                    tmrConnecting.Start()
                    ' During retries, when intRetryCount is above 0, Connecting is reported with
                    ' HasChanged False, so only the first attempt of a series counts as a change.
                    blnHasChanged = If(intRetryCount = 0, True, False)
                Case ConnectionStatus.Connected
                    ' Success stops the icon animation and the test loop; only the keep-alive
                    ' timer keeps running.
                    tmrConnecting.Stop()
                    tmrConnectionTest.Stop()
                    If _previousconnectionstatus = Status Then
                        blnHasChanged = False
                    Else
                        blnHasChanged = True
                        _previousconnectionstatus = Status
                    End If
                Case ConnectionStatus.Verifying
                    If _previousconnectionstatus = Status Then
                        blnHasChanged = False
                    Else
                        blnHasChanged = True
                        _previousconnectionstatus = Status
                    End If
                Case Else
                    ' None and NotConnected stop the animation and are always reported as changed.
                    tmrConnecting.Stop()
                    blnHasChanged = True
                    _previousconnectionstatus = Status
            End Select

            _connectionstatus = Status
            ' The details text is rebuilt after the field is set so it shows the new status label.
            UpdateStatusText()

            RaiseEvent Status_Changed(_connectionstatus, strConnectionDetails, blnHasChanged)
        End If
    End Sub

    Private Shared Sub tmrConnecting_Elapsed(ByVal sender As Object, ByVal e As ElapsedEventArgs) Handles tmrConnecting.Elapsed
        ' Steps through six icon frames and wraps to the first. intConnectingIcon is not reset
        ' when the timer stops, so the next animation resumes where the last one left off.
        Select Case intConnectingIcon
            Case 1
                RaiseEvent Change_Connecting_Icon(My.Resources.WS_Connecting1)
                intConnectingIcon += 1
                Return
            Case 2
                RaiseEvent Change_Connecting_Icon(My.Resources.WS_Connecting2)
                intConnectingIcon += 1
                Return
            Case 3
                RaiseEvent Change_Connecting_Icon(My.Resources.WS_Connecting3)
                intConnectingIcon += 1
                Return
            Case 4
                RaiseEvent Change_Connecting_Icon(My.Resources.WS_Connecting4)
                intConnectingIcon += 1
                Return
            Case 5
                RaiseEvent Change_Connecting_Icon(My.Resources.WS_Connecting5)
                intConnectingIcon += 1
                Return
            Case Else
                RaiseEvent Change_Connecting_Icon(My.Resources.WS_Connecting6)
                intConnectingIcon = 1
                Return
        End Select
    End Sub
    ''' <summary>
    ''' Every five minutes re-runs Connect unless a test is in progress, which restarts the test
    ''' loop after a success stopped it.
    ''' </summary>
    Private Shared Sub tmrKeepAlive_Elapsed(ByVal sender As Object, ByVal e As ElapsedEventArgs) Handles tmrKeepAlive.Elapsed
        ' Start our connection test if not currently connected
        If _connectionstatus <> ConnectionStatus.Connecting Then
            ' If back online run connection test. 
            InternetConnection.Connect()
        End If
    End Sub

    ''' <summary>
    ''' Starts at the localized Off, the lowest of three grades. CheckConnectionQuality matches
    ''' against these localized strings, so the three labels must stay distinct.
    ''' </summary>
    Private Shared strConnectionQuality As String = MLString.ml_string(1989, "Off")

    ' Funcs to determine status
    Private Shared Sub UpdateStatusText()
        ' {0} is the line break, so the text spans three lines: method, quality and status label.
        ' The method part is empty until CheckConnectionMethod has run.
        strConnectionDetails = String.Format(MLString.ml_string(1985, "Method: {1}{0}Quality: {2}{0}Status: {3}"), vbCrLf, strConnectionMethod, strConnectionQuality, StatusText)
    End Sub
    ''' <summary>
    ''' Labels the connection from the InternetGetConnectedState flags, testing LAN, modem,
    ''' configured, proxy, RAS and offline in that order so the first set bit wins; for example,
    ''' flags &amp;H42 give LAN. When the call reports connected but none of these bits is set, the
    ''' previous label is kept.
    ''' </summary>
    Private Shared Sub CheckConnectionMethod()
        Dim iConnState As Integer = 0
        Dim blnInternetConnected As Boolean = False

        ' Checks Internet Connection State
        blnInternetConnected = InternetGetConnectedState(iConnState, 0)

        If blnInternetConnected Then
            ' Retrieves connection type
            If (iConnState And InetConnState.lan) <> 0 Then

                strConnectionMethod = "LAN"
            ElseIf (iConnState And InetConnState.modem) <> 0 Then
                strConnectionMethod = "Modem"
            ElseIf (iConnState And InetConnState.configured) <> 0 Then
                strConnectionMethod = "Configured"
            ElseIf (iConnState And InetConnState.proxy) <> 0 Then
                strConnectionMethod = "Proxy"
            ElseIf (iConnState And InetConnState.ras) <> 0 Then
                strConnectionMethod = "RAS"
            ElseIf (iConnState And InetConnState.offline) <> 0 Then
                strConnectionMethod = MLString.ml_string(1986, "Offline")
            End If
        Else
            ' ERR if not connected then state modem?
            strConnectionMethod = MLString.ml_string(422, "Not Connected")
        End If

        UpdateStatusText()
    End Sub
    ''' <summary>
    ''' Moves the quality one grade per call: up from Off to Intermittent to Good when connected,
    ''' and down from Good to Intermittent to Off when not. The six connected branches are
    ''' identical, and with no matching bit the grade stays as it is. For example, starting from
    ''' Off, connected calls at ticks 1 and 10 reach Good, and one failed call then drops it to
    ''' Intermittent.
    ''' </summary>
    Private Shared Sub CheckConnectionQuality()
        Dim iConnState As Integer = 0
        Dim blnInternetConnected As Boolean = False

        ' Checks Internet Connection State
        blnInternetConnected = InternetGetConnectedState(iConnState, 0)

        If blnInternetConnected Then
            ' Retrieves connection type
            If (iConnState And InetConnState.lan) <> 0 Then
                Select Case strConnectionQuality
                    Case MLString.ml_string(1987, "Good")
                        strConnectionQuality = MLString.ml_string(1987, "Good")
                    Case MLString.ml_string(1988, "Intermittent")
                        strConnectionQuality = MLString.ml_string(1987, "Good")
                    Case MLString.ml_string(1989, "Off")
                        strConnectionQuality = MLString.ml_string(1988, "Intermittent")
                End Select
            ElseIf (iConnState And InetConnState.modem) <> 0 Then
                Select Case strConnectionQuality
                    Case MLString.ml_string(1987, "Good")
                        strConnectionQuality = MLString.ml_string(1987, "Good")
                    Case MLString.ml_string(1988, "Intermittent")
                        strConnectionQuality = MLString.ml_string(1987, "Good")
                    Case MLString.ml_string(1989, "Off")
                        strConnectionQuality = MLString.ml_string(1988, "Intermittent")
                End Select
            ElseIf (iConnState And InetConnState.configured) <> 0 Then
                Select Case strConnectionQuality
                    Case MLString.ml_string(1987, "Good")
                        strConnectionQuality = MLString.ml_string(1987, "Good")
                    Case MLString.ml_string(1988, "Intermittent")
                        strConnectionQuality = MLString.ml_string(1987, "Good")
                    Case MLString.ml_string(1989, "Off")
                        strConnectionQuality = MLString.ml_string(1988, "Intermittent")
                End Select
            ElseIf (iConnState And InetConnState.proxy) <> 0 Then
                Select Case strConnectionQuality
                    Case MLString.ml_string(1987, "Good")
                        strConnectionQuality = MLString.ml_string(1987, "Good")
                    Case MLString.ml_string(1988, "Intermittent")
                        strConnectionQuality = MLString.ml_string(1987, "Good")
                    Case MLString.ml_string(1989, "Off")
                        strConnectionQuality = MLString.ml_string(1988, "Intermittent")
                End Select
            ElseIf (iConnState And InetConnState.ras) <> 0 Then
                Select Case strConnectionQuality
                    Case MLString.ml_string(1987, "Good")
                        strConnectionQuality = MLString.ml_string(1987, "Good")
                    Case MLString.ml_string(1988, "Intermittent")
                        strConnectionQuality = MLString.ml_string(1987, "Good")
                    Case MLString.ml_string(1989, "Off")
                        strConnectionQuality = MLString.ml_string(1988, "Intermittent")
                End Select
            ElseIf (iConnState And InetConnState.offline) <> 0 Then
                Select Case strConnectionQuality
                    Case MLString.ml_string(1987, "Good")
                        strConnectionQuality = MLString.ml_string(1987, "Good")
                    Case MLString.ml_string(1988, "Intermittent")
                        strConnectionQuality = MLString.ml_string(1987, "Good")
                    Case MLString.ml_string(1989, "Off")
                        strConnectionQuality = MLString.ml_string(1988, "Intermittent")
                End Select
            End If
        Else
            Select Case strConnectionQuality
                Case MLString.ml_string(1987, "Good")
                    strConnectionQuality = MLString.ml_string(1988, "Intermittent")
                Case MLString.ml_string(1988, "Intermittent")
                    strConnectionQuality = MLString.ml_string(1989, "Off")
                Case MLString.ml_string(1989, "Off")
                    strConnectionQuality = MLString.ml_string(1989, "Off")
            End Select
        End If

        ' Rebuilt here because quality can change without a status change; no event is raised for
        ' that.
        UpdateStatusText()

    End Sub
End Class
