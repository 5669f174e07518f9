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
    ''' them as the layout and sets multi-erg mode, and Just Row runs again on the ergs.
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
        Pump(Function() JustRowSession.GetInstance().StartSession IsNot Nothing AndAlso JustRowSession.GetInstance().StartSession.IsRunning())
    End Sub

End Class
