Imports System.Drawing
Imports System.Reflection
Imports RowPro.GUI

''' <summary>
''' The resources that the GUI reads at run time: a form's layout from its .resx, the status
''' images of My.Resources, the MultiLang strings behind ml_string and the service addresses of
''' My.Settings. The GUI's resource classes are Friend, so they are reached by reflection.
''' </summary>
Public Class ResourceTests

    Public Sub New()
        Host.Start()
    End Sub

    Private Shared Function CallShared(ByVal typeName As String, ByVal member As String, ByVal ParamArray args() As Object) As Object
        Return Gui.GetType(typeName, True).InvokeMember(member, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static Or
            BindingFlags.InvokeMethod Or BindingFlags.GetProperty, Nothing, Nothing, args)
    End Function

    ''' <summary>An image of My.Resources.</summary>
    Private Shared Function Resource(ByVal name As String) As Object
        Return Gui.GetType("RowPro.GUI.My.Resources.Resources").GetProperty(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing, Nothing)
    End Function

    ''' <summary>The colour in the middle of an icon or image, which tells the status pictures apart.</summary>
    Private Shared Function Centre(ByVal image As Object) As Color
        Dim bmp As Bitmap = If(TypeOf image Is Icon, CType(image, Icon).ToBitmap(), CType(image, Bitmap))
        Return bmp.GetPixel(bmp.Width \ 2, bmp.Height \ 2)
    End Function

    <Fact>
    Public Sub NewUserFormOpensWithItsControlsPlacedAndLabelled()
        Using f As New frmNewUser()
            f.Show()
            Dim ctls As List(Of Control) = Descendants(f).Where(Function(c) c.Visible).ToList()
            Assert.True(ctls.Count > 5)
            ' Every control lies inside its parent, and no two controls of one parent share a place.
            For Each c As Control In ctls
                Assert.True(c.Width > 0 AndAlso c.Height > 0, c.Name & " has no size")
                Assert.True(c.Left >= 0 AndAlso c.Top >= 0 AndAlso c.Right <= c.Parent.ClientSize.Width AndAlso c.Bottom <= c.Parent.ClientSize.Height, c.Name & " lies outside " & c.Parent.Name)
            Next
            For Each g In ctls.GroupBy(Function(c) c.Parent)
                Assert.Equal(g.Count(), g.Select(Function(c) c.Location).Distinct().Count())
            Next
            ' Buttons, labels and options carry their text, and it fits.
            For Each c As Control In ctls.Where(Function(x) TypeOf x Is ButtonBase OrElse TypeOf x Is Label)
                Assert.False(String.IsNullOrEmpty(c.Text), c.Name & " has no text")
                Assert.True(TextRenderer.MeasureText(c.Text, c.Font).Width <= c.Width + 4, c.Name & " cuts '" & c.Text & "'")
            Next
            Assert.Equal("OK", Field(Of Button)(f, "btnOK").Text.Trim())
            Assert.Equal("Enter New User Details", f.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The main window's web-server status icon in the tray follows the connection monitor: amber
    ''' while it connects, red when no server answers, green once the stand-in services answer.
    ''' </summary>
    <Fact>
    Public Sub TrayIconFollowsTheConnectionState()
        Dim port As Integer = FreePort()
        Dim settings As Global.System.Configuration.ApplicationSettingsBase = CType(Gui.GetType("RowPro.GUI.My.MySettings").GetProperty("Default").GetValue(Nothing, Nothing), Global.System.Configuration.ApplicationSettingsBase)
        For Each service As String In {"SessionServer_SessionServer", "License_LicenseService", "SolvoNix_RowFile"}
            settings("RPEngine_" & service) = String.Format("http://127.0.0.1:{0}/{1}.asmx", port, service.Split("_"c)(1))
        Next
        ' the main window listens to the monitor as its start does
        Dim main As frmMain = Host.Main
        Dim handle As IntPtr = main.Handle
        For Each pair As String() In {New String() {"Status_Changed", "InternetConnection_Status_Changed"}, New String() {"Change_Connecting_Icon", "InternetConnection_Change_Connecting_Icon"}}
            Dim ev As EventInfo = GetType(InternetConnection).GetEvent(pair(0))
            ev.AddEventHandler(Nothing, [Delegate].CreateDelegate(ev.EventHandlerType, main, pair(1)))
        Next
        Dim tray As NotifyIcon = Field(Of NotifyIcon)(main, "nfiWS_Connection")
        Dim seen As New List(Of Color)
        Dim watch As New Timer With {.Interval = 20}
        AddHandler watch.Tick, Sub()
                                   Dim c As Color = If(tray.Icon Is Nothing, Color.Empty, Centre(tray.Icon))
                                   If seen.Count = 0 OrElse seen.Last() <> c Then seen.Add(c)
                               End Sub
        watch.Start()

        InternetConnection.Connect()
        Dim notConnected As Color = Centre(Resource("WS_NotConnected"))
        Pump(Function() seen.Contains(notConnected))
        Assert.Contains(Centre(Resource("WS_Connecting1")), seen)
        Assert.Equal("Unable to Connect", InternetConnection.StatusText)

        Dim server As New StandIn.StandInServer(port)
        server.Start()
        Try
            Dim connected As Color = Centre(Resource("WS_Connected"))
            Pump(Function() seen.Last() = connected)
            Assert.True(InternetConnection.IsConnected)
        Finally
            watch.Dispose()
            InternetConnection.Disconnect()
            server.Stop()
            For Each pair As String() In {New String() {"Status_Changed", "InternetConnection_Status_Changed"}, New String() {"Change_Connecting_Icon", "InternetConnection_Change_Connecting_Icon"}}
                Dim ev As EventInfo = GetType(InternetConnection).GetEvent(pair(0))
                ev.RemoveEventHandler(Nothing, [Delegate].CreateDelegate(ev.EventHandlerType, main, pair(1)))
            Next
            ' its balloon window goes while the display is there
            tray.Dispose()
            settings.Reload()
        End Try
    End Sub

    ''' <summary>A lane's status label in Check-In shows the My.Resources picture of its rower's state.</summary>
    <Fact>
    Public Sub LaneStatusShowsThePictureOfTheState()
        Dim conn As RaceServerConnection = DirectCast(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(RaceServerConnection)), RaceServerConnection)
        Dim lbl As New Label()
        Dim tip As New ToolTip()
        conn.UpdateBoatPresenceIcon(lbl, tip, Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState.BoatPresence_CheckedIn)
        Dim checkedIn As Bitmap = DirectCast(lbl.Image, Bitmap)
        Assert.Equal(New Size(16, 16), checkedIn.Size)
        conn.UpdateBoatPresenceIcon(lbl, tip, Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState.BoatPresence_NotConnected)
        Assert.Equal("Not Connected", tip.GetToolTip(lbl))
        Assert.NotEqual(Centre(checkedIn), Centre(lbl.Image))
    End Sub

    ''' <summary>
    ''' Rowing Log > Manual Entry: the boxes start as the old designer set them ("0"/"00" and a
    ''' date), so tabbing out of one converts its text; two rows with their own times and
    ''' distances reach the log, and an emptied distance leaves Add Row off.
    ''' </summary>
    <Fact>
    Public Sub ManualEntryLogsRowsAndRefusesAnEmptyDistance()
        Dim log As New uclRowingLog With {.User = NewUser("Anna", "Rower")}
        Using host As New Form
            host.Controls.Add(log)
            host.Show()
            log.DisplayRowingLog()
            Dim refuse As Action(Of Form) = Sub(f)
                                                Field(Of TextBox)(f, "txtMetres").Select()
                                                TypeAndTab(f, "")
                                                Assert.False(Field(Of Button)(f, "btnAdd").Enabled)
                                                Dialogs.Press("Close")(f)
                                            End Sub
            Using d As New Dialogs(ManualRow("07", "2000"), ManualRow("20", "5000"), refuse)
                For i As Integer = 1 To 3
                    Click(log, "btnManualRow")
                Next
                Assert.True(d.Done)
            End Using
        End Using
        Assert.Equal(2, Db.GetInteger("SELECT COUNT(*) FROM [Row]"))
        Assert.Equal(7 * 60000 + 30000, Db.GetInteger("SELECT TotalTime FROM [Row] WHERE TotalDistance = 2000"))
        Assert.Equal(20 * 60000 + 30000, Db.GetInteger("SELECT TotalTime FROM [Row] WHERE TotalDistance = 5000"))
    End Sub

    ''' <summary>Enters minutes, 30 seconds and metres by typing and Tab, and adds the row.</summary>
    Private Shared Function ManualRow(ByVal minutes As String, ByVal metres As String) As Action(Of Form)
        Return Sub(f)
                   Assert.NotEqual("", Field(Of DateTimePicker)(f, "dtpRowDate").Text)
                   Field(Of TextBox)(f, "txtTimeMM").Select()
                   TypeAndTab(f, minutes)
                   TypeAndTab(f, "30")
                   TypeAndTab(f, f.ActiveControl.Text)
                   Assert.Same(Field(Of TextBox)(f, "txtMetres"), f.ActiveControl)
                   TypeAndTab(f, metres)
                   Dialogs.Press("Add Row")(f)
               End Sub
    End Function

    Private Shared Sub TypeAndTab(ByVal f As Form, ByVal text As String)
        f.ActiveControl.Text = text
        f.SelectNextControl(f.ActiveControl, True, True, True, True)
    End Sub

    <Fact>
    Public Sub MlStringReadsTheResourceAndFallsBackToTheCallsText()
        ' _1376 is in MultiLang.resx (the empty text); a key that the file lacks gives the call's text.
        Assert.Equal("", CStr(CallShared("RowPro.GUI.MLString", "ml_string", 1376, "not this")))
        Assert.Equal("Checked In", CStr(CallShared("RowPro.GUI.MLString", "ml_string", 1393, "Checked In")))
        Assert.Equal("", CStr(CallShared("RowPro.GUI.MultiLang", "_1376")))
    End Sub

    ''' <summary>
    ''' The program's config file points the three web services at the stand-in services on this
    ''' machine, and the SOAP clients take their addresses from My.Settings.
    ''' </summary>
    <Fact>
    Public Sub WebServicesAreSetToThisMachine()
        Dim config As Global.System.Configuration.Configuration = Global.System.Configuration.ConfigurationManager.OpenExeConfiguration(IO.Path.Combine(Folder, "RowProGUI.exe"))
        Dim section As Global.System.Configuration.ClientSettingsSection = CType(config.GetSectionGroup("applicationSettings").Sections("RowPro.GUI.My.MySettings"), Global.System.Configuration.ClientSettingsSection)
        Dim names As String() = {"RPEngine_SessionServer_SessionServer", "RPEngine_License_LicenseService", "RPEngine_SolvoNix_RowFile"}
        For Each name As String In names
            Dim url As New Uri(section.Settings.Get(name).Value.ValueXml.InnerText)
            Assert.Equal("127.0.0.1", url.Host)
            Assert.Equal("/" & name.Split("_"c).Last() & ".asmx", url.AbsolutePath)
        Next
        Dim settings As Object = Gui.GetType("RowPro.GUI.My.MySettings").GetProperty("Default").GetValue(Nothing, Nothing)
        Dim clients As Object() = {Activator.CreateInstance(Gui.GetType("com_solvonixwww.SessionServer")), New License.LicenseService(), New SolvoNix.RowFile()}
        Assert.Equal(names.Select(Function(n) CStr(settings.GetType().GetProperty(n).GetValue(settings, Nothing))),
                     clients.Select(Function(c) CType(c, Web.Services.Protocols.SoapHttpClientProtocol).Url))
    End Sub

End Class
