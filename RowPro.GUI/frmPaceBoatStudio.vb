' Edits a pace boat: loads one boat, its splits, the session durations and the boat types into one
' DataSet, lets the user shape the boat on a Simple, Intermediate or Advanced tab, and saves it as
' a boat row plus split rows. Split data is kept twice: raw values in BoatSplit, and formatted
' strings in DisplaySplit, which the grid shows, and every edit path writes both at the same row
' index. Floating editors are placed over a text box or grid cell when it is entered, and they
' commit to the control's Tag and Text and to both tables when they lose focus. The gvboolReady
' flag is off while the form loads or changes controls in code, so change handlers and editors
' stay quiet until it is set again. GetBoatDataSet must run before anything reads the tables, and
' SetSplits must fill the duration and unit labels before setSplitCtrl or the split editors read
' them.
Option Explicit On

Imports RowPro.OleDb
Imports RowPro.Database
Partial Public Class frmPaceBoatStudio

    ''' <summary>
    ''' Holds every table the form uses: Boat (one row), BoatSplit (raw pace and SPM per split), the
    ''' session durations, the boat types, and the DisplaySplit table built for the grid.
    ''' </summary>
    Private gvobjBoatDS As New DataSet
    ''' <summary>
    ''' Each holds the control that an open floating editor writes back to, and Nothing when no edit
    ''' is open. gvobjCurrentControl is shared by the NumericUpDown, TimePicker and ctlPaceBox, and
    ''' holds the grid itself during cell edits; the others belong to the DateTimePicker,
    ''' PercentPicker and PaceTimePicker.
    ''' </summary>
    Private gvobjCurrentControl, gvobjCurrentDTPControl, gvobjCurrentPercentControl, gvobjCurrentPTPControl As Control
    ''' <summary>
    ''' False while loading or while controls are changed in code; handlers and Edit methods exit
    ''' early until it is True, so those changes neither rebuild splits nor open editors.
    ''' </summary>
    Private gvboolReady As Boolean = False
    ''' <summary>
    ''' Set by the ShowDialog overload before the form loads; zero loads boat 1 as a template, and
    ''' the value is compared with the id of an overwritten boat when the visual is saved.
    ''' </summary>
    Private gvintBoatId As Integer
    ''' <summary>
    ''' Visual settings of the boat; its VisualId comes from the loaded Boat row, the rower studio
    ''' edits it, and CreateBoat saves it in place or replaces it with a copy.
    ''' </summary>
    Private gvobjVisual As New Visual
    Private formula As New clsFormula

    ''' <summary>
    ''' Constructor, which adds a new TimePicker
    ''' to the SIMPLE boat tab.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()

        ' This call is required by the windows form designer
        InitializeComponent()

        ' Dynamically add a TimePicker to the SIMPLE
        ' (i.e. FirstTab) rowing tab.
        Me.TimePicker = New RowPro.GUI.TimePicker
        ' Hidden until a pace is edited; the 60 to 480 second range matches the pace limits used
        ' by EditCell and the grid's pace column.
        Me.TimePicker.MaxSeconds = 480
        Me.TimePicker.MinSeconds = 60
        Me.TimePicker.TextAlignment = HorizontalAlignment.Right
        Me.TimePicker.ShowUpDown = True
        Me.TimePicker.Visible = False
        Me.TimePicker.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.TimePicker.Location = New Point(552, 352)
        Me.TimePicker.Name = "TimePicker"
        Me.TimePicker.Size = New Size(88, 21)
        Me.TimePicker.Tag = "Pac0"
        ' Starts on the Simple page; TabBoatType_SelectedIndexChanged moves it to whichever page
        ' is selected, because SetLocationAndSize positions editors relative to that page.
        Me.TabSimple.Controls.Add(Me.TimePicker)

        ' Dynamically add a PaceTimePicker
        ' to the ADVANCED (i.e. LastTab)
        ' rowing tab.
        Me.PaceTimePicker = New PaceTimePicker
        ' Used by EditPaceTime for the split length in time units, which resets MinutesDigits and
        ' the seconds range on every edit, so these values are only the starting state.
        Me.PaceTimePicker.MaxSeconds = 26999
        Me.PaceTimePicker.MinSeconds = 60
        Me.PaceTimePicker.MinutesDigits = 1
        Me.PaceTimePicker.TextAlignment = HorizontalAlignment.Right
        Me.PaceTimePicker.ShowUpDown = True
        Me.PaceTimePicker.Visible = False
        Me.PaceTimePicker.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.PaceTimePicker.Location = New Point(420, 422)
        Me.PaceTimePicker.Name = "PaceTimePicker"
        Me.PaceTimePicker.Size = New Size(56, 21)
        Me.PaceTimePicker.Tag = "Pac0"
        Me.TabAdvanced.Controls.Add(Me.PaceTimePicker)
    End Sub

    Public Overloads Function ShowDialog(ByVal BoatId As Integer) As System.Windows.Forms.DialogResult

        ' Stored before the base ShowDialog runs, because the Load event raised inside that call
        ' reads this id.
        gvintBoatId = BoatId
        Return ShowDialog()

    End Function

    Private Sub frmPaceBoat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dr As DataRow
        Dim drIndex As Integer
        ' Must run first: every following step reads tables that this call fills.
        GetBoatDataSet(gvintBoatId)

        ' Any gender value other than M selects the female option.
        If gvobjBoatDS.Tables("Boat").Rows(0)("Gender") = "M" Then
            OptMale.Checked = True
        Else
            OptFemale.Checked = True
        End If

        ' Finds the combo index of the session whose Duration and UnitId match the boat's. When
        ' nothing matches, the loop runs out and leaves the index on the last session row; with no
        ' rows it stays -1.
        drIndex = -1
        For Each dr In gvobjBoatDS.Tables("[Session]").Rows
            drIndex += 1
            If dr("Duration") = gvobjBoatDS.Tables("Boat").Rows(0)("Duration") AndAlso dr("UnitId") = gvobjBoatDS.Tables("Boat").Rows(0)("UnitId") Then Exit For
        Next

        With Me
            ' The combo is filled while gvboolReady is still False, so the SelectedIndexChanged
            ' this raises does not call SetSplits.
            .CmbDuration.DataSource = gvobjBoatDS.Tables("[Session]")
            .CmbDuration.DisplayMember = "Description"
            .CmbDuration.ValueMember = "DurationValue"
            .CmbDuration.SelectedIndex = drIndex
            ' Set before the tab index, so that changing the tab runs
            ' TabBoatType_SelectedIndexChanged and, through it, SetSplits, which fills the
            ' duration and unit labels.
            gvboolReady = True
            .TabBoatType.SelectedIndex = CType(gvobjBoatDS.Tables("Boat").Rows(0)("Type"), Integer)
            .TxtName.Text = CType(gvobjBoatDS.Tables("Boat").Rows(0)("Name"), String)
            gvobjVisual.VisualId = CType(gvobjBoatDS.Tables("Boat").Rows(0)("VisualId"), Integer)
            .DGrSplits.DataSource = gvobjBoatDS.Tables("DisplaySplit")

            ' A Simple boat leaves the tab index at 0, which raises no change event, so the
            ' handler is called directly to run the same setup.
            If .TabBoatType.SelectedIndex = 0 Then
                Me.TabBoatType_SelectedIndexChanged(sender, e)
            End If
            ' Restores the stored split length over the default that SetSplits computed;
            ' setSplitCtrl reads LabUnitId, which SetSplits has just set.
            setSplitCtrl(CType(gvobjBoatDS.Tables("Boat").Rows(0)("Split"), Decimal))
        End With
        ' Applies the grid's column styles last, after DisplaySplit exists and has rows.
        SetupSplits()
    End Sub

    Private Sub frmPaceBoatStudio_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        ' Opens the context help topic for this form.
        LaunchContextHelp("Pace_Boat_Studio")
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' CreateBoat returns True when the boat is saved and also when the overwrite prompt is
        ' cancelled, so the form closes in both cases; any other answer keeps it open so the name
        ' can be changed.
        If CreateBoat(e) Then Me.Close()
    End Sub

    Private Sub GetBoatDataSet(Optional ByVal BoatId As Integer = 1)

        ' Id 0 stands for a new boat, which is seeded from the values of boat 1.
        If BoatId = 0 Then BoatId = 1
        Dim objParameters() As RowPro.Database.clsDatabase.typParameters
        objParameters = db.AddParameterToArray(objParameters, "BoatId", BoatId, 3)
        ' Each query adds its result to the same DataSet; the boat and split queries take the
        ' BoatId parameter and the last two take none.
        gvobjBoatDS = db.GetDataSet(gvobjBoatDS, db.sqlGetPaceBoat, objParameters)
        gvobjBoatDS = db.GetDataSet(gvobjBoatDS, db.sqlGetPaceBoatSplits, objParameters)
        gvobjBoatDS = db.GetDataSet(gvobjBoatDS, db.sqlGetDurations)
        gvobjBoatDS = db.GetDataSet(gvobjBoatDS, db.sqlGetBoatTypes)

        ' Built after the split query has run, because the display table is cloned from
        ' BoatSplit's schema.
        Me.CreateSplitDisplayTable("DisplaySplit")

    End Sub

    Private Sub CreateSplitDisplayTable(ByVal Name As String)
        Dim dtb As DataTable
        ' Clone copies only the schema, so the new table starts empty; Pace and SPM become strings
        ' to hold formatted text, and SplitNo and Duration are appended after BoatSplit's own
        ' columns.
        dtb = gvobjBoatDS.Tables("BoatSplit").Clone
        dtb.TableName = Name
        dtb.Columns("Pace").DataType = Type.GetType("System.String")
        dtb.Columns("SPM").DataType = Type.GetType("System.String")
        dtb.Columns.Add(New DataColumn("SplitNo", Type.GetType("System.String")))
        dtb.Columns.Add(New DataColumn("Duration", Type.GetType("System.String")))
        gvobjBoatDS.Tables.Add(dtb)

    End Sub

    Private Sub UpdateSplitDisplayTable(ByVal Name As String, ByVal SplitDuration As Integer, ByVal Duration As Integer, ByVal UnitId As Integer)

        Dim i, SplitDecimals As Integer
        Dim objValues() As Object
        Dim dtb As DataTable

        dtb = gvobjBoatDS.Tables(Name)
        ' The grid is unbound while the table is cleared and refilled, so it neither redraws nor
        ' tracks a current row through each change; it is bound again at the end.
        Me.DGrSplits.SetDataBinding(Nothing, "")
        ' Stops the grid's view from offering a blank row for adding new entries.
        CType(CType(Me.DGrSplits.BindingContext(gvobjBoatDS, Name), CurrencyManager).List, DataView).AllowNew = False
        dtb.Clear()
        'Get the number of decimal points to be showned within the duration
        If UnitId = 2 Then
            If SplitDuration >= 60 Then
                SplitDecimals = 3
            Else
                SplitDecimals = 2
            End If
        Else
            SplitDecimals = 1
        End If

        ' One row per whole split: Duration 2000 with SplitDuration 500 gives rows 0 to 3. Each
        ' row reads the BoatSplit row with the same index, so BoatSplit must hold at least that
        ' many rows.
        For i = 0 To Duration \ SplitDuration - 1

            ' Positions are filled by index: Pace at 0, SPM at 1, SplitNo at 3 and the range text
            ' at 4, so the cloned BoatSplit must have three columns with Pace and SPM first for
            ' the two appended columns to land at 3 and 4.
            objValues = dtb.NewRow.ItemArray
            objValues(0) = formula.MillisecondsToString(CType(gvobjBoatDS.Tables("BoatSplit").Rows(i)("Pace"), Decimal), 2)
            objValues(1) = gvobjBoatDS.Tables("BoatSplit").Rows(i)("SPM")
            objValues(3) = i + 1
            ' Range text for the split, such as 0 - 500 Meters; see SplitToString.
            objValues(4) = SplitToString(i + 1, SplitDuration, UnitId, Duration)
            dtb.Rows.Add(objValues)

        Next
        ' Rebinding shows the rebuilt rows and uses the table style set up by SetupSplits.
        Me.DGrSplits.SetDataBinding(gvobjBoatDS, Name)

    End Sub


    Public Function CreateBoat(ByVal e As System.EventArgs) As Boolean

        Dim dsTemp As New DataSet
        Dim olcConnection As New OleDbConnection(db.DBConnectionString)
        Dim olcCommand As New OleDbCommand(db.sqlDuplicateBoatCheck, olcConnection)
        Dim OverwriteBoat As Integer
        Dim strGender As String
        Dim intBoatId, i, intSplitCount As Integer
        Dim strdialogresult As String
        Dim booCreateBoat As Boolean = False

        ' Gender comes from the user's profile unless a boat with the same name exists, in which
        ' case the option buttons decide.
        strGender = clsUser.Gender
        ' Starts as Yes, so with no duplicate and no prompt the save branch runs.
        strdialogresult = "Yes"
        Try
        olcConnection.Open()
        olcCommand.Parameters.Add("UserId", clsUser.UserID)
        olcCommand.Parameters.Add("Name", TxtName.Text)
        ' The duplicate check returns the id of the user's boat with this name, or 0 when there is
        ' none; that id is then used as the boat to delete.
        OverwriteBoat = CType(olcCommand.ExecuteScalar(), Integer)
        olcCommand.Parameters.Clear()

        ' A nonzero id counts as True. The answer is compared as text: Cancel closes the form
        ' unsaved, Yes overwrites, and any other answer saves nothing and returns False.
        If OverwriteBoat Then
            'A boat name already exists! Overwrite it?
            strdialogresult = Messaging.MessageBox(MLString.ml_string(952, "Overwrite"), String.Format(MLString.ml_string(1350, "A Pace boat with name '{0}' is already being used! Do you wish to replace it?"), Me.TxtName.Text), Messaging.MessageBoxStyle.YesNoCancel)
            strGender = CType(IIf(OptMale.Checked, "M", "F"), String)
        End If

        ' intBoatId holds the split length stored in the Split column, not a boat id. Simple
        ' stores one split covering the whole duration, Intermediate four, and Advanced as many
        ' splits as the grid shows.
        Select Case TabBoatType.SelectedIndex
            Case 0 'Simple
                intSplitCount = 1
                ' The combo value is text: its first character is the unit id, and the text from
                ' the third character on is the duration.
                intBoatId = CType(CType(Mid(CType(CmbDuration.SelectedValue, String), 3), Double), Integer)
            Case 1 'Intermediate
                intSplitCount = 4
                intBoatId = CType(TxtSplit.Tag, Integer)
            Case 2 'Advanced
                intSplitCount = gvobjBoatDS.Tables("DisplaySplit").Rows.Count
                intBoatId = CType(TxtSplit.Tag, Integer)
        End Select


        If strdialogresult = "Cancel" Then
            booCreateBoat = True
        ElseIf strdialogresult = "Yes" Then
            ' Splits are deleted before the boat they belong to, with the old boat id as the one
            ' parameter of both statements.
            If OverwriteBoat Then
                'Delete the old boat params and the boat itself.
                olcCommand.Parameters.Add("BoatId", OverwriteBoat)
                olcCommand.CommandText = db.sqlDeleteBoatSplits
                olcCommand.ExecuteNonQuery()
                olcCommand.CommandText = db.sqlDeleteBoat
                olcCommand.ExecuteNonQuery()
                olcCommand.Parameters.Clear()
            End If

            'Save the visual information
            If gvintBoatId = OverwriteBoat Then
                ' When the boat being overwritten is the one this form opened, its visual is saved
                ' in place; otherwise gvobjVisual is replaced by its Copy, and the new boat row
                ' stores whichever VisualId results.
                gvobjVisual.Save()
            Else
                gvobjVisual = gvobjVisual.Copy()
            End If

            'OverwriteBoat was mostly likely changed due to it 
            'being used earlier to store the boat id of a boat
            'already named same as the one specified by the
            'user.
            OverwriteBoat = CType(db.GetNextID("Boat", "BoatID"), Integer)

            'Create the new boat params
            olcCommand.CommandText = db.sqlInsertBoat
            ' The new id comes from GetNextID, so an overwritten boat is created again under a new
            ' id rather than updated; duration and unit are parsed from the combo value as above.
            olcCommand.Parameters.Add("@BoatId", OverwriteBoat)
            olcCommand.Parameters.Add("@UserId", clsUser.UserID)
            olcCommand.Parameters.Add("@Name", TxtName.Text)
            olcCommand.Parameters.Add("@Type", TabBoatType.SelectedIndex)
            olcCommand.Parameters.Add("@Duration", CType(Mid(CType(CmbDuration.SelectedValue, String), 3), Double))
            olcCommand.Parameters.Add("@UnitId", CType(Mid(CType(CmbDuration.SelectedValue, String), 1, 1), Integer))
            olcCommand.Parameters.Add("@VisualId", gvobjVisual.VisualId)
            olcCommand.Parameters.Add("@Split", intBoatId)
            olcCommand.Parameters.Add("@Gender", strGender)

            olcCommand.ExecuteNonQuery()
            olcCommand.Parameters.Clear()
            olcCommand.CommandText = db.sqlInsertBoatSplit
            ' The split parameters are created once with their types, and only their values change
            ' for each row.
            olcCommand.Parameters.Add("BoatId", OverwriteBoat)
            olcCommand.Parameters.Add("SplitNo", RowPro.OleDb.OleDbType.Integer)
            olcCommand.Parameters.Add("Pace", RowPro.OleDb.OleDbType.Double)
            olcCommand.Parameters.Add("SPM", RowPro.OleDb.OleDbType.Integer)
            olcCommand.Parameters.Add("DutyCycle", RowPro.OleDb.OleDbType.Integer)
            ' Split numbers 1 to intSplitCount take Pace and SPM from BoatSplit rows 0 to
            ' intSplitCount - 1, so the stored order is the grid order that MoveSplit and
            ' CopySplit keep. The duty cycle is 33 for every split.
            For i = 1 To intSplitCount ' Or in advanced mode we add each split in the datagrid.
                olcCommand.Parameters("SplitNo").Value = i
                olcCommand.Parameters("Pace").Value = gvobjBoatDS.Tables("BoatSplit").Rows(i - 1)("Pace")
                olcCommand.Parameters("SPM").Value = gvobjBoatDS.Tables("BoatSplit").Rows(i - 1)("SPM")
                olcCommand.Parameters("DutyCycle").Value = 33
                olcCommand.ExecuteNonQuery()
            Next
            olcConnection.Close()
            olcConnection.Dispose()
            booCreateBoat = True
        End If
        Finally
            ' Runs on every exit, including when a database call throws; with no Catch, the
            ' exception still leaves the method.
            olcConnection.Dispose()
        End Try
        dsTemp.Dispose()
        Return booCreateBoat

    End Function

    Private Sub SetSplitValues(ByVal e As System.EventArgs)
        With Me
            ' Skipped while the form is loading or while controls are being changed in code.
            If Not gvboolReady Then Exit Sub
            Select Case .TabBoatType.SelectedIndex
                Case 0
                    .TabBoatType.SuspendLayout()
                    ' Simple and Intermediate share one picture, the two labels and the first pace
                    ' and SPM boxes; adding them to the selected page moves them there, since a
                    ' control has only one parent.
                    .TabBoatType.TabPages(0).Controls.AddRange(New System.Windows.Forms.Control() {Me.PicBoat, Me.LabPace, Me.LabSPM, Me.TxtPace0, Me.TxtSPM0})
                    .TxtSPM0.Text = CType(gvobjBoatDS.Tables("BoatSplit").Rows(0)("SPM"), String)
                    .TabBoatType.ResumeLayout()
                    'Simple
                    .TxtPace0.Text = formula.MillisecondsToString(CType(gvobjBoatDS.Tables("BoatSplit").Rows(0)("Pace"), Decimal), 2)
                    ' The text shows the formatted pace, while Tag keeps the raw value that
                    ' EditTime reads when the box is edited.
                    .TxtPace0.Tag = gvobjBoatDS.Tables("BoatSplit").Rows(0)("Pace")
                Case 1
                    .TabBoatType.SuspendLayout()
                    .TabBoatType.TabPages(1).Controls.AddRange(New System.Windows.Forms.Control() {Me.PicBoat, Me.LabPace, Me.LabSPM, Me.TxtPace0, Me.TxtSPM0})
                    .TabBoatType.ResumeLayout()
                    ' Intermediate reads BoatSplit rows 0 to 3, so the table must have at least
                    ' four rows.
                    .TxtSPM0.Text = CType(gvobjBoatDS.Tables("BoatSplit").Rows(0)("SPM"), String)
                    .TxtSPM1.Text = CType(gvobjBoatDS.Tables("BoatSplit").Rows(1)("SPM"), String)
                    .TxtSPM2.Text = CType(gvobjBoatDS.Tables("BoatSplit").Rows(2)("SPM"), String)
                    .TxtSPM3.Text = CType(gvobjBoatDS.Tables("BoatSplit").Rows(3)("SPM"), String)

                    .TxtPace0.Text = formula.MillisecondsToString(CType(gvobjBoatDS.Tables("BoatSplit").Rows(0)("Pace"), Decimal), 2)
                    .TxtPace1.Text = formula.MillisecondsToString(CType(gvobjBoatDS.Tables("BoatSplit").Rows(1)("Pace"), Decimal), 2)
                    .TxtPace2.Text = formula.MillisecondsToString(CType(gvobjBoatDS.Tables("BoatSplit").Rows(2)("Pace"), Decimal), 2)
                    .TxtPace3.Text = formula.MillisecondsToString(CType(gvobjBoatDS.Tables("BoatSplit").Rows(3)("Pace"), Decimal), 2)
                    .TxtPace0.Tag = gvobjBoatDS.Tables("BoatSplit").Rows(0)("Pace")
                    .TxtPace1.Tag = gvobjBoatDS.Tables("BoatSplit").Rows(1)("Pace")
                    .TxtPace2.Tag = gvobjBoatDS.Tables("BoatSplit").Rows(2)("Pace")
                    .TxtPace3.Tag = gvobjBoatDS.Tables("BoatSplit").Rows(3)("Pace")

                    'Intermediate
                Case 2
                    'Advanced
            End Select
        End With
    End Sub
    'Update the splits when duration changes
    Private Sub SetSplits(ByVal e As EventArgs)
        ' Duration comes from the combo value from its third character on, and the unit id from
        ' its first character.
        Dim intDuration As Integer = CType(CType(Mid(CType(CmbDuration.SelectedValue, String), 3), Double), Integer)
        Dim intSplit, intUnitId As Integer

        intUnitId = CType(Mid(CType(CmbDuration.SelectedValue, String), 1, 1), Integer)
        'Identify the split
        If Me.TabBoatType.SelectedIndex = 2 Then
            ' Advanced boats aim for segments of 500 in unit 1 and 120 in unit 2, clamp the count
            ' to 1 to 20, and divide the duration by it. 2000 in unit 1 gives 4 splits of 500;
            ' 20000 gives 40, clamped to 20, so splits of 1000; 300 gives 0, raised to 1, so one
            ' split of 300.
            If intUnitId = 1 Then
                intSplit = intDuration \ 500
            Else
                intSplit = intDuration \ 120
            End If
            If intSplit > 20 Then intSplit = 20
            If intSplit < 1 Then intSplit = 1
            intSplit = intDuration \ intSplit
        Else
            ' Simple and Intermediate use a quarter of the duration, by integer division.
            intSplit = intDuration \ 4
        End If

        ' These labels carry duration and unit to later handlers such as setSplitCtrl,
        ' TxtSplit_TextChanged and TxtSplit_Enter.
        LabDuration.Text = CType(intDuration, String)
        LabUnitId.Text = CType(intUnitId, String)
        'Calculate the split
        gvboolReady = False
        setSplitCtrl(intSplit)
        gvboolReady = True
        UpdateSplitDisplayTable("DisplaySplit", intSplit, intDuration, CType(LabUnitId.Text, Integer))

        'Quarter splits for Intermediate
        If TabBoatType.SelectedIndex = 1 Then
            ' Labels the four quarter ranges; duration 2000 in unit 1 gives 0 - 500, 500 - 1000,
            ' 1000 - 1500 and 1500 - 2000 Meters.
            LblQuarter1.Text = CType(SplitToString(1, intSplit, CType(LabUnitId.Text, Integer), intDuration), String)
            LblQuarter2.Text = CType(SplitToString(2, intSplit, CType(LabUnitId.Text, Integer), intDuration), String)
            LblQuarter3.Text = CType(SplitToString(3, intSplit, CType(LabUnitId.Text, Integer), intDuration), String)
            LblQuarter4.Text = CType(SplitToString(4, intSplit, CType(LabUnitId.Text, Integer), intDuration), String)
        End If

        ' Refreshes the shared text boxes from BoatSplit last, once the display table matches the
        ' new split length.
        SetSplitValues(e)

    End Sub

    Private Function SplitToString(ByVal SplitNo As Integer, ByVal SplitVal As Integer, ByVal UnitId As Integer, ByVal Duration As Integer, Optional ByVal Offset As Integer = 0) As Object
        Dim strMeters As String
        Dim strReturn As String
        Dim intDecimals As Integer
        Dim strUnit As String

        ' Only units 1 and 2 get a suffix; for any other unit strUnit stays unassigned, and VB
        ' concatenation treats it as empty, as it does the unassigned strReturn.
        Select Case UnitId
            Case 1 'Meters
                strUnit = ml_string(1349, " Meters")
            Case 2 'Minutes
                strUnit = ml_string(1348, " Minutes")
                intDecimals = 2
        End Select

        ' Start of the range: split length times the split's zero-based position, shifted by
        ' Offset.
        strMeters = CType(SplitVal * (Offset + (SplitNo - 1)), String)
        ' Unit 1 shows the plain number; other units format it with MillisecondsToString at two
        ' decimals, after parsing the number back from the text.
        If UnitId = 1 Then
            strReturn = strReturn & strMeters
        Else
            strReturn = strReturn & formula.MillisecondsToString(CType(strMeters, Decimal), intDecimals)
        End If

        strReturn = strReturn & " - "

        ' The last split ends at the full duration, so any remainder falls into it: duration 2100
        ' with splits of 500 gives 2100 \ 500 = 4 splits, and split 4 reads 1500 - 2100 Meters.
        ' Every other split ends one split length after its start.
        If SplitNo + Offset <> Duration \ SplitVal Then
            strMeters = CType(SplitVal * (Offset + SplitNo), String)
        Else
            strMeters = CType(Duration, String)
        End If

        If UnitId = 1 Then
            strReturn = strReturn & strMeters
        Else
            strReturn = strReturn & formula.MillisecondsToString(CType(strMeters, Decimal), intDecimals)
        End If
        strReturn = strReturn & strUnit
        SplitToString = strReturn

    End Function
    Private Sub TxtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtName.TextChanged
        ' Saving needs a non-empty name, because CreateBoat looks up duplicates by name.
        btnSave.Enabled = TxtName.TextLength <> 0
    End Sub

    Private Sub TabBoatType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabBoatType.SelectedIndexChanged

        ' Ignored during load until gvboolReady is set; Load calls this handler directly for the
        ' Simple tab.
        If gvboolReady = False Then Exit Sub
        Me.TabBoatType.SuspendLayout()
        ' Cleared while the three editors move onto the newly selected page, so events raised by
        ' the move find the form not ready; SetLocationAndSize positions editors relative to this
        ' page, so they must be on it.
        gvboolReady = False
        Me.TabBoatType.TabPages(TabBoatType.SelectedIndex).Controls.AddRange(New System.Windows.Forms.Control() {Me.NumericUpDown, Me.TimePicker, Me.PercentPicker})
        gvboolReady = True
        Me.TabBoatType.ResumeLayout()
        ' Recomputes split lengths and display rows for the new boat type.
        SetSplits(e)

    End Sub

    Private Sub CmbDuration_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbDuration.SelectedIndexChanged
        ' Duration changes during load are ignored; afterwards they recompute the splits.
        If Not gvboolReady Then Exit Sub
        SetSplits(e)
    End Sub

    Private Sub TxtName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtName.GotFocus
        ' Selecting all the text lets a typed name replace the old one.
        TxtName.SelectAll()
    End Sub

    Private Sub EditNumber(ByVal Ctrl As System.Windows.Forms.TextBox, Optional ByVal Max As Integer = 5000, Optional ByVal Min As Integer = 0, Optional ByVal Increment As Integer = 500)
        If Not gvboolReady Then Exit Sub
        ' Commits and hides any edit still open in the NumericUpDown before it is reused for this
        ' box.
        LeaveNumericUpDown()

        SetLocationAndSize(Me.NumericUpDown, Ctrl)

        Me.NumericUpDown.Maximum = Max
        Me.NumericUpDown.Minimum = Min
        Me.NumericUpDown.Increment = Increment
        'Make sure value is within bounsds.
        If CType(Ctrl.Text, Double) < Min Then
            Me.NumericUpDown.Value = Me.NumericUpDown.Minimum
        ElseIf CType(Ctrl.Text, Double) > Max Then
            Me.NumericUpDown.Value = Me.NumericUpDown.Maximum
        Else
            Me.NumericUpDown.Value = CType(Ctrl.Text, Double)
        End If
        ' Remembered so LeaveNumericUpDown knows which box receives the value.
        gvobjCurrentControl = Ctrl
        Ctrl.Invalidate()
        Me.NumericUpDown.Visible = True
        Me.NumericUpDown.BringToFront()
        Me.NumericUpDown.Focus()
        Me.NumericUpDown.Select()
    End Sub
    Private Sub EditSPM(ByVal Ctrl As System.Windows.Forms.Control, Optional ByVal Max As Integer = 5000, Optional ByVal Min As Integer = 0, Optional ByVal Increment As Integer = 500)
        ' The optional arguments are ignored; SPM boxes always edit 15 to 80 in steps of 1.
        EditNumber(CType(Ctrl, TextBox), 80, 15, 1)
    End Sub
    Private Sub EditPace(ByVal Ctrl As System.Windows.Forms.Control, Optional ByVal Max As Integer = 5000, Optional ByVal Min As Integer = 0, Optional ByVal Increment As Integer = 500)
        ' The optional arguments are ignored; pace boxes always open ctlPaceBox with limits 480
        ' and 60.
        EditTime(CType(Ctrl, TextBox), 480, 60, 1)
    End Sub

    Private Sub TxtSPM0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSPM0.Enter
        ' Each SPM box opens the shared NumericUpDown over itself when it gains focus; the
        ' arguments passed here are not used by EditSPM.
        EditSPM(Me.TxtSPM0, 5000, 0, 500)
    End Sub

    Private Sub TxtSPM1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSPM1.Enter
        EditSPM(Me.TxtSPM1, 5000, 0, 500)
    End Sub

    Private Sub TxtSPM2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSPM2.Enter
        EditSPM(Me.TxtSPM2, 5000, 0, 500)
    End Sub

    Private Sub TxtSPM3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSPM3.Enter
        EditSPM(Me.TxtSPM3, 5000, 0, 500)
    End Sub

    Private Sub TxtPace0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPace0.Enter
        ' Each pace box opens ctlPaceBox over itself; the arguments passed here are not used by
        ' EditPace.
        EditPace(TxtPace0, 5000, 0, 500)
    End Sub

    Private Sub TxtPace1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPace1.Enter
        EditPace(TxtPace1, 5000, 0, 500)
    End Sub

    Private Sub TxtPace2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPace2.Enter
        EditPace(TxtPace2, 5000, 0, 500)
    End Sub

    Private Sub TxtPace3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPace3.Enter
        EditPace(TxtPace3, 5000, 0, 500)
    End Sub

#Region "New SplitPacker"
    Private Sub DGrSplits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGrSplits.Click
        ' Refreshes the Up, Down and Fill buttons for the row that was clicked.
        GridButtonsEnable()
    End Sub

    ''' <summary>
    ''' Poor mans string format cut specialized for pace (with two decimals)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetCtrlDate(ByVal Ctrl As System.Windows.Forms.TextBox, ByVal value As Integer)
        ' The text holds the pace formatted with two decimals, and Tag the raw value that the
        ' editors read.
        Ctrl.Text = formula.MillisecondsToString(value, 2)
        Ctrl.Tag = value
    End Sub

    ''' <summary>
    ''' Poor mans string format cut specialized for SPM
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetCtrlValue(ByVal Ctrl As System.Windows.Forms.TextBox, ByVal value As Integer)
        ' Relies on VB converting the integer to text implicitly.
        Ctrl.Text = value
    End Sub

    Private Sub MoveSplit(ByVal Table As String, ByVal RowIndex As Integer, ByVal Offset As Integer)

        Dim dt As DataTable
        Dim objTempPace As Object
        Dim objTempSPM As Object

        dt = gvobjBoatDS.Tables(Table)

        ' Swaps only Pace and SPM between this row and the row at RowIndex + Offset; SplitNo and
        ' Duration stay put, so the ranges keep their order while the values move. That neighbour
        ' must exist, which GridButtonsEnable ensures by disabling Up on the first row and Down on
        ' the last.
        objTempPace = dt.Rows(RowIndex)("Pace")
        objTempSPM = dt.Rows(RowIndex)("SPM")

        dt.Rows(RowIndex)("Pace") = dt.Rows(RowIndex + Offset)("Pace")
        dt.Rows(RowIndex)("SPM") = dt.Rows(RowIndex + Offset)("SPM")

        dt.Rows(RowIndex + Offset)("Pace") = objTempPace
        dt.Rows(RowIndex + Offset)("SPM") = objTempSPM

    End Sub

    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        ' Both tables are swapped alike so BoatSplit rows keep matching grid rows; the selection
        ' then follows the moved values up one row.
        Me.MoveSplit("BoatSplit", DGrSplits.CurrentRowIndex, -1)
        Me.MoveSplit("DisplaySplit", DGrSplits.CurrentRowIndex, -1)
        DGrSplits.UnSelect(DGrSplits.CurrentRowIndex)
        DGrSplits.Select(DGrSplits.CurrentRowIndex - 1)
        DGrSplits.CurrentRowIndex = DGrSplits.CurrentRowIndex - 1
        GridButtonsEnable()
    End Sub

    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        ' Same as moving up, but the values and the selection go down one row.
        Me.MoveSplit("BoatSplit", DGrSplits.CurrentRowIndex, 1)
        Me.MoveSplit("DisplaySplit", DGrSplits.CurrentRowIndex, 1)
        DGrSplits.UnSelect(DGrSplits.CurrentRowIndex)
        DGrSplits.Select(DGrSplits.CurrentRowIndex + 1)
        DGrSplits.CurrentRowIndex = DGrSplits.CurrentRowIndex + 1
        GridButtonsEnable()
    End Sub

    Private Sub BtnFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFill.Click
        ' Copies the selected split's values into every row below it.
        CopyDownSplit(DGrSplits.CurrentRowIndex)
    End Sub

    Private Function GetSplitValue() As Object
        ' Turns the current grid column into its mapping name and reads the raw value from
        ' BoatSplit at the same row, not the formatted text in DisplaySplit.
        Return gvobjBoatDS.Tables("BoatSplit").Rows(DGrSplits.CurrentCell.RowNumber)(DGrSplits.TableStyles(0).GridColumnStyles(DGrSplits.CurrentCell.ColumnNumber).MappingName)
    End Function

    Private Sub EditCell(ByVal DGrid As System.Windows.Forms.DataGrid, ByVal e As System.EventArgs)

        Dim Ctrl As Control
        Dim objMin, objMax, objValue As Object

        'This is done to fix a rare but annoying bug where when first clicking
        'the grid, the cell becomes editable instead of the mouse click having
        'filled the ctrlpacker with the edited cell value and when pressing enter 
        'left the packer ctrl the value was updated in the underlying datatable.
        If DGrid.Tag = DGrid.CurrentCell.RowNumber & "," & DGrid.CurrentCell.ColumnNumber Then
            Select Case DGrid.CurrentCell.ColumnNumber
                Case 2
                    Me.InvokeLostFocus(Me.TimePicker, e)
                Case 3
                    Me.InvokeLostFocus(Me.NumericUpDown, e)
                Case 4
                    Me.InvokeLostFocus(Me.PercentPicker, e)
            End Select
        End If
        ' Nothing more is done while a grid edit is already open.
        If Me.gvobjCurrentControl Is DGrid Then Exit Sub
        Select Case DGrid.CurrentCell.ColumnNumber
            ' Columns 2 and 3 are Pace and SPM, following the column order built in SetupSplits.
            Case 2 ' Pace
                Ctrl = Me.TimePicker
                objMin = 60
                objMax = 480

                objValue = GetSplitValue()
            Case 3 ' SPM
                Ctrl = Me.NumericUpDown
                objMin = 15
                objMax = 80
                Me.NumericUpDown.Increment = 5

                objValue = GetSplitValue()
            Case 4 ' Duty Cycle
                Ctrl = Me.PercentPicker
                objMin = formula.SecondstoDate(0)
                objMax = formula.SecondstoDate(3600)
                objValue = formula.SecondstoDate(CType(GetSplitValue(), Integer))
        End Select
        ' Clamps the raw value into the editor's range; an SPM of 12 opens at 15.
        If objValue < objMin Then
            objValue = objMin
        ElseIf objValue > objMax Then
            objValue = objMax
        End If
        If Ctrl Is Me.NumericUpDown Then
            Me.NumericUpDown.Maximum = CType(objMax, Decimal)
            Me.NumericUpDown.Minimum = CType(objMin, Decimal)
            Me.NumericUpDown.Value = CType(objValue, Decimal)
        ElseIf Ctrl Is Me.TimePicker Then
            Me.TimePicker.MaxSeconds = objMax
            Me.TimePicker.MinSeconds = objMin
            Me.TimePicker.Seconds = objValue

        ElseIf Ctrl Is Me.PercentPicker Then
            Me.PercentPicker.Maximum = CType(objMax, Decimal)
            Me.PercentPicker.Minimum = CType(objMin, Decimal)
            Me.PercentPicker.Value = CType(objValue, Decimal)
        End If

        ' Moves the grid's row selection to the cell being edited.
        DGrid.UnSelect(DGrid.CurrentRowIndex)
        DGrid.Select(DGrid.CurrentCell.RowNumber)
        DGrid.CurrentRowIndex = DGrid.CurrentCell.RowNumber
        If Not IsNothing(Ctrl) Then
            SetLocationAndSize(Ctrl, DGrid)
            gvobjCurrentControl = DGrid
            GridButtonsEnable()
            ' The editor and the grid both store row,col: the editor's Leave handler passes its
            ' copy to SetSplitValue, and the grid's copy is what the same-cell check above
            ' compares.
            Ctrl.Tag = DGrid.CurrentCell.RowNumber & "," & DGrid.CurrentCell.ColumnNumber
            DGrid.Tag = DGrid.CurrentCell.RowNumber & "," & DGrid.CurrentCell.ColumnNumber
            Ctrl.Visible = True
            Ctrl.BringToFront()
            Ctrl.Focus()
            Ctrl.Select()

        End If
    End Sub
#End Region

    'Method which makes the rower editable
    Private Sub EditDateTime(ByVal Ctrl As Control, Optional ByVal Max As Integer = 5000, Optional ByVal Min As Integer = 0, Optional ByVal Increment As Integer = 500)
        If Not gvboolReady Then Exit Sub

        SetLocationAndSize(Me.DateTimePicker, Ctrl)

        DateTimePicker.MaxDate = formula.SecondstoDate(Max)
        DateTimePicker.MinDate = formula.SecondstoDate(Min)

        ' Tag holds seconds; values outside the range open at the nearest limit, and values inside
        ' are converted with SecondstoDate.
        If Ctrl.Tag < Min Then
            DateTimePicker.Value = DateTimePicker.MinDate
        ElseIf Ctrl.Tag > Max Then
            DateTimePicker.Value = DateTimePicker.MaxDate
        Else
            DateTimePicker.Value = formula.SecondstoDate(CType(Ctrl.Tag, Integer))
        End If

        ' Read by DateTimePicker_Leave to know where the picked time goes.
        gvobjCurrentDTPControl = Ctrl
        Ctrl.Invalidate()
        DateTimePicker.Visible = True
        DateTimePicker.BringToFront()
        DateTimePicker.Focus()
        DateTimePicker.Select()

    End Sub

    Private Sub EditTime(ByVal Ctrl As TextBox, Optional ByVal Max As Decimal = 480, Optional ByVal Min As Decimal = 60, Optional ByVal Increment As Integer = 1)

        If Not gvboolReady Then Exit Sub
        ' No clamping happens here; ctlPaceBox gets the limits and takes the raw pace from the
        ' box's Tag.
        SetLocationAndSize(Me.ctlPaceBox, Ctrl)
        Me.ctlPaceBox.MaxTime = Max
        Me.ctlPaceBox.MinTime = Min
        Me.ctlPaceBox.Time = CType(Ctrl.Tag, Decimal)
        ' Shares gvobjCurrentControl with the NumericUpDown and TimePicker, so only one of these
        ' edits can be open at a time.
        gvobjCurrentControl = Ctrl
        Ctrl.Invalidate()
        Me.ctlPaceBox.Visible = True
        Me.ctlPaceBox.BringToFront()
        Me.ctlPaceBox.Focus()
        Me.ctlPaceBox.Select()
        Me.ctlPaceBox.SelectAll()

    End Sub

    Private Sub EditPercent(ByVal Ctrl As TextBox, Optional ByVal Max As Integer = 50, Optional ByVal Min As Integer = 25, Optional ByVal Increment As Integer = 1)

        If Not gvboolReady Then Exit Sub

        SetLocationAndSize(Me.PercentPicker, Ctrl)

        ' Takes the box's font so the overlay matches it; Tag holds the percentage, clamped to the
        ' range, which is 25 to 50 by default.
        PercentPicker.Font = Ctrl.Font
        PercentPicker.Maximum = Max
        PercentPicker.Minimum = Min

        If Ctrl.Tag < Min Then
            PercentPicker.Value = PercentPicker.Minimum
        ElseIf Ctrl.Tag > Max Then
            PercentPicker.Value = PercentPicker.Maximum
        Else
            PercentPicker.Value = CType(Ctrl.Tag, Decimal)
        End If

        ' Read by PercentPicker_Leave to know where the value goes.
        gvobjCurrentPercentControl = Ctrl
        Ctrl.Invalidate()
        PercentPicker.Visible = True
        PercentPicker.BringToFront()
        PercentPicker.Focus()
        PercentPicker.Select()

    End Sub

#Region " DateTimePicker"

    Private Sub SetLocationAndSize(ByRef ShowCtrl As Control, ByVal BaseCtrl As Control)

        Dim intX, intY As Integer
        Dim objCtrl As Object

        ' Adds up the location of the base control and of each parent until the parent is the
        ' selected tab page, giving a position relative to that page, where the editors live; the
        ' base control must be inside the selected page.
        intX = 0
        intY = 0
        objCtrl = BaseCtrl
        intX = intX + BaseCtrl.Location.X
        intY = intY + BaseCtrl.Location.Y
        Do While objCtrl.Parent.Name <> Me.TabBoatType.TabPages(Me.TabBoatType.SelectedIndex).Name

            intX = intX + objCtrl.Parent.Location.X
            intY = intY + objCtrl.Parent.Location.Y
            objCtrl = objCtrl.Parent
        Loop

        ' Over the grid, the editor covers the current cell: the cell bounds give the offset, the
        ' column style gives the width, and PreferredRowHeight the height.
        If BaseCtrl Is Me.DGrSplits Then
            ShowCtrl.Location = New Point(intX + Me.DGrSplits.GetCurrentCellBounds.Left, intY + Me.DGrSplits.GetCurrentCellBounds.Top)
            ShowCtrl.Size = New Size(Me.DGrSplits.TableStyles.Item(0).GridColumnStyles(Me.DGrSplits.CurrentCell.ColumnNumber()).Width, Me.DGrSplits.PreferredRowHeight)
        ElseIf ShowCtrl Is Me.ctlPaceBox Then
            ShowCtrl.Location = New Point(intX + 16, intY + 48)
            ShowCtrl.Size = BaseCtrl.Size
        Else
            ' Other editors cover the base control exactly.
            ShowCtrl.Location = New Point(intX, intY)
            ShowCtrl.Size = BaseCtrl.Size
        End If
    End Sub

#End Region

#Region "DataGrid Buttons"

    Private Sub GridButtonsEnable()

        ' Up needs a row above and Down a row below; Fill is off on the last row, since there is
        ' nothing below it to fill.
        BtnUp.Enabled = Me.DGrSplits.CurrentCell.RowNumber > 0
        BtnDown.Enabled = Me.DGrSplits.CurrentCell.RowNumber < gvobjBoatDS.Tables("DisplaySplit").Rows.Count - 1
        BtnFill.Enabled = Me.DGrSplits.CurrentCell.RowNumber < gvobjBoatDS.Tables("DisplaySplit").Rows.Count - 1

    End Sub

#End Region

    Private Sub SetValue(ByVal Ctrl As String, ByVal Value As Decimal)

        Dim objCtrl, objIndex As Object

        'Exit if not all objects are initialized
        'if no controls are present, or are not ready
        If gvboolReady = False Then Exit Sub

        'Seperate controlname from row index.
        objCtrl = Replace(Ctrl.ToUpper(), "TXT", "", 1, -1)
        ' Derives the target from the control name: TXT is removed, and a trailing digit becomes
        ' the row index mod 6. TxtPace2 gives PACE and row 2; TxtSPM0 gives SPM and row 0;
        ' TxtSplit gives SPLIT with no digit, so row 0, and matches neither case, so nothing is
        ' written.
        objIndex = Mid(CType(objCtrl, String), CType(objCtrl.length, Integer), 1)

        If IsNumeric(objIndex) Then
            objIndex = objIndex Mod 6
            objCtrl = Mid(CType(objCtrl, String), 1, CType(objCtrl.length - 1, Integer))
        Else
            objIndex = 0
        End If

        Select Case objCtrl
            Case "PACE"
                ' The raw value goes into BoatSplit and the formatted text into DisplaySplit,
                ' keeping both tables aligned on the same row.
                gvobjBoatDS.Tables("BoatSplit").Rows(CType(objIndex, Integer))("Pace") = Value
                gvobjBoatDS.Tables("DisplaySplit").Rows(CType(objIndex, Integer))("Pace") = formula.MillisecondsToString(Value, 2)
            Case "SPM"
                ' SPM is converted with Convert.ToInt32, which rounds, before it is stored in
                ' either table.
                gvobjBoatDS.Tables("BoatSplit").Rows(CType(objIndex, Integer))("SPM") = Convert.ToInt32(Value)
                gvobjBoatDS.Tables("DisplaySplit").Rows(CType(objIndex, Integer))("SPM") = Convert.ToInt32(Value)
        End Select

    End Sub

    Private Sub SetSplitValue(ByVal Value As Decimal, ByVal Index As String)

        Dim RowNumber, ColNumber As Integer

        ' Index is the row,col text stored by EditCell: 3,2 gives row 3 and column 2, whose
        ' mapping name picks the field to write.
        RowNumber = CType(Mid(Index, 1, InStr(Index, ",") - 1), Integer)
        ColNumber = CType(Mid(Index, InStr(Index, ",") + 1), Integer)
        Select Case DGrSplits.TableStyles(0).GridColumnStyles(ColNumber).MappingName
            Case "SPM"
                ' Each case writes the raw value to BoatSplit and its display form to
                ' DisplaySplit; only the duty cycle is shown through PercentToString.
                gvobjBoatDS.Tables("BoatSplit").Rows(RowNumber)(DGrSplits.TableStyles(0).GridColumnStyles(ColNumber).MappingName) = Convert.ToInt32(Value)
                gvobjBoatDS.Tables("DisplaySplit").Rows(RowNumber)(DGrSplits.TableStyles(0).GridColumnStyles(ColNumber).MappingName) = Convert.ToInt32(Value)
            Case "DutyCycle"
                gvobjBoatDS.Tables("BoatSplit").Rows(RowNumber)(DGrSplits.TableStyles(0).GridColumnStyles(ColNumber).MappingName) = Convert.ToInt32(Value)
                gvobjBoatDS.Tables("DisplaySplit").Rows(RowNumber)(DGrSplits.TableStyles(0).GridColumnStyles(ColNumber).MappingName) = formula.PercentToString(Convert.ToInt32(Value))
            Case "Pace"
                gvobjBoatDS.Tables("BoatSplit").Rows(RowNumber)(DGrSplits.TableStyles(0).GridColumnStyles(ColNumber).MappingName) = Value
                gvobjBoatDS.Tables("DisplaySplit").Rows(RowNumber)(DGrSplits.TableStyles(0).GridColumnStyles(ColNumber).MappingName) = formula.MillisecondsToString(Value, 2)

        End Select

    End Sub

    Private Sub setSplitCtrl(ByVal Value As Decimal)
        ' Tag keeps the raw split length for TxtSplit_TextChanged and the editors; unit 1 shows it
        ' as a plain number, other units as a time with no decimals. This reads LabUnitId, so
        ' SetSplits must set that label first, and a changed text raises TxtSplit_TextChanged.
        TxtSplit.Tag = Value
        If CType(LabUnitId.Text, Double) = 1 Then
            TxtSplit.Text = CType(Value, String)
        Else
            TxtSplit.Text = formula.MillisecondsToString(Value, 0)
        End If
    End Sub

    Private Sub CopySplit(ByVal Table As String, ByVal RowIndex As Integer, ByVal Offset As Integer)

        Dim dt As DataTable

        dt = gvobjBoatDS.Tables(Table)

        ' Overwrites only Pace and SPM of the row at RowIndex + Offset with this row's values.
        dt.Rows(RowIndex + Offset)("Pace") = dt.Rows(RowIndex)("Pace")
        dt.Rows(RowIndex + Offset)("SPM") = dt.Rows(RowIndex)("SPM")

    End Sub

    Private Sub CopyDownSplit(ByVal FromRowIndex As Integer)
        ' Each pass copies row n into n + 1 and moves on, so the start row's values spread to
        ' every later row: starting at row 1 of 5 copies 1 to 2, 2 to 3 and 3 to 4. Starting on or
        ' past the last row does nothing.
        Do Until FromRowIndex >= (gvobjBoatDS.Tables("DisplaySplit").Rows.Count - 1)
            CopySplit("BoatSplit", FromRowIndex, 1)
            CopySplit("DisplaySplit", FromRowIndex, 1)
            FromRowIndex = FromRowIndex + 1
        Loop

    End Sub


    Private Sub btnColorStudio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnColorStudio.Click
        Dim frmView As New RowPro.GUI.frmRowerStudio
        ' The rower studio edits gvobjVisual modally, and the form is disposed after it closes.
        frmView.ShowDialog(gvobjVisual, gvintBoatId)
        frmView.Dispose()
    End Sub

#Region "New NumericUpDown"

    Private Sub NumericUpDown_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown.Leave

        ' Leaving the editor commits or keeps the edit through the same path EditNumber uses.
        LeaveNumericUpDown()

    End Sub

    Private Sub LeaveNumericUpDown()

        ' With no target this only hides the editor, as when EditNumber calls it before opening a
        ' new edit.
        If Not IsNothing(Me.gvobjCurrentControl) Then
            If Me.gvobjCurrentControl Is Me.DGrSplits Then
                'Same cell
                If Me.DGrSplits.ContainsFocus Then
                    If Me.DGrSplits.CurrentCell.RowNumber & "," & Me.DGrSplits.CurrentCell.ColumnNumber() = Me.NumericUpDown.Tag Then
                        Me.NumericUpDown.Focus()
                        Exit Sub
                    End If
                End If
                'Other cell
                Me.SetSplitValue(Me.NumericUpDown.Value, CType(Me.NumericUpDown.Tag, String))
                Me.NumericUpDown.Tag = ""
            Else
                ' For a text box, focus still inside the box keeps the edit open; otherwise the
                ' value goes into the box's Tag and text, and SetValue passes it to the split
                ' tables.
                If gvobjCurrentControl.ContainsFocus Then
                    Me.NumericUpDown.Focus()
                    Exit Sub
                Else
                    gvobjCurrentControl.Tag = Me.NumericUpDown.Value
                    gvobjCurrentControl.Text = CType(NumericUpDown.Value, String)
                    Me.SetValue(gvobjCurrentControl.Name, Me.NumericUpDown.Value)
                End If
            End If
        End If
        ' Hides the editor and forgets the target, so a later Leave only hides it until another
        ' edit starts.
        NumericUpDown.Visible = False
        gvobjCurrentControl = Nothing

    End Sub

#End Region

#Region "New DateTimePicker"

    Private Sub DateTimePicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker.Leave

        ' Any error in this handler is ignored and execution resumes at the next statement,
        ' including when no target is set.
        On Error Resume Next
        If Me.gvobjCurrentDTPControl Is Me.DGrSplits Then
            'Same cell
            If Me.DGrSplits.ContainsFocus Then
                If Me.DGrSplits.CurrentCell.RowNumber & "," & Me.DGrSplits.CurrentCell.ColumnNumber() = Me.DateTimePicker.Tag Then
                    ' On the same cell, the grid is made to lose focus to commit its own edit, and
                    ' the picker stays open.
                    Me.InvokeLostFocus(Me.DGrSplits, e)

                    Me.DateTimePicker.Focus()
                    Exit Sub
                End If
            End If
            'Other cell
            Me.SetSplitValue(formula.DatetoSeconds(Me.DateTimePicker.Value), CType(Me.DateTimePicker.Tag, String))
            DateTimePicker.Tag = ""
        Else
            If gvobjCurrentDTPControl.ContainsFocus Then
                Me.InvokeLostFocus(Me.gvobjCurrentDTPControl, e)

                Me.DateTimePicker.Focus()
                Exit Sub
            Else
                ' The box's Tag gets the seconds, and SetValue routes them to the split tables by
                ' control name.
                gvobjCurrentDTPControl.Tag = formula.DatetoSeconds(DateTimePicker.Value)
                Me.SetValue(gvobjCurrentDTPControl.Name, CType(gvobjCurrentDTPControl.Tag, Decimal))
            End If
        End If
        DateTimePicker.Visible = False
        gvobjCurrentDTPControl = Nothing

    End Sub

#End Region

    Private Sub ctlPaceBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlPaceBox.Leave

        ' Errors are ignored here as in the other Leave handlers; the flow follows the same
        ' same-cell, other-cell and text-box cases.
        On Error Resume Next
        If Me.gvobjCurrentControl Is Me.DGrSplits Then
            If Me.DGrSplits.ContainsFocus Then
                If Me.DGrSplits.CurrentCell.RowNumber & "," & Me.DGrSplits.CurrentCell.ColumnNumber() = Me.ctlPaceBox.Time Then
                    Me.InvokeLostFocus(Me.DGrSplits, e)
                    Me.ctlPaceBox.Focus()
                    Exit Sub
                End If
            End If
            'Other cell
            Me.SetSplitValue(Me.ctlPaceBox.Time, CType(Me.ctlPaceBox.Tag, String))
            Me.ctlPaceBox.Tag = ""
        Else

            If gvobjCurrentControl.ContainsFocus Then

                Me.InvokeLostFocus(Me.gvobjCurrentControl, e)
                Me.ctlPaceBox.Focus()
                Exit Sub
            Else

                ' Tag gets the raw time and the text the box's formatted text; SetValue then
                ' updates both tables through the control name.
                gvobjCurrentControl.Tag = Me.ctlPaceBox.Time
                gvobjCurrentControl.Text = ctlPaceBox.Text
                Me.SetValue(gvobjCurrentControl.Name, CType(gvobjCurrentControl.Tag, Decimal))
            End If
        End If
        ctlPaceBox.Visible = False
        gvobjCurrentControl = Nothing
    End Sub


    Private Sub TimePicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimePicker.Leave

        On Error Resume Next
        If Me.gvobjCurrentControl Is Me.DGrSplits Then
            'Same cell
            If Me.DGrSplits.ContainsFocus Then
                ' Focus back on the same grid cell leaves the picker open after the grid commits
                ' its own edit.
                If Me.DGrSplits.CurrentCell.RowNumber & "," & Me.DGrSplits.CurrentCell.ColumnNumber() = Me.TimePicker.Tag Then
                    'Do this to commit value
                    Me.InvokeLostFocus(Me.DGrSplits, e)
                    Me.TimePicker.Focus()
                    Exit Sub
                End If

            End If
            'Other cell
            Me.SetSplitValue(Me.TimePicker.Seconds, CType(Me.TimePicker.Tag, String))
            Me.TimePicker.Tag = ""


        Else

            If gvobjCurrentControl.ContainsFocus Then

                Me.InvokeLostFocus(Me.gvobjCurrentControl, e)
                Me.TimePicker.Focus()
                Exit Sub
            Else
                ' The text box receives the seconds in Tag and the picker's text, then SetValue
                ' passes them on.
                gvobjCurrentControl.Tag = Me.TimePicker.Seconds
                gvobjCurrentControl.Text = TimePicker.Text
                Me.SetValue(gvobjCurrentControl.Name, CType(gvobjCurrentControl.Tag, Decimal))

            End If
        End If
        TimePicker.Visible = False
        gvobjCurrentControl = Nothing

    End Sub

    Public Sub SetupSplits()

        Dim GridTableStyle As System.Windows.Forms.DataGridTableStyle
        Dim GridColumnStyle As System.Windows.Forms.DataGridColumnStyle

        ' Column order here fixes the numbers used elsewhere: 0 SplitNo, 1 Duration, 2 Pace, 3
        ' SPM. EditCell, GetSplitValue, SetSplitValue and SetLocationAndSize all look up columns
        ' in TableStyles(0) by number.
        GridTableStyle = New System.Windows.Forms.DataGridTableStyle()
        With GridTableStyle
            .MappingName = "DisplaySplit"
            .RowHeaderWidth = 20
            .PreferredRowHeight = 10

            With .GridColumnStyles
                GridColumnStyle = New System.Windows.Forms.DataGridTextBoxColumn()
                With GridColumnStyle
                    ' Split number and range text are display only, so they are read-only.
                    .MappingName = "SplitNo"
                    .Alignment = HorizontalAlignment.Center
                    .Width = 38
                    .ReadOnly = True
                End With
                .Add(GridColumnStyle)
                GridColumnStyle = New System.Windows.Forms.DataGridTextBoxColumn()
                With GridColumnStyle
                    .MappingName = "Duration"
                    .Alignment = HorizontalAlignment.Center
                    .Width = 148
                    .ReadOnly = True
                End With
                .Add(GridColumnStyle)
                ' Pace and SPM use custom column styles given BoatSplit, with the same 60 to 480
                ' and 15 to 80 limits as the other editors.
                GridColumnStyle = New DataGridPacePickerColumnStyle(gvobjBoatDS.Tables("BoatSplit"), 60, 480)
                With GridColumnStyle
                    .MappingName = "Pace"
                    .Alignment = HorizontalAlignment.Right
                    .Width = 104

                    .NullText = String.Empty
                End With
                .Add(GridColumnStyle)

                GridColumnStyle = New DataGridNumericUpDownColumnStyle(gvobjBoatDS.Tables("BoatSplit"), 15, 80, 2)
                With GridColumnStyle
                    .MappingName = "SPM"
                    .Alignment = HorizontalAlignment.Right
                    .Width = 104
                    .NullText = String.Empty
                End With
                .Add(GridColumnStyle)

                Me.DGrSplits.CaptionText = String.Empty
                Me.DGrSplits.DataSource = gvobjBoatDS
                Me.DGrSplits.DataMember = "DisplaySplit"
                ' Existing styles are cleared so that this style is TableStyles(0), which the
                ' lookups by column number expect.
                Me.DGrSplits.TableStyles.Clear()
                Me.DGrSplits.TableStyles.Add(GridTableStyle)
                Me.DGrSplits.ReadOnly = False
                Me.DGrSplits.PreferredRowHeight = 10
            End With

        End With
    End Sub

    Private Sub PercentPicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PercentPicker.Leave

        ' Follows the same commit pattern as the other editors, using its own target field.
        If Not IsNothing(Me.gvobjCurrentPercentControl) Then
            If Me.gvobjCurrentPercentControl Is Me.DGrSplits Then
                'Same cell
                If Me.DGrSplits.ContainsFocus Then
                    If Me.DGrSplits.CurrentCell.RowNumber & "," & Me.DGrSplits.CurrentCell.ColumnNumber() = Me.PercentPicker.Tag Then
                        Me.InvokeLostFocus(Me.DGrSplits, e)
                        Me.PercentPicker.Focus()
                        Exit Sub
                    End If
                End If
                'Other cell
                Me.SetSplitValue(Me.PercentPicker.Value, CType(Me.PercentPicker.Tag, String))
                Me.PercentPicker.Tag = ""

            Else
                If gvobjCurrentPercentControl.ContainsFocus Then
                    Me.InvokeLostFocus(Me.gvobjCurrentPercentControl, e)
                    Me.PercentPicker.Focus()
                    Exit Sub
                Else
                    gvobjCurrentPercentControl.Tag = Me.PercentPicker.Value
                    ' The text shows the value as a percentage: 33 becomes 0.33 and displays as
                    ' 33%.
                    gvobjCurrentPercentControl.Text = Format(Decimal.Divide(Me.PercentPicker.Value, 100), "0%")
                    Me.SetValue(gvobjCurrentPercentControl.Name, CType(gvobjCurrentPercentControl.Tag, Decimal))

                End If
            End If
        End If
        PercentPicker.Visible = False
        gvobjCurrentPercentControl = Nothing

    End Sub

    Private Sub TxtSplit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSplit.TextChanged
        ' Skipped while the form is not ready and while the grid shows no rows.
        If Not gvboolReady Or Me.DGrSplits.VisibleRowCount = 0 Then Exit Sub
        'Reset to the first cell.
        Me.DGrSplits.UnSelect(DGrSplits.CurrentRowIndex)
        Me.DGrSplits.Select(0)
        Me.DGrSplits.CurrentRowIndex = 0
        'Update the display table.
        UpdateSplitDisplayTable("DisplaySplit", CType(TxtSplit.Tag, Integer), CType(LabDuration.Text, Integer), CType(LabUnitId.Text, Integer))
    End Sub

    Private Sub TxtSplit_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSplit.Enter

        ' In unit 2 the split length is edited as a time, otherwise as a number in steps of 50;
        ' both allow a twentieth of the duration up to all of it, so duration 2000 gives 100 to
        ' 2000.
        If CType(LabUnitId.Text, Double) = 2 Then
            EditPaceTime(TxtSplit, CType(LabDuration.Text, Decimal), LabDuration.Text \ 20, 1)
        Else
            EditNumber(TxtSplit, CType(LabDuration.Text, Integer), LabDuration.Text \ 20, 50)
        End If

    End Sub

#Region "PaceTimePicker"

    Private Sub EditPaceTime(ByVal Ctrl As System.Windows.Forms.Control, Optional ByVal Max As Decimal = 480, Optional ByVal Min As Decimal = 60, Optional ByVal Increment As Integer = 1)

        'Make sure the timepicker is hidden from the last control
        Me.LeavePaceTimeTicker()

        ' Checked after the previous edit has been committed, so a pending value is saved even
        ' when the form is not ready.
        If Not gvboolReady Then Exit Sub

        SetLocationAndSize(Me.PaceTimePicker, Ctrl)

        'Setup the PaceTimePicker appropriately
        If Max < 600 Then
            ' Minute digits follow the largest value in seconds: below 600, under ten minutes, one
            ' digit; below 6000 two; otherwise three. A maximum of 1800 gives two.
            Me.PaceTimePicker.MinutesDigits = 1
        ElseIf Max >= 600 And Max < 6000 Then
            Me.PaceTimePicker.MinutesDigits = 2
        ElseIf Max >= 6000 Then
            Me.PaceTimePicker.MinutesDigits = 3
        End If
        Me.PaceTimePicker.MaxSeconds = Max
        Me.PaceTimePicker.MinSeconds = Min

        ' Tag holds seconds; values outside the range open at the nearest limit.
        If Ctrl.Tag < Min Then
            Me.PaceTimePicker.Seconds = Me.PaceTimePicker.MinSeconds
        ElseIf Ctrl.Tag > Max Then
            Me.PaceTimePicker.Seconds = Me.PaceTimePicker.MaxSeconds
        Else
            Me.PaceTimePicker.Seconds = Ctrl.Tag
        End If
        ' Read by LeavePaceTimeTicker to know where the picked time goes.
        gvobjCurrentPTPControl = Ctrl
        Ctrl.Invalidate()
        Me.PaceTimePicker.Visible = True
        Me.PaceTimePicker.BringToFront()
        Me.PaceTimePicker.Focus()
        Me.PaceTimePicker.Select()
        Me.PaceTimePicker.TimeComponentSel()

    End Sub

    Private Sub LeavePaceTimeTicker()

        ' Commits with no focus check: the target's Tag gets the seconds, its text the picker's
        ' text, and SetValue is called with its name. For TxtSplit that name matches no split
        ' field, but a changed text raises TxtSplit_TextChanged, which rebuilds the rows.
        If Not IsNothing(Me.gvobjCurrentPTPControl) Then
            gvobjCurrentPTPControl.Tag = Me.PaceTimePicker.Seconds
            gvobjCurrentPTPControl.Text = PaceTimePicker.Text
            Me.SetValue(gvobjCurrentPTPControl.Name, CType(gvobjCurrentPTPControl.Tag, Decimal))
        End If
        PaceTimePicker.Visible = False
        gvobjCurrentPTPControl = Nothing

    End Sub

    Private Sub PaceTimePicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PaceTimePicker.Leave

        ' Leaving the picker always commits and hides it.
        Me.LeavePaceTimeTicker()

    End Sub

#End Region


End Class
