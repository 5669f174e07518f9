Imports System.Data
Imports System.Windows.Forms
Imports RowPro.GUI
Imports Rowpro.Realtime.Interop

''' <summary>
''' The ergs of a venue: the stand-in's PMs are the sample stroke file (erg 1, a PM3) and a steady
''' 2:00/500m row (erg 2, a PM4). The unlicensed copy may use 16 ergs.
''' </summary>
Public Class VenueTests

    Public Sub New()
        Program.Start(Folder & "sample_strokes.csv" & IO.Path.PathSeparator & SteadyRow(5, "430000002", "PM4"))
    End Sub

    Private Shared Function Lane(ByVal layout As frmErgFloorPlan, ByVal name As String) As Label
        Return CType(layout.Controls.Find(name, True).Single(), Label)
    End Function

    ''' <summary>
    ''' Indoor Rower Layout from the main window's menu: Start numbers the PMs it finds, OK saves
    ''' them as the layout and sets multi-erg mode (Mode offers Multi Erg), and Just Row runs again
    ''' on the ergs.
    ''' </summary>
    <Fact>
    Public Sub IndoorRowerLayoutNumbersTheErgsAndSavesThem()
        JustRowSession.GetInstance().RunJustRow()
        Dim lanes As New List(Of String)
        Dim tips As New List(Of String)
        Using dialogs As New Dialogs(
            Function(f As Form)
                Dim layout As frmErgFloorPlan = TryCast(f, frmErgFloorPlan)
                If layout Is Nothing Then Return False
                Click(f, "btnStart")
                Pump(Function() Lane(layout, "lblSerialNo2").Text <> "")
                For erg As Integer = 1 To 2
                    lanes.Add(Lane(layout, "lblErgNo" & erg).Text & " " & Lane(layout, "lblPMType" & erg).Text & " " & Lane(layout, "lblSerialNo" & erg).Text)
                    tips.Add(Field(Of ToolTip)(f, "tipErgFloorPlan").GetToolTip(Lane(layout, "lblStatus" & erg)))
                Next
                Click(f, "btnOK")
                Return True
            End Function)
            Field(Of ToolStripMenuItem)(Main, "tsmIndoorRowerLayout").PerformClick()
            Assert.True(dialogs.Done)
            Assert.Contains("Maximum Ergs | 16", dialogs.Texts(0))
        End Using

        Assert.Equal({"1 PM3 430000001", "2 PM4 430000002"}, lanes)
        Assert.Equal({"Ready", "Ready"}, tips)
        Dim saved As DataTable = Db.GetDataSet(New DataSet, "SELECT ErgNo, PMType, SerialNo FROM ErgAssignment ORDER BY ErgNo").Tables(0)
        Assert.Equal({"1 PM3 430000001", "2 PM4 430000002"}, saved.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
        Assert.Equal("MultiErg", CType(Globals("Config"), clsConfig).StartUpMode)
        Assert.True(Field(Of ToolStripMenuItem)(Main, "tsmMultiErg").Enabled)
        Pump(Function() JustRowSession.GetInstance().StartSession IsNot Nothing AndAlso JustRowSession.GetInstance().StartSession.IsRunning())
    End Sub

    ''' <summary>The layout as Indoor Rower Layout's OK saves it, in multi-erg mode.</summary>
    Private Sub TwoErgs()
        Dim config As clsConfig = CType(Globals("Config"), clsConfig)
        config.ErgFloorPlan.SaveAssignments(config.ActiveRowerLayout, New ArrayList From {
            New clsErgAssignment(1, "1", "PM3", "430000001", ""), New clsErgAssignment(2, "2", "PM4", "430000002", "")})
        Main.SetMode(frmMain.ErgMode.MultiErg)
        JustRowSession.GetInstance().RunJustRow()
    End Sub

    ''' <summary>
    ''' A venue race over 500 m made in Session Setup, one sculler on each of the two ergs of the
    ''' layout: Create Venue Race, Save (the saved box over the form, whose theme boxes repaint),
    ''' back to the list, Row; the race, each crew and each erg reach the race log; erg 2's steady
    ''' 2:00/500m beats the sample's 2:07. Delete then takes it off the list.
    ''' </summary>
    <Fact>
    Public Sub VenueRaceIsSavedRowedAcrossTheErgsLoggedAndDeleted()
        TwoErgs()

        Dim ergRows As Integer
        Using dialogs As New Dialogs(
            Function(f As Form)
                If TypeOf f IsNot frmSS Then Return False
                Assert.True(Field(Of RadioButton)(f, "ubtnVenue").Checked)
                Click(f, "ubtnQuickRace")
                ' the layout opened again from here lists its ergs once
                Click(f, "btnErgAssignment")
                ergRows = Field(Of ListView)(f, "lsvErgSetup").Items.Count
                Field(Of TextBox)(f, "txtVRName").Text = "Club race"
                Field(Of NumericUpDown)(f, "nudVRDurationDistance").Value = 500
                Assert.Equal(2, Field(Of ComboBox)(f, "comVRErgs").SelectedItem)
                Click(f, "btnSaveVenueRace")
                Click(f, "ubtnQuickRace")
                SelectItem(Field(Of ListView)(f, "LsvSession"), "Club race")
                Click(f, "ubtnRow")
                Return True
            End Function,
            Function(f As Form)
                Dim layout As frmErgFloorPlan = TryCast(f, frmErgFloorPlan)
                If layout Is Nothing Then Return False
                Click(f, "btnStart")
                Pump(Function() Lane(layout, "lblSerialNo2").Text <> "")
                Click(f, "btnOK")
                Return True
            End Function,
            Dialogs.Press("OK"),
            Dialogs.Press("OK"))
            Field(Of ToolStripButton)(Main, "tsbSessionSetup").PerformClick()
            Pump(Function() dialogs.Done)
            Assert.Contains("You have saved the Venue Race 'Club race' and may use it at a later date.", dialogs.Texts(2))
            Assert.Contains("Your Venue Race session has finished.", dialogs.Texts(3))
        End Using
        Assert.Equal(2, ergRows)

        Assert.Equal("Club race", Db.GetDataSet(New DataSet, "SELECT Description FROM Race ").Tables(0).Rows(0)(0))
        Dim rows As Dictionary(Of String, DataRow) = Db.GetDataSet(New DataSet, "SELECT Row.* FROM [Row] INNER JOIN RaceRow ON Row.RowID = RaceRow.RowID").Tables(0).Rows.Cast(Of DataRow).ToDictionary(Function(r) CStr(r("Name")))
        Assert.Equal({"Crew A", "Crew B", "Erg No 1", "Erg No 2"}, rows.Keys.OrderBy(Function(k) k))
        Assert.All(rows.Values, Sub(r) Assert.Equal("500m/2/1x", r("Format")))
        Assert.Equal(rows("Crew A")("TotalTime"), rows("Erg No 1")("TotalTime"))
        Assert.InRange(CDbl(rows("Erg No 1")("TotalTime")), 126000, 129000)
        Assert.InRange(CDbl(rows("Erg No 2")("TotalTime")), 120000, 123000)
        ' each erg stops on the race's length, as the race log's places need
        Assert.Equal(500.0, CDbl(rows("Erg No 2")("TotalDistance")))

        Using dialogs As New Dialogs(
            Function(f As Form)
                If TypeOf f IsNot frmSS Then Return False
                SelectItem(Field(Of ListView)(f, "LsvSession"), "Club race")
                Click(f, "ubtnDeleteVenueRace")
                Assert.Empty(Field(Of ListView)(f, "LsvSession").Items)
                Click(f, "ubtnCancel")
                Return True
            End Function,
            Dialogs.Press("OK"))
            Field(Of ToolStripButton)(Main, "tsbSessionSetup").PerformClick()
            Pump(Function() dialogs.Done)
            Assert.Contains("Are you sure you want to delete the Venue Race ""Club race""?", dialogs.Texts(1))
        End Using
        Assert.Equal(0L, Db.GetTableCount("VenueRace", " "))
        Pump(Function() JustRowSession.GetInstance().StartSession IsNot Nothing AndAlso JustRowSession.GetInstance().StartSession.IsRunning())
    End Sub

    ''' <summary>
    ''' A double (2x) on the two ergs, saved and opened again from the list with Edit Venue Race: the
    ''' crew reads 2x, its picture stands by the first seat, and the second seat's row is greyed.
    ''' </summary>
    <Fact>
    Public Sub VenueRaceOpenedWithEditKeepsItsCrew()
        TwoErgs()
        Dim crew As Object = Nothing, pictures As Integer, seat2 As Drawing.Color
        Using dialogs As New Dialogs(
            Function(f As Form)
                If TypeOf f IsNot frmSS Then Return False
                Click(f, "ubtnQuickRace")
                Field(Of TextBox)(f, "txtVRName").Text = "Double"
                Field(Of ComboBox)(f, "comVRCrew").SelectedItem = "2x"
                Click(f, "btnSaveVenueRace")
                Click(f, "ubtnQuickRace")
                SelectItem(Field(Of ListView)(f, "LsvSession"), "Double")
                Click(f, "ubtnEditVenueRace")
                crew = Field(Of ComboBox)(f, "comVRCrew").SelectedItem
                pictures = Field(Of Panel)(f, "pnlCrewGraphic").Controls.Count
                seat2 = Field(Of ListView)(f, "lsvErgSetup").Items(1).SubItems(2).ForeColor
                Click(f, "ubtnCancel")
                Return True
            End Function,
            Dialogs.Press("OK"))
            Field(Of ToolStripButton)(Main, "tsbSessionSetup").PerformClick()
            Pump(Function() dialogs.Done)
        End Using
        Assert.Equal("2x", crew)
        Assert.Equal(1, pictures)
        Assert.Equal(Drawing.Color.White, seat2)
        Pump(Function() JustRowSession.GetInstance().StartSession IsNot Nothing AndAlso JustRowSession.GetInstance().StartSession.IsRunning())
    End Sub

End Class
