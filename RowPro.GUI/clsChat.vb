' Manages the realtime chat connection and a single shared chat window. Connect resolves the race
' server address, connects, then polls until the TCP connection is up; Disconnect tears the
' connection down and closes the window. Incoming public and private messages are reformatted,
' appended to a shared history and passed to DisplayForm. DisplayForm starts a thread running
' RunChat, which, under objChatLock, either activates the existing window or creates a new one and
' shows it modally with the full history. The shared flags blnMessage, blnStayOpen and blnBeep
' carry each display request from DisplayForm to RunChat.
Option Strict On

Imports Microsoft.Win32
Imports Rowpro.Realtime


Public Class clsChat

    ''' <summary>
    ''' Shared, so the Shared event handlers below can subscribe to it and fire no matter which
    ''' clsChat instance made the connection.
    ''' </summary>
    Public Shared WithEvents RaceClient As New Interop.RaceClientM()
    ''' <summary>
    ''' RunChat replaces this with a new form each time it opens a window, so the handlers always
    ''' act on the most recent form.
    ''' </summary>
    Private Shared frmChat As New frmChat
    Private strComputer As String
    Private lvServer As New SessionServer.SessionServer
    Private blnConnected As Boolean = False
    Private objLocalChatState As Interop.RaceClientM.ERowChatState
    Private Shared strTextHistory As String
    Private Shared blnMessage As Boolean = False
    Private Shared blnStayOpen As Boolean = False
    Private Shared blnBeep As Boolean = False
    Private Shared ReadOnly objChatLock As New Object
    Private Shared blnChatShowing As Boolean = False

    Public Property Computer() As String
        Get
            Computer = strComputer
        End Get
        Set(ByVal Value As String)
            strComputer = Value
        End Set
    End Property

    Public ReadOnly Property Connected() As Boolean
        Get
            Connected = blnConnected
        End Get
    End Property

    Public Sub Connect()
        ' Checks for an existing connection first; this can block for up to 15 seconds while
        ' GetRaceServerState polls.
        blnConnected = GetRaceServerState()


        Try

            If Not blnConnected Then
                Dim strServer As String
                If IsNothing(System.Configuration.ConfigurationSettings.AppSettings("RaceServer")) Then
                    strServer = lvServer.CheckLoadBalancer()
                Else
                    strServer = System.Configuration.ConfigurationSettings.AppSettings("RaceServer")
                End If
                ' Host and port are split at the first colon, as in host:port; the return value is
                ' ignored, and the state poll below decides whether the connection worked.
                RaceClient.Connect(Computer, Left(strServer, InStr(strServer, ":") - 1), Microsoft.VisualBasic.Right(strServer, Len(strServer) - InStr(strServer, ":")))
                blnConnected = GetRaceServerState()
            Else
                blnConnected = GetRaceServerState()
            End If

            If Not blnConnected Then
                ' A forced disconnect clears any half-open attempt; it does not touch the window
                ' or blnConnected.
                Disconnect(True)
            End If
        Catch ex As Exception
            blnConnected = False
        End Try

    End Sub

    Private Function GetRaceServerState() As Boolean
        Dim Counter As Integer = 0
        ' Polls every 250 ms and gives up after 60 failed checks, about 15 seconds; it returns at
        ' once if the client is already connected.
        While Not RaceClient.GetConnectionState = Interop.RaceClientM.ConnectState.TCPIP_CONNECTED
            If Counter = 60 Then Return False
            System.Threading.Thread.Sleep(250)
            Counter += 1
        End While

        Return True
    End Function

    Public Sub Disconnect(Optional ByVal blnforce As Boolean = False)
        If blnforce Then
            RaceClient.Disconnect()
            ' The forced path skips closing the window and leaves blnConnected unchanged.
            Return
        End If

        If Not blnConnected Then Return
        Try
            RaceClient.Disconnect()
            blnConnected = False

        Catch ex As Exception

        Finally
            ' Sits in Finally, so the window is closed even when the client's Disconnect throws.
            If Not IsNothing(frmChat) Then If frmChat.Visible Then frmChat.Close()
        End Try

    End Sub

    Private Shared Sub RaceClient_OnComputerList(ByVal computers As System.Collections.ArrayList) Handles RaceClient.OnComputerList
        frmChat.RefreshComputerList(computers)
    End Sub


    Private Shared Sub RaceClient_OnHideChatWindow() Handles RaceClient.OnHideChatWindow

        frmChat.CloseChat()

    End Sub

    Private Shared Sub RaceClient_OnPrivateChat(ByVal message As String) Handles RaceClient.OnPrivateChat

        RecieveMessage(message)

    End Sub

    Private Shared Sub RaceClient_OnPublicChat(ByVal message As String) Handles RaceClient.OnPublicChat
        RecieveMessage(message)

    End Sub

    Private Shared Sub RaceClient_OnShowChatWindow() Handles RaceClient.OnShowChatWindow
        DisplayForm(True)

    End Sub
    Public Shared Sub RecieveMessage(ByVal message As String, Optional ByVal StayOpen As Boolean = False)
        Dim strMessage As String
        ' For PC1: hello, IndexOf gives 3, so Left takes PC1 and Mid starting at position 6 skips
        ' the colon and the space. The result is PC1 says:, a line break, hello and a line break,
        ' which matches the From: Message format built by SendChatMessage. If there is no colon,
        ' or the colon is at index 0, the text is left unchanged.
        If message.IndexOf(":") > 0 Then
            ' add a cr between user name and message
            strMessage = Left(message, message.IndexOf(":")) & " says:" & vbCrLf & Mid(message, message.IndexOf(":") + 3) & vbCrLf
        Else
            strMessage = message
        End If

        strTextHistory &= strMessage
        ' Each incoming message resets blnStayOpen, so RunChat may close the window when
        ' suppression is on.
        blnStayOpen = StayOpen
        blnMessage = True
        DisplayForm()

        ' The formatted text also goes straight to the current form; a newly created window
        ' instead shows it through the history.
        frmChat.RecieveMessage(strMessage, False)
    End Sub

    Public Sub SendChatMessage(ByVal Message As String, ByVal FromComputer As String, ByVal ToComputer As String)

        ' The sender name is put in front so that RecieveMessage on the receiving side can split
        ' it off.
        RaceClient.SendChatMessageToComputer(FromComputer & ": " & Message, ToComputer, True)
    End Sub

    Public Sub SendRequestComputerList()
        RaceClient.SendRequestComputerList()
    End Sub

    Public Shared Function SuppressChatWindow() As Boolean
        Try
            Return RaceClient.SuppressChatWindow
        Catch ex As Exception
            ' If the client cannot be queried, the window is treated as suppressed.
            Return True
        End Try

    End Function

    Public Sub ClearChatHistory()
        strTextHistory = ""
    End Sub
