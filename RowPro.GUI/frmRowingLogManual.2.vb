''' <summary>
''' Lets the user enter a manually recorded rowing session (date, event type, total time, distance,
''' pace, calories, warm-up and warm-down distances, and a grid of splits) and saves it to the
''' database in one transaction. Numeric text boxes accept only digits, keep their raw integer in
''' Tag and show a formatted value in Text. Leaving a time or distance box re-checks whether saving
''' is allowed and, until the user edits a pace box, recalculates the average pace from time and
''' distance. Splits live in two parallel tables in gvobjSplitsDS: DisplaySplit, which the grid
''' shows, and Split, which holds numeric seconds and is what gets saved. Every grid button edits
''' both tables at the same row index, so their rows must stay in the same order and count.
''' </summary>
Public Class frmRowingLogManual
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Holds the DisplaySplit and Split tables created in Load; both must exist before SetupSplits
    ''' binds the grid.
    ''' </summary>
    Private gvobjSplitsDS As New DataSet   'dataset used within the form for the splits
    ''' <summary>
    ''' Supplies the 0 and 5000 second bounds passed to the time and pace column editors in
    ''' SetupSplits.
    ''' </summary>
    Dim formula As New clsFormula  'used for creating datetime variables for the datagrid

    ''' <summary>
    ''' True once any pace box's text has changed; while it stays True, EnableAdd stops overwriting
    ''' the pace boxes with a calculated value.
    ''' </summary>
    Private gvboolManualPace As Boolean = False

    Private Sub frmRowingLogManual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim datsEventTypes As New DataSet
        Dim db As New clsDatabase

        dtpRowDate.Value = Now

        ' Event types are read in ID order and comType then defaults to the first entry, so the
        ' table needs at least one row.
        datsEventTypes = db.GetDataSet(datsEventTypes, "SELECT EventTypeID, Description FROM EventType ORDER BY EventTypeID")
        Me.Icon = GetIcon()

        comType.DataSource = datsEventTypes.Tables(0)
        comType.DisplayMember = "Description"
        comType.ValueMember = "EventTypeID"
        comType.SelectedIndex = 0

        dtpRowDate.Select()

        'setup the display table and split table for the datagrid
        Dim newTable As DataTable
        ' DisplaySplit is what the grid shows; its Time and Pace columns are text such as "2:00".
        newTable = New DataTable("DisplaySplit")
        newTable.Columns.Add(New DataColumn("SplitNo", System.Type.GetType("System.Int32")))
        newTable.Columns.Add(New DataColumn("Time", System.Type.GetType("System.String")))
        newTable.Columns.Add(New DataColumn("Distance", System.Type.GetType("System.Int32")))
        newTable.Columns.Add(New DataColumn("StrokeRate", System.Type.GetType("System.Int32")))
        newTable.Columns.Add(New DataColumn("Pace", System.Type.GetType("System.String")))
        newTable.Columns.Add(New DataColumn("HR", System.Type.GetType("System.Int32")))
        gvobjSplitsDS.Tables.Add(newTable)

        ' Split has the same columns but stores Time and Pace as integer seconds; btnAdd_Click
        ' saves from this table, and row i here pairs with row i in DisplaySplit.
        newTable = New DataTable("Split")
        newTable.Columns.Add(New DataColumn("SplitNo", System.Type.GetType("System.Int32")))
        newTable.Columns.Add(New DataColumn("Time", System.Type.GetType("System.Int32")))
        newTable.Columns.Add(New DataColumn("Distance", System.Type.GetType("System.Int32")))
        newTable.Columns.Add(New DataColumn("StrokeRate", System.Type.GetType("System.Int32")))
        newTable.Columns.Add(New DataColumn("Pace", System.Type.GetType("System.Int32")))
        newTable.Columns.Add(New DataColumn("HR", System.Type.GetType("System.Int32")))
        gvobjSplitsDS.Tables.Add(newTable)

        ' Runs after both tables are added because its column styles reference Split and the grid
        ' binds to DisplaySplit.
        SetupSplits()

        ' Clears any flag raised by pace text set before this point, so the first valid entry of
        ' time and distance fills in the pace.
        gvboolManualPace = False

    End Sub

    ''' <summary>
    ''' Writes the session, its link to the current user, the warm-up and warm-down rows and every
    ''' split inside one transaction; any failure rolls all of it back and the exception is rethrown
    ''' to the caller.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        Dim cmdInsert As OleDb.OleDbCommand
        Dim dblPace As Decimal
        Dim trnInsert As OleDb.OleDbTransaction
        Dim clsPace As New clsPace
        Dim dr As DataRow

        Dim conManualRow As New OleDb.OleDbConnection(DBConnectionString)

        ' The key is fetched before the connection opens and is reused for the session row, the
        ' user link and every split.
        Dim lngKey As Integer = db.GetNextID("Row", "RowID")

        Try
        conManualRow.Open()
        trnInsert = conManualRow.BeginTransaction(IsolationLevel.ReadCommitted)

        cmdInsert = New OleDb.OleDbCommand(db.sqlCreateManualRow, conManualRow) 'insert into row table
        cmdInsert.Transaction = trnInsert
        cmdInsert.Parameters.Clear()
        cmdInsert.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = lngKey
        cmdInsert.Parameters.Add("@RowerTypeID", OleDb.OleDbType.Numeric).Value = 1
        cmdInsert.Parameters.Add("@SessionOriginID", OleDb.OleDbType.Numeric).Value = conSessionOrigin.Manual
        cmdInsert.Parameters.Add("@EventTypeID", OleDb.OleDbType.Numeric).Value = CInt(comType.SelectedValue)
        ' The date is passed as "dd MMM yyyy" text, which drops the time of day picked up from Now
        ' in Load.
        cmdInsert.Parameters.Add("@RowDate", OleDb.OleDbType.Date).Value = Format(dtpRowDate.Value, "dd MMM yyyy")
        ' Distance and calories come from Tag, the raw integer stored by FormatNumericControl, not
        ' from the comma-formatted Text.
        cmdInsert.Parameters.Add("@TotalDistance", OleDb.OleDbType.Double).Value = CInt(txtMetres.Tag)
        ' Total time is stored in thousandths of a second: 1:02:03.4 gives 3723.4 × 1000 =
        ' 3723400.
        cmdInsert.Parameters.Add("@TotalTime", OleDb.OleDbType.Double).Value = GetTotalTime() * 1000

        ' Average pace as seconds per metre: boxes 2, 00, 0 give (120 + 0 + 0) / 500 = 0.24. The
        ' "0" prefix makes an empty box read as zero.
        dblPace = ((CType("0" & txtPaceM.Text, Decimal) * 60) + CType("0" & txtPaceSS.Text, Decimal) + (CType("0" & txtPaceD.Text, Decimal) / 10)) / 500
        cmdInsert.Parameters.Add("@AveragePace", OleDb.OleDbType.Double).Value = dblPace
        ' The watts conversion works in seconds per 500 m, so the per-metre pace is multiplied
        ' back by 500.
        cmdInsert.Parameters.Add("@AverageWatts", OleDb.OleDbType.Double).Value = clsPace.ConvertPace(dblPace * 500, clsPace.Watts, clsPace.per500m)
        cmdInsert.Parameters.Add("@TotalCalories", OleDb.OleDbType.Double).Value = CInt(txtCalories.Tag)
        cmdInsert.Parameters.Add("@Format", OleDb.OleDbType.VarChar, 20).Value = TxtFormat.Text
        cmdInsert.Parameters.Add("@UserID", OleDb.OleDbType.Numeric).Value = clsUser.UserID
        cmdInsert.ExecuteNonQuery()

        cmdInsert.CommandText = db.sqlCreateUserRow
        cmdInsert.Parameters.Clear()
        cmdInsert.Parameters.Add("@UserID", OleDb.OleDbType.Numeric).Value = clsUser.UserID
        cmdInsert.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = lngKey
        cmdInsert.ExecuteNonQuery()

        ' One split command is reused from here on: its parameters are added once, and only their
        ' values change for the warm-down and each active split.
        cmdInsert.CommandText = db.sqlCreateSplit
        cmdInsert.Parameters.Clear()
        cmdInsert.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = lngKey
        ' The warm-up is stored with SplitID 0 and only a distance; the warm-down below uses
        ' SplitID -1, so neither collides with active splits numbered from 1.
        cmdInsert.Parameters.Add("@SplitID", OleDb.OleDbType.Numeric).Value = 0
        cmdInsert.Parameters.Add("@SplitTypeID", OleDb.OleDbType.Numeric).Value = 2
        cmdInsert.Parameters.Add("@Time", OleDb.OleDbType.Numeric).Value = 0
        cmdInsert.Parameters.Add("@Distance", OleDb.OleDbType.Double).Value = CInt(txtWarmUp.Tag)
        cmdInsert.Parameters.Add("@StrokeRate", OleDb.OleDbType.Double).Value = 0
        cmdInsert.Parameters.Add("@Pace", OleDb.OleDbType.Double).Value = 0
        cmdInsert.Parameters.Add("@HR", OleDb.OleDbType.Double).Value = 0
        cmdInsert.Parameters.Add("@Calories", OleDb.OleDbType.Double).Value = 0
        cmdInsert.Parameters.Add("@Watts", OleDb.OleDbType.Double).Value = 0
        cmdInsert.Parameters.Add("@AverageHR", OleDb.OleDbType.Double).Value = 0
        cmdInsert.ExecuteNonQuery()

        cmdInsert.Parameters("@SplitID").Value = -1
        cmdInsert.Parameters("@SplitTypeID").Value = 2
        cmdInsert.Parameters("@Time").Value = 0
        cmdInsert.Parameters("@Distance").Value = CInt(txtWarmDown.Tag)
        cmdInsert.Parameters("@StrokeRate").Value = 0
        cmdInsert.Parameters("@Pace").Value = 0
        cmdInsert.Parameters("@HR").Value = 0
        cmdInsert.Parameters("@Calories").Value = 0
        cmdInsert.Parameters("@Watts").Value = 0
        cmdInsert.Parameters("@AverageHR").Value = 0
        cmdInsert.ExecuteNonQuery()


        ' Each Split row becomes an active split: time goes from seconds to thousandths, and pace
        ' is stored per metre as in the session row. Calories and watts are converted from the
        ' per-500 m seconds; for example, pace 120 is stored as 0.24.
        For Each dr In gvobjSplitsDS.Tables("Split").Rows
            cmdInsert.Parameters("@SplitID").Value = dr("SplitNo")
            cmdInsert.Parameters("@SplitTypeID").Value = conSplitType.Active
            cmdInsert.Parameters("@Time").Value = (dr("Time") * 1000)
            cmdInsert.Parameters("@Distance").Value = dr("Distance")
            cmdInsert.Parameters("@StrokeRate").Value = dr("StrokeRate")
            cmdInsert.Parameters("@Pace").Value = dr("Pace") / 500
            cmdInsert.Parameters("@HR").Value = dr("HR")
            cmdInsert.Parameters("@Calories").Value = clsPace.ConvertPace(dr("Pace"), clsPace.Calories, clsPace.per500m)
            cmdInsert.Parameters("@Watts").Value = clsPace.ConvertPace(dr("Pace"), clsPace.Watts, clsPace.per500m)
            cmdInsert.Parameters("@AverageHR").Value = 0
            cmdInsert.ExecuteNonQuery()
        Next

        trnInsert.Commit()

        Catch
            ' Rollback undoes every insert of this save, including the session row, before the
            ' original exception propagates.
            If trnInsert IsNot Nothing Then trnInsert.Rollback()
            Throw
        Finally
            ' Runs on both the commit and the rollback path, so the connection is closed either
            ' way.
            If cmdInsert IsNot Nothing Then cmdInsert.Dispose()
            conManualRow.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Accepts digits and backspace (character 8), so each KeyPress handler can suppress every
    ''' other keystroke by setting Handled.
    ''' </summary>
    Private Function IsNumericKeyPress(ByVal keyChar As Char)
        If IsNumeric(keyChar) Or keyChar = Chr(8) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub txtTimeHH_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimeHH.KeyPress
        '--- Accept Numbers only
        e.Handled = Not IsNumericKeyPress(e.KeyChar)
    End Sub

    Private Sub txtTimeMM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimeMM.KeyPress
        '--- Accept Numbers only
        e.Handled = Not IsNumericKeyPress(e.KeyChar)
    End Sub

    Private Sub txtTimeSS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimeSS.KeyPress
        '--- Accept Numbers only
        e.Handled = Not IsNumericKeyPress(e.KeyChar)
    End Sub

    Private Sub txtTimeD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimeD.KeyPress
        '--- Accept Numbers only
        e.Handled = Not IsNumericKeyPress(e.KeyChar)
    End Sub

    Private Sub txtPaceM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPaceM.KeyPress
        '--- Accept Numbers only
        e.Handled = Not IsNumericKeyPress(e.KeyChar)
    End Sub

    Private Sub txtPaceSS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPaceSS.KeyPress
        '--- Accept Numbers only
        e.Handled = Not IsNumericKeyPress(e.KeyChar)
    End Sub

    Private Sub txtPaceD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPaceD.KeyPress
        '--- Accept Numbers only
        e.Handled = Not IsNumericKeyPress(e.KeyChar)
    End Sub

    Private Sub txtMetres_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMetres.KeyPress
        '--- Accept Numbers only
        e.Handled = Not IsNumericKeyPress(e.KeyChar)
    End Sub

    Private Sub txtCalories_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCalories.KeyPress
        '--- Accept Numbers only
        e.Handled = Not IsNumericKeyPress(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Hours are clamped to 100 and shown unpadded; leaving any time box re-runs EnableAdd so the
    ''' button state and calculated pace follow the new value.
    ''' </summary>
    Private Sub txtTimeHH_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTimeHH.Leave
        FormatNumericControl(txtTimeHH, "0", 100)
        EnableAdd()
    End Sub

    Private Sub txtTimeMM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTimeMM.Leave
        FormatNumericControl(txtTimeMM, "00", 59)
        EnableAdd()
    End Sub

    ''' <summary>
    ''' Tenths have no upper clamp; GetTotalTime divides whatever is entered by 10.
    ''' </summary>
    Private Sub txtTimeD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTimeD.Leave
        FormatNumericControl(txtTimeD, "0")
        EnableAdd()
    End Sub

    Private Sub txtTimeSS_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTimeSS.Leave
        FormatNumericControl(txtTimeSS, "00", 59)
        EnableAdd()
    End Sub

    Private Sub txtPaceSS_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaceSS.Leave
        FormatNumericControl(txtPaceSS, "00", 59)
        EnableAdd()
    End Sub

    ''' <summary>
    ''' Distance is shown with thousands separators; GotFocus puts the raw Tag value back so the
    ''' user edits plain digits.
    ''' </summary>
    Private Sub txtMetres_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMetres.Leave
        FormatNumericControl(txtMetres, "#,##0")
        EnableAdd()
    End Sub

    Private Sub txtMetres_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMetres.GotFocus
        txtMetres.Text = txtMetres.Tag
    End Sub

    ''' <summary>
    ''' Converts the text to an integer kept in Tag, clamps it when a maximum is given (0 means no
    ''' limit), then rewrites Text in the given format. For example, "75" with "00" and 59 becomes
    ''' Tag 59 and Text "59", "2500" with "#,##0" becomes "2,500", and an empty box becomes 0.
    ''' </summary>
    Private Sub FormatNumericControl(ByVal Ctrl As Control, ByVal Format As String, Optional ByVal maximum As Integer = 0)
        Ctrl.Tag = CType("0" + Ctrl.Text, Integer)
        If maximum > 0 Then
            If Ctrl.Tag > maximum Then
                Ctrl.Tag = maximum
            End If
        End If
        Ctrl.Text = String.Format("{0:" + Format + "}", Ctrl.Tag)
    End Sub

    ''' <summary>
    ''' The calorie, warm-up and warm-down boxes are formatted on leave but don't call EnableAdd,
    ''' since saving is gated only on time and distance.
    ''' </summary>
    Private Sub txtCalories_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCalories.Leave
        FormatNumericControl(txtCalories, "#,##0")
    End Sub

    Private Sub txtCalories_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCalories.GotFocus
        txtCalories.Text = txtCalories.Tag
    End Sub

    Private Sub txtWarmUp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWarmUp.KeyPress
        '--- Accept Numbers only
        e.Handled = Not IsNumericKeyPress(e.KeyChar)
    End Sub

    Private Sub txtWarmUp_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarmUp.Leave
        FormatNumericControl(txtWarmUp, "#,##0")
    End Sub

    Private Sub txtWarmUp_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarmUp.GotFocus
        txtWarmUp.Text = txtWarmUp.Tag
    End Sub

    Private Sub txtWarmDown_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWarmDown.KeyPress
        '--- Accept Numbers only
        e.Handled = Not IsNumericKeyPress(e.KeyChar)
    End Sub

    Private Sub txtWarmDown_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarmDown.Leave
        FormatNumericControl(txtWarmDown, "#,##0")
    End Sub

    Private Sub txtWarmDown_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarmDown.GotFocus
        txtWarmDown.Text = txtWarmDown.Tag
    End Sub

    ''' <summary>
    ''' Disables saving when all four time boxes read zero or empty, or when distance does.
    ''' Otherwise it enables saving and, unless the user has edited the pace, fills the pace boxes
    ''' with seconds per 500 m.
    ''' </summary>
    Public Sub EnableAdd()
        ' In VB, And and AndAlso bind tighter than Or, so this reads as (all time parts zero) Or
        ' (distance zero).
        If ((CType(txtTimeHH.Text, Integer) = 0 Or Len(txtTimeHH.Text) = 0) AndAlso (CType(txtTimeMM.Text, Integer) = 0 Or Len(txtTimeMM.Text) = 0)) _
            And (CType(txtTimeSS.Text, Integer) = 0 Or Len(txtTimeSS.Text) = 0) _
            And (CType(txtTimeD.Text, Integer) = 0 Or Len(txtTimeD.Text) = 0) _
            Or (CType(txtMetres.Text, Integer) = 0 Or Len(txtMetres.Text) = 0) Then
            btnAdd.Enabled = False
        Else
            btnAdd.Enabled = True
            If Not gvboolManualPace Then
                Dim DConvertTime As Decimal
                Dim RoundTime As Decimal
                Dim dblTime As Decimal

                Dim IsMinutes As Integer
                Dim DummyMins As Decimal
                Dim IsSeconds As Integer
                Dim DummySecs As Decimal

                dblTime = GetTotalTime()
                ' Pace per 500 m from total seconds: 7:30.5 over 2000 m gives 450.5 × 500 / 2000 =
                ' 112.625, rounded to 112.6.
                DConvertTime = (dblTime * 500) / CType(txtMetres.Text, Integer)
                RoundTime = Math.Round(DConvertTime, 1)

                ' Splits the rounded pace into its parts: 112.6 Mod 60 = 52.6, minutes = (112.6 -
                ' 52.6) / 60 = 1, the fraction 0.6 gives tenths 6 and whole seconds 52, shown as
                ' 1, 52, 6.
                DummyMins = RoundTime Mod 60
                IsMinutes = Convert.ToInt32((RoundTime - DummyMins) / 60)
                DummySecs = DummyMins Mod 1
                IsSeconds = Convert.ToInt32(DummyMins - DummySecs)
                txtPaceM.Text = IsMinutes
                txtPaceSS.Text = Format(IsSeconds, "00")
                txtPaceD.Text = Format(DummySecs * 10, "0")
                ' Writing the pace boxes above raises their TextChanged handlers, which set the
                ' flag; resetting it here keeps auto-calculation on until the user types a pace.
                gvboolManualPace = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Total seconds including tenths: boxes 1, 02, 03, 4 give 3600 + 120 + 3 + 0.4 = 3723.4.
    ''' </summary>
    Public Function GetTotalTime() As Decimal
        Return (CType(txtTimeHH.Text, Decimal) * 3600) + (CType(txtTimeMM.Text, Decimal) * 60) + CType(txtTimeSS.Text, Decimal) + (CType(txtTimeD.Text, Decimal) / 10)
    End Function

#Region " Datagrid Functions "

    ''' <summary>
    ''' Insert is allowed up to 20 splits and remove only while more than one remains. Up and down
    ''' are allowed only when a neighbour exists, and fill only above the last row.
    ''' </summary>
    Private Sub GridButtonsEnable()
        'this manages the enabling disabling of the buttons
        ' depending on the user's current interval number selected
        'the 3 functions can be called from any button event. Work out if they
        'are required first since calling the same function passing the same
        'parameters is a waste of time.

        'ButtonInsert
        BtnInsert.Enabled = (gvobjSplitsDS.Tables("Split").Rows.Count < 20)

        'ButtonRemove
        BtnRemove.Enabled = (gvobjSplitsDS.Tables("Split").Rows.Count > 1)

        'ButtonUp
        BtnUp.Enabled = (DGrSplits.CurrentCell.RowNumber > 0)

        'ButtonDown
        BtnDown.Enabled = (DGrSplits.CurrentCell.RowNumber < gvobjSplitsDS.Tables("Split").Rows.Count - 1)

        'ButtonFill
        BtnFill.Enabled = DGrSplits.CurrentCell.RowNumber < gvobjSplitsDS.Tables("Split").Rows.Count - 1

    End Sub


    ''' <summary>
    ''' Both tables swap the same index pair, and then the selection follows the moved row. For
    ''' example, current row 2 swaps with row 1, the two rows get SplitNo 2 and 3 again, and the
    ''' cursor moves to row 1.
    ''' </summary>
    Private Sub BtnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        'moves the selected interval to one row up the tier

        MoveInterval("Split", DGrSplits.CurrentRowIndex, -1)
        MoveInterval("DisplaySplit", DGrSplits.CurrentRowIndex, -1)

        DGrSplits.UnSelect(DGrSplits.CurrentRowIndex)

        DGrSplits.Select(DGrSplits.CurrentRowIndex - 1)

        DGrSplits.CurrentRowIndex = DGrSplits.CurrentRowIndex - 1

        GridButtonsEnable()

    End Sub

    ''' <summary>
    ''' Mirrors the up button with an offset of +1; GridButtonsEnable keeps this button disabled on
    ''' the last row, so index + 1 stays inside the tables.
    ''' </summary>
    Private Sub BtnDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        'moves the selected interval to one row down the tier

        MoveInterval("Split", DGrSplits.CurrentRowIndex, 1)
        MoveInterval("DisplaySplit", DGrSplits.CurrentRowIndex, 1)

        DGrSplits.UnSelect(DGrSplits.CurrentRowIndex)

        DGrSplits.Select(DGrSplits.CurrentRowIndex + 1)

        DGrSplits.CurrentRowIndex = DGrSplits.CurrentRowIndex + 1

        GridButtonsEnable()

    End Sub


    Private Sub BtnFill_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFill.Click
        'copies the contents of the interval row down the tier to the last
        'line

        CopyDownInterval(DGrSplits.CurrentRowIndex)

        SplitChanged()

    End Sub

    Private Sub BtnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRemove.Click
        'deletes the selected interval from the Division and renumbers
        'the division numbers

        gvobjSplitsDS.Tables("Split").Rows.RemoveAt(DGrSplits.CurrentRowIndex)

        ' The grid is bound to DisplaySplit, so removing the Split row first leaves
        ' CurrentRowIndex at the same position for this second removal.
        gvobjSplitsDS.Tables("DisplaySplit").Rows.RemoveAt(DGrSplits.CurrentRowIndex)

        ' Renumbers both tables by position, because the removed row leaves a gap in SplitNo.
        setIntervalNo()

        GridButtonsEnable()

        SplitChanged()

    End Sub

    Private Sub BtnInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnInsert.Click
        'puts a new interval after the selected row

        Dim DtrSplitRow As DataRow

        'insert into the next row of the splits
        DtrSplitRow = gvobjSplitsDS.Tables("Split").NewRow

        ' The new row starts with defaults of 120 s, 2000 m, 20 stroke rate, pace 120 s and HR
        ' 135, mirrored as text in the display table below.
        DtrSplitRow.Item("SplitNo") = gvobjSplitsDS.Tables("Split").Rows.Count + 1
        DtrSplitRow.Item("Time") = 120
        DtrSplitRow.Item("Distance") = 2000
        DtrSplitRow.Item("StrokeRate") = 20
        DtrSplitRow.Item("Pace") = 120
        DtrSplitRow.Item("HR") = 135

        gvobjSplitsDS.Tables("Split").Rows.Add(DtrSplitRow)

        'setup the new display row
        DtrSplitRow = gvobjSplitsDS.Tables("DisplaySplit").NewRow

        DtrSplitRow.Item("SplitNo") = gvobjSplitsDS.Tables("DisplaySplit").Rows.Count + 1
        DtrSplitRow.Item("Time") = "2:00"
        DtrSplitRow.Item("Distance") = 2000
        DtrSplitRow.Item("StrokeRate") = 20
        DtrSplitRow.Item("Pace") = "2:00"
        DtrSplitRow.Item("HR") = 135

        gvobjSplitsDS.Tables("DisplaySplit").Rows.Add(DtrSplitRow)

        Dim intI As Integer

        ' Shifts rows from the old last row down to the selected row one place each, so the
        ' selected row and the one after it end up with the same values. For example, with 3 rows
        ' and current row 1, row 2 is copied to 3 and row 1 to 2. The defaults survive only when
        ' the loop doesn't run.
        For intI = gvobjSplitsDS.Tables("Split").Rows.Count - 2 To DGrSplits.CurrentRowIndex Step -1
            CopyInterval("Split", intI, 1)
            CopyInterval("DisplaySplit", intI, 1)
        Next

        GridButtonsEnable()

        SplitChanged()

    End Sub



    Public Sub SplitChanged()

    End Sub

    ''' <summary>
    ''' Column 0 is SplitNo in both tables; the loop counts DisplaySplit rows and indexes Split with
    ''' the same number, so both tables need the same row count.
    ''' </summary>
    Private Sub setIntervalNo()
        'goes through the intervals in the datagrid and renumber the
        'interval numbers after a new one is insert, deleted or moved

        Dim list As Integer

        For list = 1 To gvobjSplitsDS.Tables("DisplaySplit").Rows.Count
            gvobjSplitsDS.Tables("Split").Rows(list - 1).Item(0) = list
            gvobjSplitsDS.Tables("DisplaySplit").Rows(list - 1).Item(0) = list

        Next
    End Sub

    ''' <summary>
    ''' Builds the grid's column layout over DisplaySplit, while each editable column style is
    ''' constructed with the Split table, so edits rely on both tables sharing row order. The time
    ''' and pace editors are given bounds of 0 and 5000 seconds through SecondstoDate.
    ''' </summary>
    Public Sub SetupSplits()
        Dim tsDatagridTableStyle As New DataGridTableStyle
        Dim cs As DataGridColumnStyle

        With tsDatagridTableStyle
            ' A DataGrid uses a table style only when its MappingName matches the bound table's
            ' name, and each column style's MappingName must match a DisplaySplit column.
            .MappingName = "DisplaySplit"
            .RowHeaderWidth = 10
            .PreferredRowHeight = 10

            With .GridColumnStyles

                'interval number
                cs = New DataGridTextBoxColumn
                With cs
                    .HeaderText = "Split"
                    .MappingName = "SplitNo"
                    .Alignment = HorizontalAlignment.Center
                    .Width = 45
                    .ReadOnly = True
                End With
                .Add(cs)

                'time
                cs = New DataGridDateTimePickerColumnStyle(gvobjSplitsDS.Tables("Split"), "H:mm:ss", formula.SecondstoDate(0), formula.SecondstoDate(5000))
                With cs
                    .HeaderText = "Time"
                    .MappingName = "Time"
                    .Alignment = HorizontalAlignment.Right
                    .Width = 120
                    .ReadOnly = False
                End With
                .Add(cs)

                'distance
                cs = New DataGridNumericUpDownColumnStyle(gvobjSplitsDS.Tables("Split"), 0, 5000, 250)
                With cs
                    .HeaderText = "Meters"
                    .MappingName = "Distance"
                    .Alignment = HorizontalAlignment.Right
                    .Width = 80
                    .ReadOnly = False
                End With
                .Add(cs)

                'avg pace
                cs = New DataGridDateTimePickerColumnStyle(gvobjSplitsDS.Tables("Split"), "m:ss", formula.SecondstoDate(0), formula.SecondstoDate(5000))
                With cs
                    .HeaderText = "Avg. Pace"
                    .MappingName = "Pace"
                    .Alignment = HorizontalAlignment.Right
                    .Width = 81
                    .ReadOnly = False
                End With
                .Add(cs)


                'avgstrokerate
                cs = New DataGridNumericUpDownColumnStyle(gvobjSplitsDS.Tables("Split"), 15, 80, 2)
                With cs
                    .HeaderText = "Avg. SPM"
                    .MappingName = "StrokeRate"
                    .Alignment = HorizontalAlignment.Right
                    .Width = 90
                    .ReadOnly = False
                End With
                .Add(cs)

                'HR
                cs = New DataGridNumericUpDownColumnStyle(gvobjSplitsDS.Tables("Split"), 30, 230, 2)
                With cs
                    .HeaderText = "End HR"
                    .MappingName = "HR"
                    .Alignment = HorizontalAlignment.Right
                    .Width = 81
                    .ReadOnly = False
                End With
                .Add(cs)


            End With
        End With

        'apply the settings to the data grid
        With DGrSplits
            .CaptionText = String.Empty  'initialize to empty since there is no table selected at start up
            .DataSource = gvobjSplitsDS
            .DataMember = "DisplaySplit"
            .TableStyles.Clear()
            .TableStyles.Add(tsDatagridTableStyle)
            .ReadOnly = True
            .PreferredRowHeight = 10
        End With

    End Sub

    ''' <summary>
    ''' Swaps row RowIndex with row RowIndex + Offset through a detached holder row, then rewrites
    ''' both SplitNo values so numbering stays 1-based by position. The caller must keep RowIndex +
    ''' Offset inside the table.
    ''' </summary>
    Private Sub MoveInterval(ByVal Table As String, ByVal RowIndex As Integer, ByVal Offset As Integer)
        'moves intervals up or down the datagrid
        Dim dtTemp As DataTable
        Dim drData As DataRow

        dtTemp = gvobjSplitsDS.Tables(Table)

        ' The new row only holds a copy of the ItemArray and is never added to the table.
        drData = dtTemp.NewRow
        drData.ItemArray = dtTemp.Rows(RowIndex + Offset).ItemArray

        dtTemp.Rows(RowIndex + Offset).ItemArray = dtTemp.Rows(RowIndex).ItemArray
        dtTemp.Rows(RowIndex + Offset).Item("SplitNo") = (RowIndex + Offset + 1)

        dtTemp.Rows(RowIndex).ItemArray = drData.ItemArray
        dtTemp.Rows(RowIndex).Item("SplitNo") = RowIndex + 1

    End Sub


    ''' <summary>
    ''' Overwrites the target row's values with the source row's, so the target's old values are
    ''' lost; SplitNo is then set from the target's position.
    ''' </summary>
    Private Sub CopyInterval(ByVal Table As String, ByVal RowIndex As Integer, ByVal Offset As Integer)
        'copies an interval up or down the datagrid. May conditions are checked therefore
        'no need to check again
        Dim dtTemp As DataTable

        dtTemp = gvobjSplitsDS.Tables(Table)

        dtTemp.Rows(RowIndex + Offset).ItemArray = dtTemp.Rows(RowIndex).ItemArray
        dtTemp.Rows(RowIndex + Offset).Item("SplitNo") = (RowIndex + Offset + 1)

    End Sub

    ''' <summary>
    ''' Copies step by step, each copy taking the row just overwritten as its source. With 5 rows
    ''' and start index 1, row 1 goes to 2, then 2 to 3, then 3 to 4, leaving rows 1–4 identical
    ''' apart from SplitNo 2–5.
    ''' </summary>
    Private Sub CopyDownInterval(ByVal FromRowIndex As Integer)
        'used when the users hits the FILL DOWN button. Copies the row down

        While FromRowIndex < (gvobjSplitsDS.Tables("Split").Rows.Count - 1)
            CopyInterval("Split", FromRowIndex, 1)
            CopyInterval("DisplaySplit", FromRowIndex, 1)
            FromRowIndex = FromRowIndex + 1
        End While

    End Sub

#End Region

    ''' <summary>
    ''' Any change to a pace box sets the flag, including EnableAdd's own writes; EnableAdd clears
    ''' it after writing, so only user edits leave it set.
    ''' </summary>
    Private Sub txtPaceM_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaceM.TextChanged
        gvboolManualPace = True
    End Sub

    Private Sub txtPaceSS_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaceSS.TextChanged
        gvboolManualPace = True
    End Sub

    Private Sub txtPaceD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaceD.TextChanged
        gvboolManualPace = True
    End Sub
End Class
