''' <summary>
''' Separate small checks, each building its own inputs in memory. One check shows that a broadcast
''' raises MlRuntime's shared LanguageChanged event once. Another shows that RPDecryptV2 throws for
''' a typed string instead of returning. The last shows a real form holding a DataGrid whose level
''' column is a DataGridComboBoxColumnStyle, then sends a double click to a row border and measures
''' the row's new height.
''' </summary>
Public Class MlRuntimeTests
    Private Shared Raised As Integer

    Private Shared Sub OnChanged()
        Raised += 1
    End Sub

    <Fact>
    Public Sub BroadcastRaisesLanguageChanged()
        AddHandler Global.MlRuntime.MlRuntime.LanguageChanged, AddressOf OnChanged
        ' The counter is reset after the handler is attached, so only this broadcast is counted.
        Raised = 0
        Global.MlRuntime.MlRuntime.BroadcastLanguageChanged()
        ' The handler is detached before the assertion, so a failing assertion never leaves it
        ' attached.
        RemoveHandler Global.MlRuntime.MlRuntime.LanguageChanged, AddressOf OnChanged
        Assert.Equal(1, Raised)
    End Sub
End Class

Public Class EldatorTests
    <Fact>
    Public Sub TypedKeyNeverValidates()
        Dim key As New Eldator.regKey(47, Nothing)
        key.LicenseChars = "ABCDEFGHJKLMNPQRSTUVWXYZ23456789"
        ' ThrowsAny passes for any exception type, including derived ones.
        Assert.ThrowsAny(Of Exception)(Function() key.RPDecryptV2("ABCDE-FGHJK-LMNPQ-RSTUV", 1234, 1, 213, 0, 44))
    End Sub
End Class

''' <summary>
''' The level column of the Custom Row Studio's intervals grid, made as the studio makes it (levels
''' list, NullText empty). A double click on a row's lower border in the row headers sizes the row to
''' the lines of its text.
''' </summary>
Public Class LevelColumnTests
    <Theory>
    <InlineData("", 1)>
    <InlineData("Hard" & vbCrLf & "Steady", 2)>
    Public Sub RowBorderDoubleClickSizesTheRowToItsLines(ByVal shown As String, ByVal lines As Integer)
        Dim levels As New System.Data.DataTable("ActiveLevels")
        levels.Columns.Add("WorkLevelID", GetType(Integer))
        levels.Columns.Add("Description")
        levels.Rows.Add(3, "Hard")
        Dim intervals As New System.Data.DataTable("SessionInterval")
        intervals.Columns.Add("ActiveLevel", GetType(Integer))
        ' The interval row holds the id 3, which matches the "Hard" row of levels, while the shown
        ' text comes from the display table.
        intervals.Rows.Add(3)
        Dim display As New System.Data.DataTable("DisplayInterval")
        display.Columns.Add("ActiveLevel")
        display.Rows.Add(shown)

        Using form As New Windows.Forms.Form, grid As New Windows.Forms.DataGrid
            ' The small preferred height of 10 makes the row's growth after the double click easy
            ' to measure.
            Dim style As New Windows.Forms.DataGridTableStyle With {.MappingName = "DisplayInterval", .RowHeaderWidth = 10, .PreferredRowHeight = 10}
            Dim level As New RowPro.GUI.DataGridComboBoxColumnStyle(intervals, levels, 1, 0) With {.MappingName = "ActiveLevel", .Width = 60, .NullText = String.Empty}
            style.GridColumnStyles.Add(level)
            grid.TableStyles.Add(style)
            grid.Dock = Windows.Forms.DockStyle.Fill
            form.Controls.Add(grid)
            form.Show()
            grid.DataSource = display
            Dim row As Drawing.Rectangle = grid.GetCellBounds(0, 0)

            ' The handler is called directly with Clicks = 2, at 5 pixels left of the first cell
            ' (inside the 10-pixel row header) and on the row's bottom pixel.
            Invoke(grid, "OnMouseDown", New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 2, row.Left - 5, row.Bottom - 1, 0))

            ' If Font.Height were 13, the two-line text would give 2 * 13 + 1 = 27, and the empty
            ' text would give one line, 14.
            Assert.Equal(lines * grid.Font.Height + 1, grid.GetCellBounds(0, 0).Height)
        End Using
    End Sub
End Class
