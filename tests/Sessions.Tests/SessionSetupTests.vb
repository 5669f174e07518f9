Imports System.Windows.Forms
Imports RowPro.GUI
Imports Rowpro.Realtime.Interop
Imports System.Data

''' <summary>
''' Session Setup (frmSS) opened from the main window's toolbar during a Just Row: a session chosen
''' there is rowed by the stand-in's PM from the sample stroke file, its results reach the user's
''' rowing log through clsSessionA, and Just Row runs again afterwards.
''' </summary>
Public Class SessionSetupTests

    Public Sub New()
        Program.Start()
    End Sub

    ''' <summary>The session screen as the toolbar opened it.</summary>
    Private screen As frmSS

    ''' <summary>Session Setup from the toolbar, with the dialogs answered by the handlers.</summary>
    Private Function SessionSetup(ByVal choose As Action(Of frmSS), ParamArray more() As Func(Of Form, Boolean)) As Dialogs
        Dim answers As New List(Of Func(Of Form, Boolean))
        answers.Add(Function(f As Form)
                        If TypeOf f IsNot frmSS Then Return False
                        screen = CType(f, frmSS)
                        ' no warm up or down: the sample file is one 614 m piece
                        Field(Of NumericUpDown)(f, "nudWarmUp").Value = 0
                        Field(Of NumericUpDown)(f, "nudWarmDn").Value = 0
                        choose(CType(f, frmSS))
                        Click(f, "ubtnRow")
                        Return True
                    End Function)
        answers.AddRange(more)
        Dim dialogs As New Dialogs(answers.ToArray())
        JustRowSession.GetInstance().RunJustRow()
        Field(Of ToolStripButton)(Main, "tsbSessionSetup").PerformClick()
        Return dialogs
    End Function

    Private Function MainSession() As SessionM
        Return Field(Of SessionM)(screen, "objMainSession")
    End Function

    Private Function RowOf(ByVal userID As Integer) As DataRow
        Dim ds As DataSet = Db.GetDataSet(New DataSet, "SELECT Row.* FROM [Row] INNER JOIN UserRow ON Row.RowID = UserRow.RowID WHERE UserRow.UserID = " & userID)
        Return ds.Tables(0).Rows.Cast(Of DataRow).Single()
    End Function

    <Fact>
    Public Sub SetPieceIsRowedAndLogged()
        Dim id As Integer = NewUser("Ann", "Lee")
        Using dialogs As Dialogs = SessionSetup(
            Sub(ss)
                SelectItem(Field(Of ListView)(ss, "LsvSession"), "500m")
                Field(Of RadioButton)(ss, "ubtnWorkout").Checked = True
            End Sub,
            Dialogs.Press("OK"), Dialogs.Press("OK"), Dialogs.Press("OK"))
            Pump(Function() dialogs.Done)
            Assert.Contains("Start Main Row", dialogs.Texts(1))
            Assert.Contains("Session Finished", dialogs.Texts(3))
        End Using

        Dim row As DataRow = RowOf(id)
        Assert.Equal("500m", row("Format"))
        Assert.InRange(CDbl(row("TotalDistance")), 500, 520)
        Assert.Equal(5L, Db.GetTableCount("Split", " WHERE RowID = " & CStr(row("RowID")) & " AND SplitTypeID = 1"))
        Pump(Function() JustRowSession.GetInstance().StartSession.IsRunning())
    End Sub

    ''' <summary>Stop Row during a set piece ends it as stopped; what was rowed is logged.</summary>
    <Fact>
    Public Sub StopRowStopsTheSetPieceAndLogsWhatWasRowed()
        Dim id As Integer = NewUser("Ann", "Lee")
        Dim rowed As Double
        Using dialogs As Dialogs = SessionSetup(
            Sub(ss) SelectItem(Field(Of ListView)(ss, "LsvSession"), "500m"),
            Dialogs.Press("OK"),
            Function(f As Form)
                rowed = CType(MainSession.GetPlaylist()(0), SegmentM).GetResults(0).Distance
                Click(f, "btnOK")
                Return True
            End Function)
            Pump(Function() MainSession() IsNot Nothing AndAlso MainSession.IsRunning() AndAlso CType(MainSession.GetPlaylist()(0), SegmentM).GetResults(0).Distance > 200)
            Field(Of ToolStripButton)(Main, "tsbStopRow").PerformClick()
            Pump(Function() dialogs.Done)
            Assert.StartsWith("Session Stopped", dialogs.Texts(2))
            Assert.Contains("Your rowing Session has been stopped.", dialogs.Texts(2))
            Assert.Contains("Main Row | Stopped", dialogs.Texts(2))
        End Using

        Dim row As DataRow = RowOf(id)
        Assert.InRange(rowed, 200, 300)
        Assert.Equal(Math.Round(rowed), CDbl(row("TotalDistance")))
        Pump(Function() JustRowSession.GetInstance().StartSession.IsRunning())
    End Sub

End Class
