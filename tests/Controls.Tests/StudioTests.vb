Imports System.Drawing
Imports System.Reflection
Imports RowPro.GUI

''' <summary>
''' The custom row and pace boat studios as a user takes them: values typed into their grids are
''' saved and shown again, the work levels keep their colours from visit to visit, and the rower
''' studio's Cancel on a theme leaves the user's own look.
''' </summary>
Public Class StudioTests

    Public Sub New()
        Host.Start()
    End Sub

    ''' <summary>The editor a grid shows over its current cell.</summary>
    Private Shared Function Editor(Of T As Control)(ByVal grid As DataGrid) As T
        Return Descendants(grid).OfType(Of T).First(Function(c) c.Visible)
    End Function

    ''' <summary>Whether the grid draws this cell on screen: text (dark) on its background (light).</summary>
    Private Shared Function Drawn(ByVal grid As DataGrid, ByVal row As Integer, ByVal column As Integer) As Boolean
        grid.Refresh()
        Dim cell As Rectangle = grid.RectangleToScreen(grid.GetCellBounds(row, column))
        Using shot As New Bitmap(cell.Width, cell.Height), g As Graphics = Graphics.FromImage(shot)
            g.CopyFromScreen(cell.Location, Point.Empty, cell.Size)
            Dim shades As New List(Of Single)
            For x As Integer = 0 To cell.Width - 1
                For y As Integer = 0 To cell.Height - 1
                    shades.Add(shot.GetPixel(x, y).GetBrightness())
                Next
            Next
            Return shades.Min() < 0.4 AndAlso shades.Max() > 0.8
        End Using
    End Function

    ''' <summary>
    ''' Custom Row Studio, Variable Intervals: three intervals, each with its distance and target
    ''' level typed into the grid, are saved as typed, and the studio shows them again.
    ''' </summary>
    <Fact>
    Public Sub VariableIntervalsAreSavedAndShownAsTyped()
        NewUser("Ann", "Lee")
        Dim levels() As Integer = {3, 7, 5}
        Dim metres() As Integer = {1500, 2000, 750}
        Using studio As New frmCustomSessionStudio
            studio.Show()
            Field(Of TextBox)(studio, "TxtName").Text = "Ladder"
            Field(Of TabControl)(studio, "TabSessionType").SelectedIndex = 2
            Dim grid As DataGrid = Field(Of DataGrid)(studio, "DGrIntervals")
            grid.CurrentCell = New DataGridCell(0, 0)
            Click(studio, "BtnRemove")
            For row As Integer = 0 To 2
                grid.CurrentCell = New DataGridCell(row, 1)
                Editor(Of ComboBox)(grid).SelectedValue = levels(row)
                grid.CurrentCell = New DataGridCell(row, 2)
                Editor(Of NumericUpDown)(grid).Value = metres(row)
            Next
            grid.CurrentCell = New DataGridCell(0, 0)
            Click(studio, "btnSave")
        End Using
        Dim session As Integer = Db.GetInteger("SELECT MAX(SessionID) FROM [Session] WHERE Name = 'Ladder'")
        Assert.Equal(3L, Db.GetTableCount("SessionInterval", "WHERE SessionID = " & session & " AND IntervalType = 1"))
        For row As Integer = 0 To 2
            Assert.Equal(1L, Db.GetTableCount("SessionInterval", "WHERE SessionID = " & session & " AND IntervalType = 1 AND IntervalNo = " & row + 1 & " AND Duration = " & metres(row) & " AND Level = " & levels(row)))
        Next

        Using studio As New frmCustomSessionStudio
            SetField(studio, "gvintSessionId", session)
            studio.Show()
            Application.DoEvents()
            Dim grid As DataGrid = Field(Of DataGrid)(studio, "DGrIntervals")
            Assert.Equal({"Steady", "Maximum", "Hard"}, {grid(0, 1), grid(1, 1), grid(2, 1)})
            Assert.Equal({"1500", "2000", "750"}, {grid(0, 2), grid(1, 2), grid(2, 2)})
            Assert.True(Drawn(grid, 1, 1) AndAlso Drawn(grid, 1, 2))
        End Using
    End Sub

    ''' <summary>
    ''' Custom Row Studio, Just Row: with the pace type changed to watts, the target pace (the
    ''' default 2:35/500m) is saved converted, as 2.8 / 0.31^3 = 94 W.
    ''' </summary>
    <Fact>
    Public Sub JustRowPaceIsSavedInThePaceTypeChosen()
        NewUser("Ann", "Lee")
        Using studio As New frmCustomSessionStudio
            studio.Show()
            Field(Of TextBox)(studio, "TxtName").Text = "Steady"
            Field(Of RadioButton)(studio, "OptWatts").Checked = True
            Click(studio, "btnSave")
        End Using
        Dim session As Integer = Db.GetInteger("SELECT MAX(SessionID) FROM [Session] WHERE Name = 'Steady'")
        Assert.Equal(2, Db.GetInteger("SELECT PaceTypeID FROM [Session] WHERE SessionID = " & session))
        Assert.Equal(94, Db.GetInteger("SELECT Pace FROM SessionWorkLevel WHERE SessionID = " & session & " AND WorkLevelID = 2"))
    End Sub

    ''' <summary>
    ''' Pace Boat Studio, Advanced: the paces and rates typed into the splits grid are saved, and
    ''' the studio shows them again.
    ''' </summary>
    <Fact>
    Public Sub AdvancedSplitsAreSavedAndShownAsTyped()
        NewUser("Ann", "Lee")
        Using studio As New frmPaceBoatStudio
            studio.Show()
            Field(Of TextBox)(studio, "TxtName").Text = "Negative"
            Field(Of TabControl)(studio, "TabBoatType").SelectedIndex = 2
            Dim grid As DataGrid = Field(Of DataGrid)(studio, "DGrSplits")
            grid.CurrentCell = New DataGridCell(0, 2)
            Editor(Of DataGridPacePicker)(grid).Time = 125
            grid.CurrentCell = New DataGridCell(0, 3)
            Editor(Of NumericUpDown)(grid).Value = 22
            grid.CurrentCell = New DataGridCell(3, 2)
            Editor(Of DataGridPacePicker)(grid).Time = 105
            grid.CurrentCell = New DataGridCell(3, 3)
            Editor(Of NumericUpDown)(grid).Value = 34
            grid.CurrentCell = New DataGridCell(0, 0)
            Click(studio, "btnSave")
        End Using
        Dim boat As Integer = Db.GetInteger("SELECT MAX(BoatID) FROM Boat WHERE Name = 'Negative'")
        Assert.Equal(1L, Db.GetTableCount("BoatSplit", "WHERE BoatID = " & boat & " AND SplitNo = 1 AND Pace = 125 AND SPM = 22"))
        Assert.Equal(1L, Db.GetTableCount("BoatSplit", "WHERE BoatID = " & boat & " AND SplitNo = 4 AND Pace = 105 AND SPM = 34"))

        Using studio As New frmPaceBoatStudio
            SetField(studio, "gvintBoatId", boat)
            studio.Show()
            Application.DoEvents()
            Dim grid As DataGrid = Field(Of DataGrid)(studio, "DGrSplits")
            Assert.Equal({"2:05.00", "22", "1:45.00", "34"}, {grid(0, 2), grid(0, 3), grid(3, 2), grid(3, 3)})
            Assert.True(Drawn(grid, 3, 2) AndAlso Drawn(grid, 3, 3))
        End Using
    End Sub

    ''' <summary>
    ''' Custom Row Studio, Time, Variable Intervals: makes a session with this name, clicks the first
    ''' rest's minutes (2:00) in the grid's picker, as its window gets it, gives the picker this input,
    ''' moves on and saves. An exception RowPro would report fails the test; returns the newest session.
    ''' </summary>
    Private Shared Function SaveRest(ByVal name As String, ByVal input As Action(Of DateTimePicker)) As Integer
        NewUser("Ann", "Lee")
        Dim failures As New List(Of String)
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) failures.Add(e.Exception.ToString())
        AddHandler Application.ThreadException, onError
        Using studio As New frmCustomSessionStudio
            studio.Show()
            Field(Of TextBox)(studio, "TxtName").Text = name
            Field(Of RadioButton)(studio, "OptTime").Checked = True
            Field(Of TabControl)(studio, "TabSessionType").SelectedIndex = 2
            Dim grid As DataGrid = Field(Of DataGrid)(studio, "DGrIntervals")
            grid.CurrentCell = New DataGridCell(0, 4)
            Dim picker As DateTimePicker = Editor(Of DateTimePicker)(grid)
            picker.Refresh()
            Dim minutes As New IntPtr(picker.Height \ 2 << 16 Or 4)
            For Each m As Message In {Message.Create(picker.Handle, &H201, New IntPtr(1), minutes), Message.Create(picker.Handle, &H202, IntPtr.Zero, minutes)}
                picker.WindowTarget.OnMessage(m)
            Next
            input(picker)
            grid.CurrentCell = New DataGridCell(0, 0)
            Click(studio, "btnSave")
        End Using
        RemoveHandler Application.ThreadException, onError
        Assert.Empty(failures)
        Return Db.GetInteger("SELECT MAX(SessionID) FROM [Session]")
    End Function

    ''' <summary>The first rest's seconds as the session stores them.</summary>
    Private Shared Function FirstRest(ByVal session As Integer) As Integer
        Dim params As RowPro.Database.clsDatabase.typParameters() = Nothing
        Db.AddParameterToArray(params, "@SessionID", session, Data.OleDb.OleDbType.Integer)
        Return Db.GetInteger("SELECT Duration FROM SessionInterval WHERE SessionID = @SessionID AND IntervalType = 0 AND IntervalNo = 1", params)
    End Function

    ''' <summary>
    ''' 0 typed into the minutes of a rest (2:00) leaves it at 0:20, the nearest end of the grid's
    ''' 0:20-83:20, as Windows' picker does; RowPro goes on, and the rest is saved and shown again.
    ''' </summary>
    <Fact>
    Public Sub RestTypedBelowTheGridRangeStaysWithinIt()
        Dim session As Integer = SaveRest("Short rests", Sub(picker) picker.WindowTarget.OnMessage(Message.Create(picker.Handle, &H102, New IntPtr(AscW("0"c)), IntPtr.Zero)))
        Assert.Equal(20, FirstRest(session))

        Using studio As New frmCustomSessionStudio
            SetField(studio, "gvintSessionId", session)
            studio.Show()
            Application.DoEvents()
            Assert.Equal("0:20", Field(Of DataGrid)(studio, "DGrIntervals")(0, 4))
        End Using
    End Sub

    ''' <summary>
    ''' The picker's down button held on a rest's minutes (2:00) for a second and a half steps it from
    ''' its timer and stops at 0:20, the grid's nearest end; RowPro goes on, and the rest is saved so.
    ''' </summary>
    <Fact>
    Public Sub RestHeldDownStopsAtTheGridRangesEnd()
        Dim session As Integer = SaveRest("Held rests", Sub(picker)
                                                            Dim down As New IntPtr((picker.Height - 3) << 16 Or (picker.Width - 5))
                                                            picker.WindowTarget.OnMessage(Message.Create(picker.Handle, &H201, New IntPtr(1), down))
                                                            Dim held As Stopwatch = Stopwatch.StartNew()
                                                            Pump(Function() held.ElapsedMilliseconds > 1500)
                                                            picker.WindowTarget.OnMessage(Message.Create(picker.Handle, &H202, IntPtr.Zero, down))
                                                        End Sub)
        Assert.Equal(20, FirstRest(session))
    End Sub

    ''' <summary>
    ''' The work levels' colours the studio shows on a first visit are those it shows on the next.
    ''' </summary>
    <Fact>
    Public Sub WorkLevelColoursStayOverTwoVisits()
        NewUser("Ann", "Lee")
        Dim seen As New List(Of Integer())
        For visit As Integer = 1 To 2
            Using studio As New frmCustomSessionStudio
                studio.Show()
                seen.Add(Enumerable.Range(0, 8).Select(Function(i) Field(Of Label)(studio, "LblLevel" & i).BackColor.ToArgb()).ToArray())
            End Using
        Next
        Assert.Equal(seen(0), seen(1))
    End Sub

    ''' <summary>
    ''' Rower Studio opened on a theme, as the theme list opens it: Cancel leaves the user's own look
    ''' (its row and colours) as it was.
    ''' </summary>
    <Fact>
    Public Sub CancellingAThemeLeavesTheUsersLook()
        Dim user As User = NewUser("Ann", "Lee")
        Dim theme As New VisualTheme(0)
        theme.Description = "Blues"
        theme.Visual.Hair = Color.Blue.ToArgb()
        theme.Save()
        Dim look As Integer = user.Visual.VisualId
        Dim hair As Long = user.Visual.Hair
        Using dialogs As New Dialogs(Dialogs.Press("Cancel"))
            Call New frmRowerStudio().ShowTheme(theme.VisualThemeID)
            Assert.True(dialogs.Done)
        End Using
        Assert.Equal(look, user.Visual.VisualId)
        Assert.Equal(hair, user.Visual.Hair)
    End Sub

End Class
