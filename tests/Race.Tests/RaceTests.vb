Imports System.Windows.Forms
Imports RowPro.GUI
Imports Rowpro.Realtime.Interop

''' <summary>
''' Online rowing through the GUI's own classes against the race server stand-in, started by each
''' test on a free port of 127.0.0.1. The other rower is a second client of the stand-in.
''' </summary>
Public Class RaceTests
    Implements IDisposable

    Private ReadOnly server As StandIn.StandInServer
    Private ReadOnly race As StandIn.RaceServer

    Public Sub New()
        server = New StandIn.StandInServer(FreePort())
        server.Start()
        race = New StandIn.RaceServer(server.Sessions, FreePort()) With {.CountdownMilliseconds = 1000}
        race.Start()
        GuiUser.Prepare("127.0.0.1:" & race.Port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        NetServerConnection.Disconnect()
        race.Stop()
        server.Stop()
    End Sub

    <Fact>
    Public Sub TrayMenuConnectsAndDisconnects()
        Dim main As New frmMain
        ' frmMain_Load hooks the tray icon to the connection's status; that is all of it used here.
        GuiUser.HookTray(main)
        Dim rsItem As ToolStripMenuItem = GuiUser.Field(Of ToolStripMenuItem)(main, "tsmRS_Disconnect")
        Dim icon As NotifyIcon = GuiUser.Field(Of NotifyIcon)(main, "nfiRS_Connection")

        rsItem.PerformClick()
        Wait.Until(Function() CStr(rsItem.Tag) = "Connected")
        Assert.Equal("Online Rowing Server Connection Status: Connected", icon.Text)
        Assert.Equal(NetClientM.ConnectState.Registered, NetServerConnection.GetConnectionState())
        Assert.Equal(1, race.SignedIn)

        rsItem.PerformClick()
        Wait.Until(Function() CStr(rsItem.Tag) = "Not Connected" AndAlso icon.Text.EndsWith("Not Connected"))
        Wait.Until(Function() race.SignedIn = 0)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub ChatShowsBuddiesPresenceTypingAndMessages()
        ConnectGui()
        Dim bob As New NetClientM
        Dim toBob As New Concurrent.ConcurrentQueue(Of NetClientM.ChatMessageM)
        AddHandler bob.OnChatMessage, Sub(m) toBob.Enqueue(m)
        Assert.True(bob.Connect("127.0.0.1", race.Port.ToString()))
        bob.Register(0, 8, "Bob Sculler")
        Wait.Until(Function() race.SignedIn = 2)
        Dim bobID As Integer = server.Sessions.Rowers.First(Function(r) r.Rower.Name = "Bob Sculler").Rower.Id

        ' The tray's Chat item
        NetServerConnection.DisplayForm(Nothing)
        Dim chat As frmChat = Nothing
        Wait.Until(Function()
                       chat = Application.OpenForms.OfType(Of frmChat)().FirstOrDefault(Function(f) f.Visible)
                       Return chat IsNot Nothing
                   End Function)
        Dim tree As TreeView = CType(chat.Controls.Find("trvComputers", True)(0), TreeView)
        Dim bobNode As Func(Of TreeNode) = Function() CType(chat.Invoke(Function() tree.Nodes.Find("U" & bobID, True).FirstOrDefault()), TreeNode)

        Wait.Until(Function() bobNode() IsNot Nothing)
        Assert.Equal("Bob Sculler", bobNode().Text)

        bob.SetTyping(NetClientM.ChatTypingM.typingTyping)
        Wait.Until(Function() CInt(chat.Invoke(Function() bobNode().ImageIndex)) = 2)
        bob.SetPresence(NetClientM.ChatPresenceM.presenceAway)
        Wait.Until(Function() CStr(chat.Invoke(Function() bobNode().ToolTipText)) = "Away")

        bob.SendChat(New NetClientM.ChatMessageM With {.destination = 0, .userName = "Bob Sculler", .hostName = "Unknown", .message = "Ready to race?"})
        Dim dialog As TextBox = CType(chat.Controls.Find("txtDialog", True)(0), TextBox)
        Wait.Until(Function() CStr(chat.Invoke(Function() dialog.Text)).Contains("Bob Sculler says... " & vbCrLf & "Ready to race?"))

        chat.Invoke(Sub()
                        tree.SelectedNode = bobNode()
                        CType(chat.Controls.Find("txtSendText", True)(0), TextBox).Text = "Yes, a 500"
                        CType(chat.Controls.Find("btnSend", True)(0), Button).PerformClick()
                    End Sub)
        Dim reply As NetClientM.ChatMessageM = Nothing
        Wait.Until(Function() toBob.TryDequeue(reply))
        Assert.Equal("Yes, a 500", reply.message)
        Assert.Equal("Ann Rower", reply.userName)

        bob.Disconnect()

        chat.Invoke(Sub() chat.Close())
    End Sub

    ''' <summary>What the tray's Connect item does, to the end: the user is signed in.</summary>
    Private Sub ConnectGui()
        NetServerConnection.Connect()
        Wait.Until(Function() NetServerConnection.GetConnectionState() = NetClientM.ConnectState.Registered)
    End Sub

    Private Shared Function FreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Return port
    End Function
End Class