#Region "Chat History"

    Public Shared Sub DisplayForm(Optional ByVal ManualOpen As Boolean = False)
        ' A manual open forces the window to show even when suppression is on, and without a beep;
        ' an open triggered by a message only asks for a beep.
        If ManualOpen Then
            blnStayOpen = True
            blnMessage = True
            blnBeep = False
        Else
            blnBeep = True
        End If
        ' RunChat runs on its own thread because it can block in ShowDialog until the window
        ' closes.
        Dim thRun As New Thread(AddressOf RunChat)
        thRun.Start()
    End Sub

#End Region

    Public Sub New()
        blnConnected = False

    End Sub

    Public Sub SetIdleState(ByVal State As Interop.RaceClientM.ERowIdleState)
        RaceClient.SetLocalIdleState(State)
    End Sub
    Public Sub SetChatState(ByVal State As Interop.RaceClientM.ERowChatState)
        ' Kept locally so GetLocalChatState can answer without asking the client.
        objLocalChatState = State
        RaceClient.SetLocalChatState(State)
    End Sub
    Public Function GetLocalChatState() As Interop.RaceClientM.ERowChatState
        Return objLocalChatState
    End Function
    Public Sub SetTypeState(ByVal State As Interop.RaceClientM.ERowTypeState)
        RaceClient.SetLocalTypeState(State)
    End Sub

    Private Shared Sub RunChat()
        Dim frmShow As frmChat = Nothing
        SyncLock objChatLock
            ' Suppression closes the window unless the open request was manual.
            If Not blnStayOpen Then If SuppressChatWindow() Then frmChat.Close() : Return
            ' No pending request means another RunChat thread has already handled it.
            If Not blnMessage Then Return
            blnMessage = False
            ' blnChatShowing covers the gap between creating a form and the form becoming visible,
            ' so a second thread does not open a second window.
            If frmChat.Visible OrElse blnChatShowing Then
                If frmChat Is Form.ActiveForm Then
                    frmChat.Refresh()
                Else
                    ' Beeps only when the chat window is not the active form, to draw attention to
                    ' the new message.
                    Beep()
                    frmChat.Activate()
                    frmChat.Refresh()
                End If
            Else
                Dim frmN As New frmChat
                frmChat = frmN
                blnChatShowing = True
                If blnBeep Then
                    Beep()
                    blnBeep = False
                End If
                frmShow = frmN
            End If
        End SyncLock
        If frmShow IsNot Nothing Then
            Try
                ' Called outside the lock so later messages can still reach the open window;
                ' Finally clears blnChatShowing once the dialog closes.
                frmShow.ShowDialog(strTextHistory)
            Finally
                SyncLock objChatLock
                    blnChatShowing = False
                End SyncLock
            End Try
        End If

    End Sub

End Class
