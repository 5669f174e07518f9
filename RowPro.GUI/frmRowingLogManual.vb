' Records a rowing session that the user types in by hand and saves it to the database. On load
' the form fills the event-type list and builds two parallel split tables. "DisplaySplit" holds
' text times and paces for the grid, and "Split" holds the same rows as whole seconds. Leave
' handlers parse and clamp the numeric text boxes into each box's Tag, and EnableAdd then fills in
' the pace. Every grid button edits both split tables at the same index so they stay aligned row
' for row. The Add button writes the session, its owner link and all splits in one transaction.
Option Explicit On 
Imports RowPro.OleDb

Partial Public Class frmRowingLogManual
    Inherits RowPro.Controls.Template

  ''' <summary>
  ''' Holds the two split tables. Rows at the same index in "Split" and "DisplaySplit" describe the
  ''' same split, and btnAdd_Click saves only "Split".
  ''' </summary>
  Private gvobjSplitsDS As New DataSet
  ''' <summary>
  ''' Used only to build the time limits for the grid's picker columns.
  ''' </summary>
  Private formula As New clsFormula
  ''' <summary>
  ''' Set by any text change in the pace boxes. While it is True, EnableAdd leaves the pace fields
  ''' as they are instead of recalculating them.
  ''' </summary>
  Private gvboolManualPace As Boolean = False

    ''' <summary>
    ''' Runs the Template base construction before the designer creates the controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Prepares the form. It sets the date, binds the event types and creates both split tables
    ''' before SetupSplits binds the grid, because the table style and column styles need the tables
    ''' to exist.
    ''' </summary>
    Private Sub frmRowingLogManual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim dataset As New DataSet
        Dim strSql As String


        dtpRowDate.Value = Now


        strSql = "SELECT EventTypeID, Description FROM EventType ORDER BY EventTypeID"
        ' Passes an empty parameter array because the query has no placeholders.
        dataset = db.GetDataSet(dataset, strSql, New RowPro.Database.clsDatabase.typParameters() {})

        comType.DataSource = dataset.Tables(0)

        comType.DisplayMember = "Description"
        comType.ValueMember = "EventTypeID"
        ' Selecting index 0 needs at least one EventType row; with an empty table this assignment
        ' throws.
        comType.SelectedIndex = 0
        dtpRowDate.Select()

        ' Create the splits dataset for display in the grid
        Dim dtSplits As New DataTable("DisplaySplit")
        ' Display copy of each split. Time and Pace are strings such as "2:00" so the grid can
        ' show them directly.
        dtSplits.Columns.Add(New DataColumn("SplitNo", System.Type.GetType("System.Int32")))
        dtSplits.Columns.Add(New DataColumn("Time", System.Type.GetType("System.String")))
        dtSplits.Columns.Add(New DataColumn("Distance", System.Type.GetType("System.Int32")))
        dtSplits.Columns.Add(New DataColumn("StrokeRate", System.Type.GetType("System.Int32")))
        dtSplits.Columns.Add(New DataColumn("Pace", System.Type.GetType("System.String")))
        dtSplits.Columns.Add(New DataColumn("HR", System.Type.GetType("System.Int32")))
        gvobjSplitsDS.Tables.Add(dtSplits)

        ' Stored copy of each split with Time and Pace as integer seconds. Its columns are in the
        ' same order as DisplaySplit, so setIntervalNo can use Item(0) for SplitNo in both tables.
        dtSplits = New DataTable("Split")
        dtSplits.Columns.Add(New DataColumn("SplitNo", System.Type.GetType("System.Int32")))
        dtSplits.Columns.Add(New DataColumn("Time", System.Type.GetType("System.Int32")))
        dtSplits.Columns.Add(New DataColumn("Distance", System.Type.GetType("System.Int32")))
        dtSplits.Columns.Add(New DataColumn("StrokeRate", System.Type.GetType("System.Int32")))
        dtSplits.Columns.Add(New DataColumn("Pace", System.Type.GetType("System.Int32")))
        dtSplits.Columns.Add(New DataColumn("HR", System.Type.GetType("System.Int32")))
        gvobjSplitsDS.Tables.Add(dtSplits)

        ' Binds the grid to the tables just created.
        SetupSplits()
        ' Clears any pace-override flag raised by text changes while the form was being set up.
        gvboolManualPace = False
    End Sub


    ''' <summary>
    ''' Saves the session in four steps: the Row record, the user link, a warm-up split and a
    ''' warm-down split, then one split per row of the "Split" table. The RowID is fetched before
    ''' the transaction starts and links all these records together. Totals, calories and the
    ''' warm-up and warm-down distances come from the text boxes' Tags, which FormatNumericControl
    ''' sets, and not from their formatted Text.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

