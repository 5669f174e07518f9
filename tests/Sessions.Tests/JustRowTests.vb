Imports System.Data
Imports System.Windows.Forms
Imports RowPro.GUI
Imports Rowpro.Realtime.Interop

''' <summary>
''' Just Row, the free row the program runs at its start and after every session, and Stop Row on
''' the main window's toolbar, which ends the row that is running.
''' </summary>
Public Class JustRowTests

    Public Sub New()
        Program.Start()
    End Sub

    ''' <summary>
    ''' Stop Row ends the Just Row with its prompt, and Just Row starts again. The unlicensed copy's
    ''' prompt says the row cannot be saved; the save that a licence allows is called directly
    ''' while the prompt is up, as the prompt's code does after it closes.
    ''' </summary>
    <Fact>
    Public Sub StopRowEndsJustRowWithTheSavePromptAndJustRowRunsAgain()
        Dim id As Integer = NewUser("Ann", "Lee").UserID
        JustRowSession.GetInstance().RunJustRow()
        Dim first As SessionM = JustRowSession.GetInstance().StartSession
        Pump(Function() CType(first.GetPlaylist()(0), SegmentM).GetResults(0).Distance > 100)

        Dim rowed As SegmentM.SegmentResults = Nothing
        Using dialogs As New Dialogs(
            Function(f As Form)
                If TypeOf f IsNot frmPrompt Then Return False
                rowed = CType(first.GetPlaylist()(0), SegmentM).GetResults(0)
                JustRowSession.GetInstance().UserID = id
                Session.UserID = id
                Session.RowID = JustRowSession.GetInstance().CreateRow()
                Session.SaveRow(first, 0, 0, True, User.Fullname(), False)
                Click(f, "btnOK")
                Return True
            End Function)
            Field(Of ToolStripButton)(Main, "tsbStopRow").PerformClick()
            Pump(Function() dialogs.Done AndAlso JustRowSession.GetInstance().StartSession IsNot first)
            Assert.StartsWith("Just Row Session", dialogs.Texts(0))
            Assert.Contains("Just Row | Completed", dialogs.Texts(0))
            Assert.Contains("this row cannot be saved to a log.  Please purchase a RowPro license.", dialogs.Texts(0))
        End Using

        Dim row As DataRow = Db.GetDataSet(New DataSet, "SELECT Row.* FROM [Row] INNER JOIN UserRow ON Row.RowID = UserRow.RowID WHERE UserRow.UserID = " & id).Tables(0).Rows(0)
        Assert.InRange(rowed.Distance, 100, 614)
        Assert.Equal(Math.Round(rowed.Distance), CDbl(row("TotalDistance")))
        Assert.Equal(CLng(rowed.StrokeList.Count), Db.GetTableCount("Stroke", " WHERE RowID = " & CStr(row("RowID"))))
        Assert.Equal(1L, Db.GetTableCount("Split", " WHERE RowID = " & CStr(row("RowID"))))
        Pump(Function() JustRowSession.GetInstance().StartSession.IsRunning())
    End Sub

    ''' <summary>
    ''' The Just Row rows on while a dialog holds the main window (About, from the Help menu): the
    ''' engine hands on its strokes through the dialog's message loop.
    ''' </summary>
    <Fact>
    Public Sub JustRowRowsOnWhileADialogIsOpen()
        JustRowSession.GetInstance().RunJustRow()
        Dim row As SessionM = JustRowSession.GetInstance().StartSession
        Dim rowed As Func(Of Double) = Function() CType(row.GetPlaylist()(0), SegmentM).GetResults(0).Distance
        Using dialogs As New Dialogs(
            Function(f As Form)
                If TypeOf f IsNot frmAbout Then Return False
                Dim before As Double = rowed()
                Pump(Function() rowed() > before + 100)
                Click(f, "btnOK")
                Return True
            End Function)
            Field(Of ToolStripMenuItem)(Main, "tsmAboutRowPro").PerformClick()
            Assert.True(dialogs.Done)
        End Using
    End Sub

End Class
