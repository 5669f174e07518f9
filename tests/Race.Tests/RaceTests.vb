Imports System.Windows.Forms
Imports RowPro.GUI
Imports Rowpro.Realtime.Interop

''' <summary>
''' Online rowing through the GUI's own classes against the race server stand-in, started by each
''' test on a free port of 127.0.0.1.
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

    Private Shared Function FreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Return port
    End Function
End Class