#Region " LOCAL VARIABLES... "

        '//////////////////////////////////////////////// LOCAL VARIABLES... ////////////////////////////////////////////////
        ' This section of the Function declares and initialises local variables.
        Dim cnnNew As New OleDb.OleDbConnection(db.DBConnectionString)
        '   - Table data...
        Dim lngRowID As Int32
        Dim objcmdUser As OleDb.OleDbCommand
        Dim cxnUser As OleDb.OleDbTransaction
        ' Time-manipulation variables...
        Dim objPace As New clsPace
        Dim sngPace As Decimal
        '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

#End Region
#Region " Get the next value of RowID to use, and open the source connection... "

        '//////// Get the next value of RowID to use, and open the source connection...
        ' Get the next value of RowID to use...
        lngRowID = db.GetNextID("Row", "RowID")
        ' Everything from opening the connection to the commit is covered, so any failing insert
        ' is rolled back and rethrown.
        Try
        ' Open the connection...
        cnnNew.Open()
        '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

#End Region
#Region " Add the row to the database... "

        '//////////////////////////////////////////////////// Add the row to the database... /////////////////////////////////
        ' This section of the Function creates SQL statements to add the row to the
        ' database.


        ' CREATE THE ROW...

        ' Start a transaction...
        ' - BeginTrans for the source connection...

        cxnUser = cnnNew.BeginTransaction(IsolationLevel.ReadCommitted)

        ' Create the User command object...
        objcmdUser = New OleDb.OleDbCommand(db.sqlCreateManualRow, cnnNew)
        ' One command object and one transaction are reused for every insert, so all records are
        ' committed together or not at all. OleDb binds parameters by position, so each Add order
        ' must match the placeholder order in the SQL text.
        objcmdUser.Transaction = cxnUser

        ' Run the command to create the Row record...
        ' - Clear the current parameters...
        objcmdUser.Parameters.Clear()
        ' - Update the parameters...
        objcmdUser.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = lngRowID
        objcmdUser.Parameters.Add("@RowerTypeID", OleDb.OleDbType.Numeric).Value = 1
        objcmdUser.Parameters.Add("@SessionOriginID", OleDb.OleDbType.Numeric).Value = SessionOrigin.Manual
        objcmdUser.Parameters.Add("@EventTypeID", OleDb.OleDbType.Numeric).Value = CInt(comType.SelectedValue)
        ' Only the day, month name and year are sent, so the time part of the picker is dropped.
        objcmdUser.Parameters.Add("@RowDate", OleDb.OleDbType.Date).Value = Format(dtpRowDate.Value, "dd MMM yyyy")
        ' A Tag that was never set is Nothing, and CInt(Nothing) gives 0, so a box the user never
        ' left saves 0.
        objcmdUser.Parameters.Add("@TotalDistance", OleDb.OleDbType.Double).Value = CInt(txtMetres.Tag)
        ' GetTotalTime returns seconds. For example, 0:07:30.5 is 450.5 s, which is stored as
        ' 450500.
        objcmdUser.Parameters.Add("@TotalTime", OleDb.OleDbType.Double).Value = GetTotalTime() * 1000 ' Convert seconds to milliseconds
        ' Calculate pace in seconds per metre
        sngPace = (CDec("0" & txtPaceM.Text) * 60 + CDec("0" & txtPaceSS.Text) + CDec("0" & txtPaceD.Text) / 10) / 500
        ' The pace boxes hold minutes, seconds and tenths per 500 m, divided here by 500. For
        ' example, 1:52.6 gives (60 + 52 + 0.6) / 500 = 0.2252 s per metre.
        objcmdUser.Parameters.Add("@AveragePace", OleDb.OleDbType.Double).Value = sngPace
        ' Multiplying by 500 turns the value back into seconds per 500 m, the unit ConvertPace is
        ' told to expect.
        objcmdUser.Parameters.Add("@AverageWatts", OleDb.OleDbType.Double).Value = objPace.ConvertPace(sngPace * 500, clsPace.Watts, clsPace.per500m)
        ' Calories come from the Tag, with the same 0 default as the distance.
        objcmdUser.Parameters.Add("@TotalCalories", OleDb.OleDbType.Double).Value = CInt(txtCalories.Tag)
        objcmdUser.Parameters.Add("@Format", OleDb.OleDbType.VarChar, 20).Value = TxtFormat.Text
        objcmdUser.Parameters.Add("@UserID", OleDb.OleDbType.Numeric).Value = clsUser.UserID
        ' - Run the command...
        objcmdUser.ExecuteNonQuery()

        ' CREATE THE USER ROW FOR THE OWNER OF THE ROW...
        objcmdUser.CommandText = db.sqlCreateUserRow
        ' - Clear the current parameters...
        objcmdUser.Parameters.Clear()
        ' - Update the parameters...
            objcmdUser.Parameters.Add("@UserID", OleDb.OleDbType.Numeric).Value = clsUser.UserID
        ' Links the new row to the current user as its owner.
        objcmdUser.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = lngRowID
        ' - Run the command...
        objcmdUser.ExecuteNonQuery()


        ' CREATE THE SPLIT...

        ' Create the User command object...
        objcmdUser.CommandText = db.sqlCreateSplit
        ' - Clear the current parameters...
            objcmdUser.Parameters.Clear()
            ' - Update the parameters...
        objcmdUser.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = lngRowID
        ' Warm-up split: SplitID 0, SplitTypeID 2 and only the distance set. Every other value is
        ' 0.
        objcmdUser.Parameters.Add("@SplitID", OleDb.OleDbType.Numeric).Value = 0
        objcmdUser.Parameters.Add("@SplitTypeID", OleDb.OleDbType.Numeric).Value = 2
        objcmdUser.Parameters.Add("@Time", OleDb.OleDbType.Numeric).Value = 0
        objcmdUser.Parameters.Add("@Distance", OleDb.OleDbType.Double).Value = CInt(txtWarmUp.Tag)
        objcmdUser.Parameters.Add("@StrokeRate", OleDb.OleDbType.Double).Value = 0
        objcmdUser.Parameters.Add("@Pace", OleDb.OleDbType.Double).Value = 0
        objcmdUser.Parameters.Add("@HR", OleDb.OleDbType.Double).Value = 0
        objcmdUser.Parameters.Add("@Calories", OleDb.OleDbType.Double).Value = 0
        objcmdUser.Parameters.Add("@Watts", OleDb.OleDbType.Double).Value = 0
        objcmdUser.Parameters.Add("@AverageHR", OleDb.OleDbType.Double).Value = 0
        objcmdUser.ExecuteNonQuery()

        ' The parameters added above are reused, and only their values change. The warm-down split
        ' gets SplitID -1.
        objcmdUser.Parameters("@SplitID").Value = -1
        objcmdUser.Parameters("@SplitTypeID").Value = 2
        objcmdUser.Parameters("@Time").Value = 0
        objcmdUser.Parameters("@Distance").Value = CInt(txtWarmDown.Tag)
        objcmdUser.Parameters("@StrokeRate").Value = 0
        objcmdUser.Parameters("@Pace").Value = 0
        objcmdUser.Parameters("@HR").Value = 0
        objcmdUser.Parameters("@Calories").Value = 0
        objcmdUser.Parameters("@Watts").Value = 0
        objcmdUser.Parameters("@AverageHR").Value = 0
        objcmdUser.ExecuteNonQuery()

        ' Active splits take SplitNo as their ID. setIntervalNo and the move and copy helpers keep
        ' SplitNo equal to each row's 1-based position.
        For Each objRow As DataRow In gvobjSplitsDS.Tables("Split").Rows
            objcmdUser.Parameters("@SplitID").Value = objRow("SplitNo")
            objcmdUser.Parameters("@SplitTypeID").Value = conSplitType.Active
            ' Split times are whole seconds, so 120 is stored as 120000.
            objcmdUser.Parameters("@Time").Value = (objRow("Time") * 1000) ' Convert seconds to milliseconds
            objcmdUser.Parameters("@Distance").Value = objRow("Distance")
            objcmdUser.Parameters("@StrokeRate").Value = objRow("StrokeRate")
            ' The stored pace is seconds per 500 m. For example, 120 / 500 = 0.24 s per metre, the
            ' same unit as @AveragePace.
            objcmdUser.Parameters("@Pace").Value = (objRow("Pace") / 500) ' Convert into secs per m
            objcmdUser.Parameters("@HR").Value = objRow("HR")
            ' Calories and watts are derived from the split's per-500 m pace, not from the values
            ' entered for the session.
            objcmdUser.Parameters("@Calories").Value = objPace.ConvertPace(CDec(objRow("Pace")), clsPace.Calories, clsPace.per500m)
            objcmdUser.Parameters("@Watts").Value = objPace.ConvertPace(CDec(objRow("Pace")), clsPace.Watts, clsPace.per500m)
            objcmdUser.Parameters("@AverageHR").Value = 0
            ' - Run the command...
            objcmdUser.ExecuteNonQuery()
        Next

        ' - Commit the database changes...
        cxnUser.Commit()
            ' - Dispose of the database objects...
            objcmdUser.Dispose()
            cnnNew.Dispose()
        Catch
            ' After a commit or rollback the transaction's Connection is Nothing. This check stops
            ' a second rollback when the failure happens after the commit succeeded.
            If cxnUser IsNot Nothing AndAlso cxnUser.Connection IsNot Nothing Then cxnUser.Rollback()
            ' Rethrows the original exception unchanged so the caller sees the real failure.
            Throw
        Finally
            ' Runs on both success and failure to release the command and connection.
            If objcmdUser IsNot Nothing Then objcmdUser.Dispose()
            cnnNew.Dispose()
        End Try


        '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

#End Region


    End Sub

#Region " FORM HOUSEKEEPING... "

  ''' <summary>
  ''' Accepts digits and Backspace only. Every other key, including separators and minus signs, is
  ''' rejected by the KeyPress handlers.
  ''' </summary>
  Private Function IsNumericKeyPress(ByVal keyChar As Char)
    Return (IsNumeric(keyChar) Or keyChar = ControlChars.Back)
  End Function


  ''' <summary>
  ''' Setting Handled to True discards the keystroke, so these boxes can only ever hold unsigned
  ''' whole numbers.
  ''' </summary>
  Private Sub txtTimeHH_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimeHH.KeyPress
    e.Handled = Not IsNumericKeyPress(e.KeyChar)
  End Sub

  Private Sub txtTimeMM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimeMM.KeyPress
    e.Handled = Not IsNumericKeyPress(e.KeyChar)
  End Sub

  Private Sub txtTimeSS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimeSS.KeyPress
    e.Handled = Not IsNumericKeyPress(e.KeyChar)
  End Sub

  Private Sub txtTimeD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimeD.KeyPress
    e.Handled = Not IsNumericKeyPress(e.KeyChar)
  End Sub

  Private Sub txtPaceM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPaceM.KeyPress
    e.Handled = Not IsNumericKeyPress(e.KeyChar)
  End Sub

  Private Sub txtPaceSS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPaceSS.KeyPress
    e.Handled = Not IsNumericKeyPress(e.KeyChar)
  End Sub

  Private Sub txtPaceD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPaceD.KeyPress
    e.Handled = Not IsNumericKeyPress(e.KeyChar)
  End Sub

  Private Sub txtMetres_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMetres.KeyPress
    e.Handled = Not IsNumericKeyPress(e.KeyChar)
  End Sub

  Private Sub txtCalories_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCalories.KeyPress
    e.Handled = Not IsNumericKeyPress(e.KeyChar)
  End Sub

  ''' <summary>
  ''' The time and distance Leave handlers store the value, clamp it and then re-check whether a
  ''' session can be added.
  ''' </summary>
  Private Sub txtTimeHH_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTimeHH.Leave
    FormatNumericControl(txtTimeHH, "0", 100)
    EnableAdd()
  End Sub

  Private Sub txtTimeMM_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTimeMM.Leave
    FormatNumericControl(txtTimeMM, "00", 59)
    EnableAdd()
  End Sub

  Private Sub txtTimeD_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTimeD.Leave
    ' A maximum of 0 means no cap, so the tenths box is not limited to 9 here.
    FormatNumericControl(txtTimeD, "0", 0)
    EnableAdd()
  End Sub

  Private Sub txtTimeSS_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTimeSS.Leave
    FormatNumericControl(txtTimeSS, "00", 59)
    EnableAdd()
  End Sub

  Private Sub txtPaceSS_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaceSS.Leave
    FormatNumericControl(txtPaceSS, "00", 59)
    EnableAdd()
  End Sub

  Private Sub txtMetres_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMetres.Leave
    ' Metres are shown with thousands separators. The raw number stays in Tag for saving and for
    ' the pace calculation.
    FormatNumericControl(txtMetres, "#,##0", 0)
    EnableAdd()
  End Sub

  ''' <summary>
  ''' Puts the raw Tag value back into the box on entry so the user edits digits without separators.
  ''' </summary>
  Private Sub txtMetres_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMetres.GotFocus
    txtMetres.Text = txtMetres.Tag
  End Sub

  ''' <summary>
  ''' Parses the box into Tag, caps it when maximum is positive and rewrites the Text in the given
  ''' format. An omitted maximum is Nothing, which is 0 for Integer, so it means no cap. For
  ''' example, "75" in the minutes box becomes Tag 59 and Text "59".
  ''' </summary>
  Private Sub FormatNumericControl(ByVal Ctrl As Control, ByVal Format As String, Optional ByVal maximum As Integer = Nothing)
    ' The leading "0" makes an empty box parse as 0 instead of throwing.
    Ctrl.Tag = CInt("0" + Ctrl.Text)
    If maximum > 0 Then
      If Ctrl.Tag > maximum Then
        Ctrl.Tag = maximum
      End If
    End If
    ' The format is inserted into a composite format string. For example, "00" turns Tag 5 into
    ' "05".
    Ctrl.Text = String.Format("{0:" & Format & "}", Ctrl.Tag)
  End Sub

  ''' <summary>
  ''' Calories take no cap and do not affect EnableAdd.
  ''' </summary>
  Private Sub txtCalories_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCalories.Leave
    FormatNumericControl(txtCalories, "#,##0")
  End Sub

  Private Sub txtCalories_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCalories.GotFocus
    txtCalories.Text = txtCalories.Tag
  End Sub


  ''' <summary>
  ''' Warm-up and warm-down use the same filter, Tag storage and raw-on-focus pattern as calories.
  ''' </summary>
  Private Sub txtWarmUp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWarmUp.KeyPress
    e.Handled = Not IsNumericKeyPress(e.KeyChar)
  End Sub
  Private Sub txtWarmUp_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarmUp.Leave
    FormatNumericControl(txtWarmUp, "#,##0")
  End Sub

    Private Sub txtWarmUp_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarmUp.GotFocus
        txtWarmUp.Text = txtWarmUp.Tag
    End Sub

  Private Sub txtWarmDown_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWarmDown.KeyPress
    e.Handled = Not IsNumericKeyPress(e.KeyChar)
  End Sub
  Private Sub txtWarmDown_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarmDown.Leave
    FormatNumericControl(txtWarmDown, "#,##0")
  End Sub

    Private Sub txtWarmDown_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarmDown.GotFocus
        txtWarmDown.Text = txtWarmDown.Tag
    End Sub


  ''' <summary>
  ''' Enables Add only when the total time and the distance are both nonzero. Unless the user has
  ''' typed a pace, it then fills the pace boxes with total time scaled to 500 m.
  ''' </summary>
  Public Sub EnableAdd()
    ' The first group is true when every time part is zero; the second when the metres are zero.
    ' Either one disables Add.
    If ((CInt(txtTimeHH.Text) = 0 Or Len(txtTimeHH.Text) = 0) AndAlso (CInt(txtTimeMM.Text) = 0 Or Len(txtTimeMM.Text) = 0) And (CInt(txtTimeSS.Text) = 0 Or Len(txtTimeSS.Text) = 0) And (CInt(txtTimeD.Text) = 0 Or Len(txtTimeD.Text) = 0)) Or (CInt(txtMetres.Text) = 0 Or Len(txtMetres.Text) = 0) Then
      btnAdd.Enabled = False
    Else
      btnAdd.Enabled = True
      ' A pace the user typed is never overwritten. The flag is raised by the pace boxes'
      ' TextChanged handlers.
      If Not gvboolManualPace Then
        Dim decPaceSec As Decimal
        Dim decPaceMin As Integer
        Dim decPaceSecond As Integer
        Dim decPaceTenths As Decimal
        Dim decPaceRounded As Decimal
        Dim decSecondsPart As Decimal

        ' Seconds per 500 m. For example, 450.5 s over 2000 m gives 450.5 × 500 / 2000 = 112.625.
        decPaceSec = (Me.GetTotalTime * 500) / CInt(txtMetres.Text)
        decPaceRounded = Math.Round(decPaceSec, 1)

        ' After rounding to 112.6, the seconds part is 52.6, the minutes are (112.6 − 52.6) / 60 =
        ' 1, the tenths are 0.6 and the whole seconds are 52. The boxes then show "1", "52" and
        ' "6".
        decSecondsPart = decPaceRounded Mod 60
        decPaceMin = CInt((decPaceRounded - decSecondsPart) / 60)
        decPaceTenths = decSecondsPart Mod 1
        decPaceSecond = CInt((decSecondsPart) - decPaceTenths)
        txtPaceM.Text = decPaceMin
        txtPaceSS.Text = Format(decPaceSecond, "00")
        txtPaceD.Text = Format(decPaceTenths * 10, "0")
        ' Writing to the pace boxes above fires their TextChanged handlers, which set the flag.
        ' This line resets it so later edits to time or distance still recalculate the pace.
        gvboolManualPace = False
      End If
    End If
  End Sub


  ''' <summary>
  ''' Adds hours, minutes, seconds and tenths into seconds. For example, 1, 02, 03 and 4 give 3600 +
  ''' 120 + 3 + 0.4 = 3723.4.
  ''' </summary>
  Public Function GetTotalTime() As Decimal
    GetTotalTime = CDec(txtTimeHH.Text) * 3600 + CDec(txtTimeMM.Text) * 60 + CDec(txtTimeSS.Text) + CDec(txtTimeD.Text) / 10
  End Function

  ''' <summary>
  ''' Sets the grid buttons from the split count and the current row position.
  ''' </summary>
  Private Sub GridButtonsEnable()

    ' Allows at most 20 splits and never removes the last remaining one.
    BtnInsert.Enabled = (gvobjSplitsDS.Tables("Split").Rows.Count < 20)
    BtnRemove.Enabled = (gvobjSplitsDS.Tables("Split").Rows.Count > 1)
    ' Up needs a row above. Down and Fill need a row below the current one.
    BtnUp.Enabled = (DGrSplits.CurrentCell.RowNumber > 0)
    BtnDown.Enabled = (DGrSplits.CurrentCell.RowNumber < gvobjSplitsDS.Tables("Split").Rows.Count - 1)
    BtnFill.Enabled = (DGrSplits.CurrentCell.RowNumber < gvobjSplitsDS.Tables("Split").Rows.Count - 1)

  End Sub

  ''' <summary>
  ''' Swaps the current split with the one above in both tables, then moves the selection with it.
  ''' </summary>
  Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
    MoveInterval("Split", DGrSplits.CurrentRowIndex, -1)
    ' The same swap is made on the display table so the grid and the saved data stay in step.
    MoveInterval("DisplaySplit", DGrSplits.CurrentRowIndex, -1)
    DGrSplits.UnSelect(DGrSplits.CurrentRowIndex)
    DGrSplits.Select(DGrSplits.CurrentRowIndex - 1)
    DGrSplits.CurrentRowIndex = DGrSplits.CurrentRowIndex - 1
    GridButtonsEnable()
  End Sub

  ''' <summary>
  ''' Mirror of BtnUp_Click: swaps with the row below and moves the selection down.
  ''' </summary>
  Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
    MoveInterval("Split", DGrSplits.CurrentRowIndex, 1)
    MoveInterval("DisplaySplit", DGrSplits.CurrentRowIndex, 1)
    DGrSplits.UnSelect(DGrSplits.CurrentRowIndex)
    DGrSplits.Select(DGrSplits.CurrentRowIndex + 1)
    DGrSplits.CurrentRowIndex = DGrSplits.CurrentRowIndex + 1
    GridButtonsEnable()
  End Sub

  ''' <summary>
  ''' Copies the current split over every split below it.
  ''' </summary>
  Private Sub BtnFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFill.Click
    CopyDownInterval(DGrSplits.CurrentRowIndex)
    SplitChanged()
  End Sub


  ''' <summary>
  ''' Removes the same index from both tables, then renumbers them so SplitNo matches position
  ''' again.
  ''' </summary>
  Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemove.Click
    gvobjSplitsDS.Tables("Split").Rows.RemoveAt(DGrSplits.CurrentRowIndex)
    gvobjSplitsDS.Tables("DisplaySplit").Rows.RemoveAt(DGrSplits.CurrentRowIndex)
    setIntervalNo()
    GridButtonsEnable()
    SplitChanged()
  End Sub

  ''' <summary>
  ''' Adds a split and shifts rows down from the current one, which leaves the current split
  ''' duplicated just below itself. For example, with rows A, B, C and current row 1, appending D
  ''' gives A, B, C, D. Copying 2→3 and then 1→2 gives A, B, B, C, numbered 1 to 4.
  ''' </summary>
  Private Sub BtnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInsert.Click
    Dim intIntervalCount As Integer
    Dim objRow As DataRow

    ' Default stored values are 120 s time and 120 s pace, which match the "2:00" strings in the
    ' display row. The shift loop below overwrites these defaults whenever it runs.
    objRow = gvobjSplitsDS.Tables("Split").NewRow()
    objRow("SplitNo") = gvobjSplitsDS.Tables("Split").Rows.Count + 1
    objRow("Time") = 120
    objRow("Distance") = 2000
    objRow("StrokeRate") = 20
    objRow("Pace") = 120
    objRow("HR") = 135
    gvobjSplitsDS.Tables("Split").Rows.Add(objRow)

    ' Same defaults in display form.
    objRow = gvobjSplitsDS.Tables("DisplaySplit").NewRow()
    objRow("SplitNo") = gvobjSplitsDS.Tables("DisplaySplit").Rows.Count + 1
    objRow("Time") = "2:00"
    objRow("Distance") = 2000
    objRow("StrokeRate") = 20
    objRow("Pace") = "2:00"
    objRow("HR") = 135
    gvobjSplitsDS.Tables("DisplaySplit").Rows.Add(objRow)

    ' Copies from the bottom up so that no row is overwritten before it has been copied down.
    For intIntervalCount = gvobjSplitsDS.Tables("Split").Rows.Count - 2 To DGrSplits.CurrentRowIndex Step -1
      CopyInterval("Split", intIntervalCount, 1)
      CopyInterval("DisplaySplit", intIntervalCount, 1)
    Next

    GridButtonsEnable()
    SplitChanged()
  End Sub

  ''' <summary>
  ''' Called after every split insert, remove and fill. Its body is empty, so the calls have no
  ''' effect.
  ''' </summary>
  Sub SplitChanged()

  End Sub


  ''' <summary>
  ''' Sets SplitNo (column 0) of both tables to each row's 1-based position. It loops over the
  ''' display table's count, so both tables must have the same number of rows.
  ''' </summary>
  Private Sub setIntervalNo()
    Dim rowCount As Integer

    For rowCount = 1 To gvobjSplitsDS.Tables("DisplaySplit").Rows.Count
      gvobjSplitsDS.Tables("Split").Rows(rowCount - 1).Item(0) = rowCount
      gvobjSplitsDS.Tables("DisplaySplit").Rows(rowCount - 1).Item(0) = rowCount
    Next rowCount


  End Sub

  ''' <summary>
  ''' Builds a table style for the split grid. Its MappingName must equal the bound table name,
  ''' "DisplaySplit", or the DataGrid ignores the style.
  ''' </summary>
  Sub SetupSplits()
    Dim GColumn As DataGridColumnStyle
    Dim GStyle As DataGridTableStyle
    GStyle = New DataGridTableStyle
    With GStyle
      .MappingName = "DisplaySplit"
      .RowHeaderWidth = 10
      .PreferredRowHeight = 10
      With .GridColumnStyles
        GColumn = New DataGridTextBoxColumn
        With GColumn
          .HeaderText = ml_string(1331, "Split")
          .MappingName = "SplitNo"
          .Alignment = HorizontalAlignment.Center
          .Width = 45
          .ReadOnly = True
        End With
        .Add(GColumn)
        ' The picker and numeric column styles receive the "Split" table even though the grid
        ' shows "DisplaySplit". The range values come from the formula helper for 0 and 5000
        ' seconds.
        GColumn = New DataGridDateTimePickerColumnStyle(gvobjSplitsDS.Tables("Split"), "H:mm:ss", formula.SecondstoDate(0), formula.SecondstoDate(5000))
        With GColumn
          .HeaderText = ml_string(175, "Time")
          .MappingName = "Time"
          .Alignment = HorizontalAlignment.Right
          .Width = 120
          .ReadOnly = False
        End With
        .Add(GColumn)
        ' Numeric column styles for distance, stroke rate and heart rate each take a table and
        ' three numbers: 0/5000/250, 15/80/2 and 30/230/2.
        GColumn = New DataGridNumericUpDownColumnStyle(gvobjSplitsDS.Tables("Split"), 0, 5000, 250)
        With GColumn
          .HeaderText = ml_string(492, "Meters")
          .MappingName = "Distance"
          .Alignment = HorizontalAlignment.Right
          .Width = 80
          .ReadOnly = False
        End With
        .Add(GColumn)
        GColumn = New DataGridDateTimePickerColumnStyle(gvobjSplitsDS.Tables("Split"), "m:ss", formula.SecondstoDate(0), formula.SecondstoDate(5000))
        With GColumn
          .HeaderText = ml_string(526, "Avg. Pace")
          .MappingName = "Pace"
          .Alignment = HorizontalAlignment.Right
          .Width = 81
          .ReadOnly = False
        End With
        .Add(GColumn)
        GColumn = New DataGridNumericUpDownColumnStyle(gvobjSplitsDS.Tables("Split"), 15, 80, 2)
        With GColumn
          .HeaderText = ml_string(1329, "Avg. SPM")
          .MappingName = "StrokeRate"
          .Alignment = HorizontalAlignment.Right
          .Width = 90
          .ReadOnly = False
        End With
        .Add(GColumn)
        GColumn = New DataGridNumericUpDownColumnStyle(gvobjSplitsDS.Tables("Split"), 30, 230, 2)
        With GColumn
          .HeaderText = ml_string(1330, "End HR")
          .MappingName = "HR"
          .Alignment = HorizontalAlignment.Right
          .Width = 81
          .ReadOnly = False
        End With
        .Add(GColumn)
      End With
    End With
    With DGrSplits
      ' The grid is bound to the display table. Its existing table styles are cleared first so
      ' only this style applies.
      .CaptionText = String.Empty : .DataSource = gvobjSplitsDS : .DataMember = "DisplaySplit" : .TableStyles.Clear() : .TableStyles.Add(GStyle) : .ReadOnly = True : .PreferredRowHeight = 10
    End With
  End Sub


  ''' <summary>
  ''' Swaps two rows by copying ItemArrays, then resets each row's SplitNo to its position. For
  ''' example, with RowIndex 2 and Offset -1, row 1 takes row 2's data as split 2, and row 2 takes
  ''' row 1's old data as split 3.
  ''' </summary>
  Private Sub MoveInterval(ByVal Table As String, ByVal RowIndex As Integer, ByVal Offset As Integer)
    'Moves an interval in a Dataset
    'Takes RowIndex which is the row absolute location in the DataTable and moves in the direction
    'indicated by the Offset (-1 for up 1 for down)
    Dim tblSplits As DataTable = gvobjSplitsDS.Tables(Table)
    ' Saves the target row's values before they are overwritten.
    Dim row1Items As Object() = tblSplits.Rows(RowIndex + Offset).ItemArray()

    tblSplits.Rows(RowIndex + Offset).ItemArray() = tblSplits.Rows(RowIndex).ItemArray()
    tblSplits.Rows(RowIndex + Offset)("SplitNo") = RowIndex + Offset + 1
    tblSplits.Rows(RowIndex).ItemArray() = row1Items
    tblSplits.Rows(RowIndex)("SplitNo") = RowIndex + 1
  End Sub

  ''' <summary>
  ''' Overwrites the row at RowIndex + Offset with the row at RowIndex. It keeps the target's own
  ''' position number in SplitNo.
  ''' </summary>
  Private Sub CopyInterval(ByVal Table As String, ByVal RowIndex As Integer, ByVal Offset As Integer)
    'Copies an Interval in a Dataset
    'Takes RowIndex which is the row absolute location in the DataTable and copies in the direction
    'indicated by the Offset (-1 for up 1 for down)
    Dim tblSplits As DataTable = gvobjSplitsDS.Tables(Table)

    tblSplits.Rows(RowIndex + Offset).ItemArray() = tblSplits.Rows(RowIndex).ItemArray()
    tblSplits.Rows(RowIndex + Offset)("SplitNo") = RowIndex + Offset + 1
  End Sub

  ''' <summary>
  ''' Copies each row onto the next one, moving downward. The starting row's values therefore spread
  ''' to every row below it. For example, from index 1 of 4 rows, rows 2 and 3 end up equal to row
  ''' 1.
  ''' </summary>
  Private Sub CopyDownInterval(ByVal FromRowIndex As Integer)
    'Copies an Interval down the dataset
    'Takes RowIndex which is the row absolute location in the Dataset
    'and copies DOWN

    Do While FromRowIndex < gvobjSplitsDS.Tables("Split").Rows.Count - 1
      CopyInterval("Split", FromRowIndex, 1)
      CopyInterval("DisplaySplit", FromRowIndex, 1)
      FromRowIndex += 1
    Loop
  End Sub

  'Added to flag when a manual override to pace has occured
  Private Sub txtPaceM_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaceM.TextChanged
    ' Any change to a pace box marks the pace as user-entered. That includes the program's own
    ' writes, which EnableAdd then undoes.
    gvboolManualPace = True
  End Sub

  Private Sub txtPaceSS_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaceSS.TextChanged
    gvboolManualPace = True
  End Sub

  Private Sub txtPaceD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaceD.TextChanged
    gvboolManualPace = True
  End Sub

#End Region

End Class
