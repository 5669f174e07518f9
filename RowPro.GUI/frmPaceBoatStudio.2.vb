' Edits one pace boat: its name, gender, duration, boat type and per-split pace and stroke rate.
' Load pulls the boat, its splits, the durations and the boat types into gvobjBoatDS, and the
' three tabs show those splits as one piece, four quarters, or a grid of up to 20 rows. Values are
' edited through hidden editor controls that are moved over the box or grid cell being edited.
' Their Leave handlers write each value into both BoatSplit, which holds raw numbers, and
' DisplaySplit, which holds formatted text. gvboolReady makes event handlers return early during
' load and during changes made by the code itself. OK saves through CreateBoat, which deletes and
' re-inserts any boat with the same name.
Imports Atalasoft.Imaging.WinControls
Imports Atalasoft.Imaging

Public Class frmPaceBoatStudio
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents PaceTimePicker As PaceTimePicker
    Friend WithEvents TimePicker As TimePicker
    ''' <summary>
    ''' The two pickers are built here, after InitializeComponent, because they are added to
    ''' TabSimple and TabAdvanced, which must already exist. Both start hidden and are only shown
    ''' when an edit moves them over a control.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        TimePicker = New TimePicker
        With TimePicker
            ' Range 60 to 480 seconds, the same pace bounds that EditCell and EditPace use.
            .MaxSeconds = 8 * 60
            .MinSeconds = 1 * 60
            .TextAlignment = HorizontalAlignment.Right
            .ShowUpDown = True
            .Visible = False
            .Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Location = New Point(552, 352)
            .Name = "TimePicker"
            .Size = New Size(88, 21)
            .Tag = "Pac0"
            Me.TabSimple.Controls.Add(TimePicker)

        End With

        PaceTimePicker = New PaceTimePicker
        With PaceTimePicker
            ' EditPaceTime replaces MaxSeconds, MinSeconds and MinutesDigits each time it opens
            ' this picker, so these are only starting values.
            .MaxSeconds = 26999
            .MinSeconds = 1 * 60
            .MinutesDigits = 1
            .TextAlignment = HorizontalAlignment.Right

            .ShowUpDown = True
            .Visible = False
            .Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Location = New System.Drawing.Point(424 - 4, 420 + 2)
            .Name = "PaceTimePicker"
            .Size = New System.Drawing.Size(56, 21)
            .Tag = "Pac0"
            Me.TabAdvanced.Controls.Add(PaceTimePicker)


        End With
    End Sub

    ''' <summary>
    ''' Shared by every method. The tables read by name are Boat, BoatSplit, [Session] and the
    ''' DisplaySplit table that CreateSplitDisplayTable builds.
    ''' </summary>
    Private gvobjBoatDS As New DataSet
#End Region

    ''' <summary>
    ''' The text box or grid now being edited by NumericUpDown, ctlPaceBox or TimePicker. It is
    ''' Nothing when no such edit is open.
    ''' </summary>
    Private gvobjCurrentControl As Control
    ''' <summary>
    ''' Target of the DateTimePicker edit, kept separately so that it does not clash with
    ''' gvobjCurrentControl.
    ''' </summary>
    Private gvobjCurrentDTPControl As Control
    ''' <summary>
    ''' Target of the PercentPicker edit. PercentPicker_Leave clears it.
    ''' </summary>
    Private gvobjCurrentPercentControl As Control
    ''' <summary>
    ''' Target of the PaceTimePicker edit. LeavePaceTimeTicker commits to it and then clears it.
    ''' </summary>
    Private gvobjCurrentPTPControl As Control
    ''' <summary>
    ''' False until Load finishes. The code also sets it False around its own control changes, so
    ''' handlers that begin with this check do nothing during those changes.
    ''' </summary>
    Private gvboolReady As Boolean = False
    ''' <summary>
    ''' Set only by the ShowDialog overload. With the plain ShowDialog it stays 0, which
    ''' GetBoatDataSet reads as boat 1.
    ''' </summary>
    Private gvintBoatId As Integer
    Private gvobjVisual As New Visual

#Region " Start up "
    Dim formula As New clsFormula
    ''' <summary>
    ''' Callers must use this overload so the boat id is stored before Load runs.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal BoatId As Integer) As DialogResult
        gvintBoatId = BoatId
        Return ShowDialog()
    End Function

    ''' <summary>
    ''' Order matters: the DataSet must be filled before anything reads it. The duration combo must
    ''' be bound while gvboolReady is still False. The tab handler must run before the stored split
    ''' is applied.
    ''' </summary>
    Private Sub frmPaceBoat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Row As DataRow
        Dim Index As Integer = -1

        GetBoatDataSet(gvintBoatId)
        'Set gender boxes
        If gvobjBoatDS.Tables("Boat").Rows(0).Item("Gender") = "M" Then
            ' Any Gender value other than "M" selects the female option.
            Me.OptMale.Checked = True
        Else
            Me.OptFemale.Checked = True
        End If
        'Find selected duration
        For Each Row In gvobjBoatDS.Tables("[Session]").Rows
            ' Index grows before the match test, so it ends on the matching row. If no row
            ' matches, it ends on the last row; if the table is empty, it stays -1.
            Index += 1
            If Row("Duration") = gvobjBoatDS.Tables("Boat").Rows(0).Item("Duration") AndAlso _
                Row("UnitId") = gvobjBoatDS.Tables("Boat").Rows(0).Item("UnitId") Then Exit For
        Next
        'Get table of durations
        With Me.CmbDuration
            ' gvboolReady is still False here, so the SelectedIndexChanged raised by binding and
            ' selecting returns without calling SetSplits.
            .DataSource = gvobjBoatDS.Tables("[Session]")
            .DisplayMember = "Description"
            ' SetSplits and CreateBoat read UnitId from the first character of this value and the
            ' duration from the third character on. For example, a value whose first character is
            ' 1 and whose text from the third character is 2000 means unit 1 and a duration of
            ' 2000.
            .ValueMember = "DurationValue"
            .SelectedIndex = Index
        End With
        ' Set before the tab selection below, so that the tab change runs its handler in full.
        gvboolReady = True
        'Select correct radius
        With Me
            ' Setting the index raises SelectedIndexChanged only when the index changes. Type 0 is
            ' already selected, so the handler is called directly below.
            .TabBoatType.SelectedIndex = gvobjBoatDS.Tables("Boat").Rows(0).Item("Type")
            .TxtName.Text = gvobjBoatDS.Tables("Boat").Rows(0).Item("Name")
            'Color
            gvobjVisual.VisualId = gvobjBoatDS.Tables("Boat").Rows(0).Item("VisualId")
            'Splits
            .DGrSplits.DataSource = gvobjBoatDS.Tables("DisplaySplit")
            If .TabBoatType.SelectedIndex = 0 Then _
                TabBoatType_SelectedIndexChanged(sender, e)
            ' Runs after the tab handler, so the split length stored with the boat replaces the
            ' one SetSplits worked out from the duration.
            setSplitCtrl(gvobjBoatDS.Tables("Boat").Rows(0).Item("Split"))
        End With

        ' Builds the grid style last, once DisplaySplit has rows and the split length is known.
        SetupSplits()

    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Returning True marks F1 as handled, so the base class does not process it further.
        If keyData = Keys.F1 Then
            LaunchContextHelp("PaceBoatStudio")
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The form stays open when CreateBoat returns False, which happens when the user declines
        ' to overwrite.
        If CreateBoat(e) Then _
            Close()
    End Sub

    Private Sub GetBoatDataSet(Optional ByVal BoatId As Integer = 1)
        ' An id of 0 loads boat 1 instead.
        If BoatId = 0 Then BoatId = 1
        Dim typParams() As typParameters = Nothing

        typParams = db.AddParameterToArray(typParams, "BoatId", BoatId, 3)

        ' Each call takes gvobjBoatDS and its result is assigned back. BoatSplit must be present
        ' before CreateSplitDisplayTable clones it.
        gvobjBoatDS = db.GetDataSet(gvobjBoatDS, db.sqlGetPaceBoat, typParams)
        gvobjBoatDS = db.GetDataSet(gvobjBoatDS, db.sqlGetPaceBoatSplits, typParams)
        ' Durations and boat types take an empty parameter array.
        gvobjBoatDS = db.GetDataSet(gvobjBoatDS, db.sqlGetDurations, New typParameters() {})
        gvobjBoatDS = db.GetDataSet(gvobjBoatDS, db.sqlGetBoatTypes, New typParameters() {})

        CreateSplitDisplayTable("DisplaySplit")
    End Sub
#End Region

#Region " Create Pace Boat "

    ''' <summary>
    ''' Clone copies only the columns, not the rows. That is why Pace and SPM can be retyped to
    ''' String here. The result holds display text, while BoatSplit keeps the raw values.
    ''' </summary>
    Private Sub CreateSplitDisplayTable(ByVal Name As String)
        ' SplitNo and Duration are added after the cloned columns, so their positions come after
        ' every BoatSplit column.
        Dim dtb As DataTable = gvobjBoatDS.Tables("BoatSplit").Clone
        dtb.TableName = Name
        dtb.Columns("Pace").DataType = GetType(System.String)
        dtb.Columns("SPM").DataType = GetType(System.String)
        dtb.Columns.Add(New DataColumn("SplitNo", GetType(String)))
        dtb.Columns.Add(New DataColumn("Duration", GetType(String)))
        gvobjBoatDS.Tables.Add(dtb)
    End Sub

    ''' <summary>
    ''' Clears the display table and rebuilds one row per whole split from the matching BoatSplit
    ''' row. BoatSplit therefore needs at least Duration \ SplitDuration rows.
    ''' </summary>
    Private Sub UpdateSplitDisplayTable(ByVal Name As String, _
            ByVal SplitDuration As Integer, ByVal Duration As Integer, ByVal UnitId As Integer)
        Dim i, j As Integer
        Dim dta() As Object

        Dim dtb As DataTable = gvobjBoatDS.Tables(Name)
        dtb.Clear()

        ' The labels take their unit from UnitId itself, so time splits of 60 or more also read
        ' " Minutes".
        If UnitId = 2 Then
            If SplitDuration >= 60 Then
                j = 3
            Else
                j = 2
            End If
        Else
            j = 1
        End If
        ' Integer division drops the remainder. For Duration 2100 and SplitDuration 500 there are
        ' 4 rows, and SplitToString makes the fourth one read "1500 - 2100 Meters".
        For i = 0 To Duration \ SplitDuration - 1
            ' ItemArray from NewRow gives an array sized to the table's columns. Values go in by
            ' position: 0 and 1 get the formatted Pace and the SPM, and 3 and 4 get SplitNo and
            ' the range label.
            dta = dtb.NewRow.ItemArray
            dta(0) = formula.MillisecondsToString(gvobjBoatDS.Tables("BoatSplit").Rows(i).Item("Pace"), 2)
            dta(1) = gvobjBoatDS.Tables("BoatSplit").Rows(i).Item("SPM")
            dta(3) = i + 1
            dta(4) = SplitToString(i + 1, SplitDuration, UnitId, Duration)
            dtb.Rows.Add(dta)
        Next
    End Sub

    ''' <summary>
    ''' Looks up a boat with this user and name and asks before replacing it. It then deletes the
    ''' old splits and boat, inserts the boat, reads its id back by name, and inserts Pieces split
    ''' rows taken from BoatSplit. It returns True after a save, and False when the user answers
    ''' anything other than Yes.
    ''' </summary>
    Function CreateBoat(ByVal e As EventArgs) As Boolean
        Dim dst As New DataSet
        Dim cnn As New OleDb.OleDbConnection(DBConnectionString)
        Dim cmd As New OleDb.OleDbCommand(db.sqlDuplicateBoatCheck, cnn)
        Dim BoatId As Integer
        Dim Gender As String
        Dim Result As Integer
        Dim i, Split, Pieces As Integer

        CreateBoat = False
        ' A new boat takes the user's gender. The form's option is read only in the overwrite
        ' branch below.
        Gender = clsUser.Gender
        ' Starting at Yes lets a name with no match go straight to the insert.
        Result = MsgBoxResult.Yes
        Try
        'Check for existing boat of the same name
        cnn.Open()
        ' OleDb binds parameters by position, so they must be added in the order the query
        ' expects. The same applies to every parameter list below.
        cmd.Parameters.Add("UserId", clsUser.UserID)
        cmd.Parameters.Add("Name", TxtName.Text)
        ' When no row comes back, ExecuteScalar returns Nothing, which converts to 0 and is
        ' treated as no existing boat.
        BoatId = cmd.ExecuteScalar
        cmd.Parameters.Clear()
        If BoatId <> 0 Then
            Result = MsgBox("A Pace boat with name '" & TxtName.Text & "' is already being used! " _
                & "Do you wish to replace it?", MsgBoxStyle.YesNo, "Overwrite")
            Gender = IIf(OptMale.Checked, "M", "F")
        End If
        ' Simple saves one split that spans the whole duration. Intermediate saves four. Advanced
        ' saves every DisplaySplit row. Intermediate and Advanced take the split length from
        ' TxtSplit.Tag, which setSplitCtrl sets.
        Select Case TabBoatType.SelectedIndex
            Case 0 'Simple
                Pieces = 1
                Split = CType(Mid(CmbDuration.SelectedValue, 3), Double)
            Case 1 'Intermediate
                Pieces = 4
                Split = CType(TxtSplit.Tag, Integer)
            Case 2 'Advanced
                Pieces = gvobjBoatDS.Tables("DisplaySplit").Rows.Count
                Split = CType(TxtSplit.Tag, Integer)
        End Select
        If Result = MsgBoxResult.Cancel Then
            CreateBoat = True
        ElseIf Result = 6 Then 'yes
            ' The splits of the old boat are deleted before the boat itself. Both deletes use the
            ' same BoatId parameter.
            If BoatId <> 0 Then 'Existing boat
                'delete boat
                'delete boatsplits
                cmd.Parameters.Add("BoatId", BoatId)
                cmd.CommandText = db.sqlDeleteBoatSplits
                cmd.ExecuteNonQuery()
                cmd.CommandText = db.sqlDeleteBoat
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
            End If
            ' When the boat being replaced is the one the form opened, its Visual is saved.
            ' Otherwise gvobjVisual is replaced by the result of Copy, and that VisualId is what
            ' the insert stores.
            If gvintBoatId = BoatId Then
                gvobjVisual.Save()
            Else
                gvobjVisual = gvobjVisual.Copy
            End If
            'Insert Boat
            cmd.CommandText = db.sqlInsertBoat
            cmd.Parameters.Add("@UserId", clsUser.UserID)
            cmd.Parameters.Add("@Name", TxtName.Text)
            cmd.Parameters.Add("@Type", TabBoatType.SelectedIndex)
            ' Duration and UnitId are parsed from the combo value in the same way as in SetSplits.
            cmd.Parameters.Add("@Duration", CType(Mid(CmbDuration.SelectedValue, 3), Double))
            cmd.Parameters.Add("@UnitId", CType(Mid(CmbDuration.SelectedValue, 1, 1), Integer))
            cmd.Parameters.Add("@VisualId", gvobjVisual.VisualId)
            cmd.Parameters.Add("@Split", Split)
            cmd.Parameters.Add("@Gender", Gender)
            ' ExecuteNonQuery returns a count of affected rows, not a key, which is why the id is
            ' looked up again by name below.
            BoatId = cmd.ExecuteNonQuery
            cmd.Parameters.Clear()

            'Insert BoatSplits
            'get boat id that was just entered
            cmd.CommandText = db.sqlDuplicateBoatCheck
            cmd.Parameters.Add("UserId", clsUser.UserID)
            cmd.Parameters.Add("Name", TxtName.Text)
            BoatId = cmd.ExecuteScalar
            cmd.Parameters.Clear()

            cmd.CommandText = db.sqlInsertBoatSplit
            ' The parameters are created once, and only their values change on each pass of the
            ' loop. DutyCycle is always stored as 33.
            cmd.Parameters.Add("BoatId", BoatId)
            cmd.Parameters.Add("SplitNo", OleDb.OleDbType.Integer)
            cmd.Parameters.Add("Pace", OleDb.OleDbType.Double)
            cmd.Parameters.Add("SPM", OleDb.OleDbType.Integer)
            cmd.Parameters.Add("DutyCycle", OleDb.OleDbType.Integer)
            ' Split i takes BoatSplit row i - 1. For example, Pieces = 4 reads rows 0 to 3.
            For i = 1 To Pieces
                cmd.Parameters("SplitNo").Value = i
                cmd.Parameters("Pace").Value = gvobjBoatDS.Tables("BoatSplit").Rows(i - 1).Item("Pace")
                cmd.Parameters("SPM").Value = gvobjBoatDS.Tables("BoatSplit").Rows(i - 1).Item("SPM")
                cmd.Parameters("DutyCycle").Value = 33
                cmd.ExecuteNonQuery()
            Next

            cnn.Close()
            cnn.Dispose()
            CreateBoat = True
        End If
        Finally
            ' Finally disposes the connection even when a query throws. Calling Dispose again
            ' after the success path is harmless.
            cnn.Dispose()
        End Try
        dst.Dispose()

    End Function

#End Region

#Region " Set boat values "

    ''' <summary>
    ''' Moves the shared picture, labels and first pace and SPM boxes onto the current tab page.
    ''' Then it fills the boxes from BoatSplit, with formatted pace in Text and raw pace in Tag.
    ''' Intermediate needs four BoatSplit rows. Advanced shows its values in the grid instead.
    ''' </summary>
    Private Sub SetSplitValues(ByVal e As EventArgs)
        If Not gvboolReady Then Exit Sub
        With Me
            Select Case .TabBoatType.SelectedIndex
                Case 0 'Simple
                    .TabBoatType.SuspendLayout()
                    ' A control has only one parent, so AddRange moves these controls off
                    ' whichever page held them before.
                    .TabBoatType.TabPages(0).Controls.AddRange(New Control() {PicBoat, LabPace, _
                        LabSPM, TxtPace0, TxtSPM0})
                    .TxtSPM0.Text = gvobjBoatDS.Tables("BoatSplit").Rows(0).Item("SPM")
                    .TabBoatType.ResumeLayout()
                    .TxtPace0.Text = formula.MillisecondsToString(gvobjBoatDS.Tables("BoatSplit").Rows(0).Item("Pace"), 2)
                    ' EditTime reads this raw value back from Tag when the box is edited.
                    .TxtPace0.Tag = gvobjBoatDS.Tables("BoatSplit").Rows(0).Item("Pace")
                Case 1 'Intermediate
                    .TabBoatType.SuspendLayout()
                    .TabBoatType.TabPages(1).Controls.AddRange(New Control() {PicBoat, LabPace, _
                        LabSPM, TxtPace0, TxtSPM0})
                    .TabBoatType.ResumeLayout()
                    .TxtSPM0.Text = gvobjBoatDS.Tables("BoatSplit").Rows(0).Item("SPM")
                    .TxtSPM1.Text = gvobjBoatDS.Tables("BoatSplit").Rows(1).Item("SPM")
                    .TxtSPM2.Text = gvobjBoatDS.Tables("BoatSplit").Rows(2).Item("SPM")
                    .TxtSPM3.Text = gvobjBoatDS.Tables("BoatSplit").Rows(3).Item("SPM")
                    .TxtPace0.Text = formula.MillisecondsToString(gvobjBoatDS.Tables("BoatSplit").Rows(0).Item("Pace"), 2)
                    .TxtPace1.Text = formula.MillisecondsToString(gvobjBoatDS.Tables("BoatSplit").Rows(1).Item("Pace"), 2)
                    .TxtPace2.Text = formula.MillisecondsToString(gvobjBoatDS.Tables("BoatSplit").Rows(2).Item("Pace"), 2)
                    .TxtPace3.Text = formula.MillisecondsToString(gvobjBoatDS.Tables("BoatSplit").Rows(3).Item("Pace"), 2)
                    .TxtPace0.Tag = gvobjBoatDS.Tables("BoatSplit").Rows(0).Item("Pace")
                    .TxtPace1.Tag = gvobjBoatDS.Tables("BoatSplit").Rows(1).Item("Pace")
                    .TxtPace2.Tag = gvobjBoatDS.Tables("BoatSplit").Rows(2).Item("Pace")
                    .TxtPace3.Tag = gvobjBoatDS.Tables("BoatSplit").Rows(3).Item("Pace")
                Case 2 'Advanced
                    'Do Nothing
            End Select
        End With
    End Sub

#End Region

#Region " Splits "

    ''' <summary>
    ''' Works out the split length and rebuilds the labels and the display rows. On Advanced, 500
    ''' metres or 120 time units per split is the target, clamped to 1 to 20 splits. For example,
    ''' 2000 m gives 4 splits of 500, 1800 gives 15 splits of 120, and 42195 m is clamped to 20
    ''' splits of 2109. The other tabs use quarters: Duration \ 4.
    ''' </summary>
    Private Sub SetSplits(ByVal e As EventArgs)
        Dim Split As Integer
        Dim Splits As Integer
        Dim Duration As Integer
        Dim UnitId As Integer

        Duration = CType(Mid(CmbDuration.SelectedValue, 3), Double)
        UnitId = CType(Mid(CmbDuration.SelectedValue, 1, 1), Integer)
        If TabBoatType.SelectedIndex = 2 Then
            If UnitId = 1 Then
                Splits = Duration \ 500
            Else
                Splits = Duration \ 120
            End If
            If Splits > 20 Then Splits = 20
            If Splits < 1 Then Splits = 1
            Split = Duration \ Splits
        Else
            Split = Duration \ 4
        End If

        LabDuration.Text = Duration
        LabUnitId.Text = UnitId
        ' gvboolReady is turned off around setSplitCtrl so that TxtSplit_TextChanged does not
        ' rebuild early. The rebuild happens explicitly on the next lines.
        gvboolReady = False
        setSplitCtrl(Split)
        gvboolReady = True
        ' LabUnitId.Text is converted to the Integer parameter implicitly, so it must hold a
        ' number.
        UpdateSplitDisplayTable("DisplaySplit", Split, Duration, LabUnitId.Text)

        If TabBoatType.SelectedIndex = 1 Then
            LblQuarter1.Text = SplitToString(1, Split, LabUnitId.Text, Duration)
            LblQuarter2.Text = SplitToString(2, Split, LabUnitId.Text, Duration)
            LblQuarter3.Text = SplitToString(3, Split, LabUnitId.Text, Duration)
            LblQuarter4.Text = SplitToString(4, Split, LabUnitId.Text, Duration)
        End If

        ' Runs last so the boxes on the current page show the BoatSplit values after the split
        ' change.
        SetSplitValues(e)

    End Sub

    ''' <summary>
    ''' Builds a label of the form "start - end Postfix". Start is SplitVal * (Offset + SplitNo -
    ''' 1), and end is the next multiple, except that the last whole split ends at Duration. For
    ''' example, SplitVal 450, Duration 1800 and SplitNo 4 give 4 = 1800 \ 450, so the label ends at
    ''' 1800 and starts at 1350. Unit 1 prints plain numbers; other units are formatted by
    ''' MillisecondsToString.
    ''' </summary>
    Private Function SplitToString(ByVal SplitNo As Integer, ByVal SplitVal As Integer, ByVal UnitId As Integer, ByVal Duration As Integer, _
            Optional ByVal Offset As Integer = 0) As Object
        Dim Dec As Integer
        Dim strVal, strTxt As String
        Dim Postfix As String

        Select Case UnitId
            Case 1 'meters
                Postfix = " Meters"
            Case 2 'minutes
                Postfix = " Minutes"
                Dec = 2
        End Select
        'calculate start
        strVal = SplitVal * (Offset + (SplitNo - 1))
        If UnitId = 1 Then
            strTxt = strTxt & strVal
        Else
            strTxt = strTxt & formula.MillisecondsToString(strVal, Dec)
        End If
        'add dash
        strTxt = strTxt & " - "
        'calculate end
        If SplitNo + Offset <> Duration \ SplitVal Then
            strVal = SplitVal * (Offset + SplitNo)
        Else
            strVal = Duration
        End If
        If UnitId = 1 Then
            strTxt = strTxt & strVal
        Else
            strTxt = strTxt & formula.MillisecondsToString(strVal, Dec)
        End If
        strTxt = strTxt & Postfix
        Return strTxt

    End Function

#End Region

#Region " Events "
    Private Sub TxtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtName.TextChanged
        ' TextLength converts to Boolean, so 0 disables OK and any other length enables it.
        btnOK.Enabled = TxtName.TextLength                          'enable create button if boat name has text
    End Sub

    ''' <summary>
    ''' Moves the editor controls onto the newly selected page, because SetLocationAndSize positions
    ''' them relative to that page. Then SetSplits recalculates the splits for the new boat type.
    ''' </summary>
    Private Sub TabBoatType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabBoatType.SelectedIndexChanged
        If Not gvboolReady Then Exit Sub
        With TabBoatType
            .SuspendLayout()
            ' Turned off during the move, so that handlers raised by the reparenting return early.
            gvboolReady = False
            .TabPages(TabBoatType.SelectedIndex).Controls.AddRange(New Control() {NumericUpDown, TimePicker, PercentPicker})
            gvboolReady = True
            .ResumeLayout()
        End With

        SetSplits(e)

    End Sub

#Region " Create/Update Boat "

    Private Sub CmbDuration_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbDuration.SelectedIndexChanged
        If Not gvboolReady Then Exit Sub
        SetSplits(e)

    End Sub
#End Region

#Region " Edit Boat Name "
    Private Sub TxtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtName.GotFocus
        TxtName.SelectAll()
    End Sub
#End Region

#End Region

#Region " Edit control "

    ''' <summary>
    ''' Commits any open NumericUpDown edit first, then places the control over Ctrl. The text is
    ''' clamped into the range before Value is set, because NumericUpDown throws when Value is
    ''' outside Minimum to Maximum. For example, text 90 with Max 80 opens at 80. Non-numeric text
    ''' fails in CType.
    ''' </summary>
    Private Sub EditNumber(ByVal Ctrl As TextBox, Optional ByVal Max As Integer = 5000, Optional ByVal Min As Integer = 0, Optional ByVal Increment As Integer = 500)
        If Not gvboolReady Then Exit Sub
        LeaveNumericUpDown()
        With Me
            SetLocationAndSize(.NumericUpDown, Ctrl)
            .NumericUpDown.Maximum = Max
            .NumericUpDown.Minimum = Min
            .NumericUpDown.Increment = Increment
            If CType(Ctrl.Text, Double) < Min Then
                .NumericUpDown.Value = .NumericUpDown.Minimum
            ElseIf CType(Ctrl.Text, Double) > Max Then
                .NumericUpDown.Value = .NumericUpDown.Maximum
            Else
                .NumericUpDown.Value = CType(Ctrl.Text, Double)
            End If
            gvobjCurrentControl = Ctrl
            Ctrl.Invalidate()
            .NumericUpDown.Visible = True
            .NumericUpDown.BringToFront()
            .NumericUpDown.Focus()
            .NumericUpDown.Select()
        End With
    End Sub

    Private Sub EditSPM(ByVal Ctrl As Control, Optional ByVal Max As Integer = 5000, Optional ByVal Min As Integer = 0, Optional ByVal Increment As Integer = 500)
        ' Stroke rate is edited in the range 15 to 80 with a step of 1.
        EditNumber(Ctrl, 80, 15, 1)
    End Sub

    Private Sub EditPace(ByVal Ctrl As Control, Optional ByVal Max As Integer = 5000, Optional ByVal Min As Integer = 0, Optional ByVal Increment As Integer = 500)
        ' Pace is edited in ctlPaceBox with a range of 60 to 480.
        EditTime(Ctrl, 8 * 60, 1 * 60, 1)
    End Sub

#Region " Duration("
    ''' <summary>
    ''' Each box opens its editor when it gains focus. The matching Leave handler writes the value
    ''' back.
    ''' </summary>
    Private Sub TxtSPM0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSPM0.Enter
        EditSPM(TxtSPM0)
    End Sub

    Private Sub TxtSPM1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSPM1.Enter
        EditSPM(TxtSPM1)
    End Sub

    Private Sub TxtSPM2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSPM2.Enter
        EditSPM(TxtSPM2)
    End Sub

    Private Sub TxtSPM3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSPM3.Enter
        EditSPM(TxtSPM3)
    End Sub

    Private Sub TxtPace0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPace0.Enter
        EditPace(TxtPace0)
    End Sub

    Private Sub TxtPace1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPace1.Enter
        EditPace(TxtPace1)
    End Sub

    Private Sub TxtPace2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPace2.Enter
        EditPace(TxtPace2)
    End Sub

    Private Sub TxtPace3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPace3.Enter
        EditPace(TxtPace3)
    End Sub

#End Region

    Private Sub DGrSplits_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGrSplits.Click
        ' Enables or disables Up, Down and Fill for the row that was clicked.
        GridButtonsEnable()
    End Sub

    Private Sub SetCtrlDate(ByVal Ctrl As TextBox, ByVal value As Integer)
        ' Text gets the formatted time and Tag keeps the raw number, the same split as the pace
        ' boxes use.
        Ctrl.Text = formula.MillisecondsToString(value, 2)
        Ctrl.Tag = value
    End Sub

    Private Sub SetCtrlValue(ByVal Ctrl As TextBox, ByVal value As Integer)
        Ctrl.Text = value
    End Sub

#End Region

#Region " Grid Down/Up Buttons "

    ''' <summary>
    ''' Swaps only Pace and SPM between RowIndex and RowIndex + Offset. SplitNo and Duration stay
    ''' where they are, so the range labels keep their order. The neighbouring row must exist, which
    ''' GridButtonsEnable ensures by disabling the buttons at the ends.
    ''' </summary>
    Private Sub MoveSplit(ByVal Table As String, ByVal RowIndex As Integer, ByVal Offset As Integer)
        Dim dtb As Data.DataTable = gvobjBoatDS.Tables(Table)
        'backup current row
        Dim PaceBackup As Object = dtb.Rows(RowIndex).Item("Pace")
        Dim SPMBackup As Object = dtb.Rows(RowIndex).Item("SPM")
        'replace current row with next row
        dtb.Rows(RowIndex).Item("Pace") = dtb.Rows(RowIndex + Offset).Item("Pace")
        dtb.Rows(RowIndex).Item("SPM") = dtb.Rows(RowIndex + Offset).Item("SPM")
        'replace next row with backup row
        dtb.Rows(RowIndex + Offset).Item("Pace") = PaceBackup
        dtb.Rows(RowIndex + Offset).Item("SPM") = SPMBackup
    End Sub

    Private Sub BtnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        ' Both tables are swapped so that the raw and display values stay in step. CurrentRowIndex
        ' is read before the selection moves.
        MoveSplit("BoatSplit", DGrSplits.CurrentRowIndex, -1)
        MoveSplit("DisplaySplit", DGrSplits.CurrentRowIndex, -1)
        ' The selection follows the moved values up one row.
        DGrSplits.UnSelect(DGrSplits.CurrentRowIndex)
        DGrSplits.Select(DGrSplits.CurrentRowIndex - 1)
        DGrSplits.CurrentRowIndex = DGrSplits.CurrentRowIndex - 1
        GridButtonsEnable()
    End Sub

    Private Sub BtnDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        MoveSplit("BoatSplit", DGrSplits.CurrentRowIndex, 1)
        MoveSplit("DisplaySplit", DGrSplits.CurrentRowIndex, 1)
        DGrSplits.UnSelect(DGrSplits.CurrentRowIndex)
        ' The selection follows the moved values down one row.
        DGrSplits.Select(DGrSplits.CurrentRowIndex + 1)
        DGrSplits.CurrentRowIndex = DGrSplits.CurrentRowIndex + 1
        GridButtonsEnable()
    End Sub

    Private Sub BtnFill_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFill.Click
        ' Copies the current row's pace and stroke rate into every row below it.
        CopyDownSplit(DGrSplits.CurrentRowIndex)
    End Sub

    ''' <summary>
    ''' Uses the table style's MappingName for the current grid column to read the raw value from
    ''' BoatSplit rather than the formatted text.
    ''' </summary>
    Private Function GetSplitValue() As Object
        With gvobjBoatDS.Tables("BoatSplit").Rows(DGrSplits.CurrentCell.RowNumber)
            Return .Item(DGrSplits.TableStyles(0).GridColumnStyles.Item(DGrSplits.CurrentCell.ColumnNumber).MappingName)
        End With
    End Function

    ''' <summary>
    ''' Clicking the cell whose "row,column" key is stored in DGrid.Tag commits that cell's editor
    ''' first. Otherwise the editor for the column is set up and shown. Column numbers follow the
    ''' table style: 2 is Pace with 60 to 480 and 3 is SPM with 15 to 80 and a step of 5. For any
    ''' other column Ctrl stays Nothing, and the guard below shows nothing.
    ''' </summary>
    Private Sub EditCell(ByVal DGrid As DataGrid, ByVal e As EventArgs)
        Dim Ctrl As Control
        Dim Min, Max, Value As Object

        If DGrid.Tag = DGrid.CurrentCell.RowNumber & "," & DGrid.CurrentCell.ColumnNumber Then
            Select Case DGrid.CurrentCell.ColumnNumber
                Case 2 '     2 - Pace
                    InvokeLostFocus(Me.TimePicker, e)
                Case 3 '     3 - SPM
                    InvokeLostFocus(Me.NumericUpDown, e)
                Case 4 '     4 - DutyCyc
                    InvokeLostFocus(Me.PercentPicker, e)
            End Select
        End If

        ' Returns when the grid is already the target of an open edit.
        If gvobjCurrentControl Is DGrid Then Exit Sub
        Select Case DGrid.CurrentCell.ColumnNumber
            Case 2 '     2 - Pace
                Ctrl = Me.TimePicker
                Min = 60
                Max = 8 * 60
                Value = GetSplitValue()
            Case 3 '     3 - SPM
                Ctrl = Me.NumericUpDown
                Min = 15
                Max = 80
                Me.NumericUpDown.Increment = 5
                Value = GetSplitValue()
            Case 4 '     4 - DutyCyc
                Ctrl = Me.PercentPicker
                Min = formula.SecondstoDate(0)
                Max = formula.SecondstoDate(60 * 60)
                Value = formula.SecondstoDate(CInt(GetSplitValue()))
        End Select
        ' Clamped before Value is assigned, because the pickers take Value only inside their
        ' range.
        If Value < Min Then
            Value = Min
        ElseIf Value > Max Then
            Value = Max
        End If
        If Ctrl Is Me.NumericUpDown Then
            Me.NumericUpDown.Maximum = Max
            Me.NumericUpDown.Minimum = Min
            Me.NumericUpDown.Value = Value
        ElseIf Ctrl Is Me.TimePicker Then
            Me.TimePicker.MaxSeconds = Max
            Me.TimePicker.MinSeconds = Min
            Me.TimePicker.Seconds = Value
        ElseIf Ctrl Is Me.PercentPicker Then
            Me.PercentPicker.Maximum = Max
            Me.PercentPicker.Minimum = Min
            Me.PercentPicker.Value = Value
        End If

        ' Moves the row highlight to the cell being edited.
        DGrid.UnSelect(DGrid.CurrentRowIndex)
        DGrid.Select(DGrid.CurrentCell.RowNumber)
        DGrid.CurrentRowIndex = DGrid.CurrentCell.RowNumber

        If Not IsNothing(Ctrl) Then
            SetLocationAndSize(Ctrl, DGrid)
            gvobjCurrentControl = DGrid
            GridButtonsEnable()
            ' The key has the form "row,column", for example "3,2". The Leave handlers compare it
            ' with the current cell, and SetSplitValue parses it.
            Ctrl.Tag = DGrid.CurrentCell.RowNumber & "," & DGrid.CurrentCell.ColumnNumber
            DGrid.Tag = DGrid.CurrentCell.RowNumber & "," & DGrid.CurrentCell.ColumnNumber
            Ctrl.Visible = True
            Ctrl.BringToFront()
            Ctrl.Focus()
            Ctrl.Select()
        End If
    End Sub

    ''' <summary>
    ''' Tag holds seconds. The clamp compares those seconds with Min and Max, and SecondstoDate
    ''' converts everything into the DateTimePicker's dates.
    ''' </summary>
    Private Sub EditDateTime(ByVal Ctrl As Control, Optional ByVal Max As Integer = 5000, Optional ByVal Min As Integer = 0, Optional ByVal Increment As Integer = 500)
        If Not gvboolReady Then Exit Sub
        With Me
            SetLocationAndSize(.DateTimePicker, Ctrl)
            .DateTimePicker.MaxDate = formula.SecondstoDate(Max)
            .DateTimePicker.MinDate = formula.SecondstoDate(Min)
            If Ctrl.Tag < Min Then
                .DateTimePicker.Value = .DateTimePicker.MinDate
            ElseIf Ctrl.Tag > Max Then
                .DateTimePicker.Value = .DateTimePicker.MaxDate
            Else
                .DateTimePicker.Value = formula.SecondstoDate(CType(Ctrl.Tag, Integer))
            End If
            gvobjCurrentDTPControl = Ctrl
            Ctrl.Invalidate()
            .DateTimePicker.Visible = True
            .DateTimePicker.BringToFront()
            .DateTimePicker.Focus()
            .DateTimePicker.Select()
        End With
    End Sub

    ''' <summary>
    ''' Places ctlPaceBox over the pace box and starts it at the raw pace kept in Tag. SelectAll
    ''' lets typing replace the whole value.
    ''' </summary>
    Private Sub EditTime(ByVal Ctrl As TextBox, Optional ByVal Max As Decimal = 8 * 60, Optional ByVal Min As Decimal = 1 * 60, Optional ByVal Increment As Integer = 1)
        If Not gvboolReady Then Exit Sub
        With Me
            SetLocationAndSize(.ctlPaceBox, Ctrl)
            .ctlPaceBox.MaxTime = Max
            .ctlPaceBox.MinTime = Min
            .ctlPaceBox.Time = Ctrl.Tag
            gvobjCurrentControl = Ctrl
            Ctrl.Invalidate()
            .ctlPaceBox.Visible = True
            .ctlPaceBox.BringToFront()
            .ctlPaceBox.Focus()
            .ctlPaceBox.Select()
            .ctlPaceBox.SelectAll()
        End With
    End Sub

    ''' <summary>
    ''' The default range is 25 to 50. The percent is clamped from Tag, and the picker copies the
    ''' box's font.
    ''' </summary>
    Private Sub EditPercent(ByVal Ctrl As TextBox, Optional ByVal Max As Integer = 50, Optional ByVal Min As Integer = 25, Optional ByVal Increment As Integer = 1)
        If Not gvboolReady Then Exit Sub
        With Me
            SetLocationAndSize(.PercentPicker, Ctrl)
            .PercentPicker.Font = Ctrl.Font
            .PercentPicker.Maximum = Max
            .PercentPicker.Minimum = Min
            If Ctrl.Tag < Min Then
                .PercentPicker.Value = .PercentPicker.Minimum
            ElseIf Ctrl.Tag > Max Then
                .PercentPicker.Value = .PercentPicker.Maximum
            Else
                .PercentPicker.Value = CType(Ctrl.Tag, Decimal)
            End If
            gvobjCurrentPercentControl = Ctrl
            Ctrl.Invalidate()
            .PercentPicker.Visible = True
            .PercentPicker.BringToFront()
            .PercentPicker.Focus()
            .PercentPicker.Select()
        End With
    End Sub

    ''' <summary>
    ''' Adds up Location from BaseCtrl through its parents until it reaches the selected tab page,
    ''' giving a point in that page's coordinates. For example, a box at (10,20) inside a group at
    ''' (100,50) gives (110,70). BaseCtrl must sit inside the selected page, and the editor must be
    ''' a child of that page. For the grid, the current cell's bounds are added and the size comes
    ''' from the column width and row height.
    ''' </summary>
    Private Sub SetLocationAndSize(ByRef ShowCtrl As Control, ByVal BaseCtrl As Control)
        Dim X, Y As Integer
        Dim rect, rect2 As Rectangle

        X = 0
        Y = 0
        With BaseCtrl
            Dim txt As Object = BaseCtrl
            X += txt.Location.X
            Y += txt.Location.Y
            While txt.Parent.Name <> TabBoatType.TabPages.Item(TabBoatType.SelectedIndex).Name
                X += txt.Parent.Location.X
                Y += txt.Parent.Location.Y
                txt = txt.Parent
            End While
            If BaseCtrl Is DGrSplits Then
                rect = DGrSplits.GetCurrentCellBounds
                rect2 = DGrSplits.GetCurrentCellBounds
                ShowCtrl.Location = New Point(X + rect.Left, Y + rect2.Top)
                ShowCtrl.Size = New Size(DGrSplits.TableStyles(0).GridColumnStyles.Item(DGrSplits.CurrentCell.ColumnNumber).Width, DGrSplits.PreferredRowHeight)
            ElseIf ShowCtrl Is ctlPaceBox Then
                ShowCtrl.Location = New Point(X + 16, Y + 48)
                ShowCtrl.Size = BaseCtrl.Size
            Else
                ShowCtrl.Location = New Point(X, Y)
                ShowCtrl.Size = BaseCtrl.Size
            End If
        End With
    End Sub

    Private Sub GridButtonsEnable()
        ' Up is disabled on row 0, and Down and Fill on the last row. With 4 rows, row 3 disables
        ' Down and Fill.
        BtnUp.Enabled = DGrSplits.CurrentCell.RowNumber > 0
        BtnDown.Enabled = DGrSplits.CurrentCell.RowNumber < gvobjBoatDS.Tables("DisplaySplit").Rows.Count - 1
        BtnFill.Enabled = DGrSplits.CurrentCell.RowNumber < gvobjBoatDS.Tables("DisplaySplit").Rows.Count - 1

    End Sub
#End Region

#Region " Set Value "

    ''' <summary>
    ''' Maps a text box name to a BoatSplit row and column. "TXT" is removed, and a trailing digit
    ''' becomes the row. For example, TxtPace2 becomes "PACE2", which gives row 2 and column PACE.
    ''' TxtSplit gives "SPLIT", which has no digit and matches no case, so nothing is written.
    ''' </summary>
    Private Sub SetValue(ByVal Ctrl As String, ByVal Value As Decimal)
        Dim Ind As Object
        Dim Col As Object

        If Not gvboolReady Then Exit Sub
        Col = Replace(Ctrl.ToUpper, "TXT", "")
        Ind = Mid(Col, Col.length, 1)
        If IsNumeric(Ind) Then
            ' Mod 6 keeps the row at 0 to 5. Digits 6 to 9 wrap to rows 0 to 3.
            Ind = Ind Mod 6
            Col = Mid(Col, 1, Col.length - 1)
        Else
            Ind = 0
        End If
        Select Case Col
            Case "PACE"
                gvobjBoatDS.Tables("BoatSplit").Rows.Item(Ind).Item("Pace") = Value
                gvobjBoatDS.Tables("DisplaySplit").Rows.Item(Ind).Item("Pace") = formula.MillisecondsToString(Value, 2)
            Case "SPM"
                gvobjBoatDS.Tables("BoatSplit").Rows.Item(Ind).Item("SPM") = CInt(Value)
                gvobjBoatDS.Tables("DisplaySplit").Rows.Item(Ind).Item("SPM") = CInt(Value)
        End Select
    End Sub

#Region " Datagrid Columns "

    ''' <summary>
    ''' Parses the "row,column" key and writes the value into BoatSplit as a raw number and into
    ''' DisplaySplit as text. For example, "3,2" maps to Pace, so row 3 gets the value in BoatSplit
    ''' and its MillisecondsToString text in DisplaySplit.
    ''' </summary>
    Private Sub SetSplitValue(ByVal Value As Decimal, ByVal Index As String)
        Dim Col As Object
        Dim Row, Column As Integer

        Row = CInt(Mid(Index, 1, InStr(Index, ",") - 1))
        Column = CInt(Mid(Index, InStr(Index, ",") + 1))
        Col = Me.DGrSplits.TableStyles.Item(0).GridColumnStyles(Column).MappingName
        Select Case Col
            Case "SPM"
                gvobjBoatDS.Tables("BoatSplit").Rows.Item(Row).Item(Me.DGrSplits.TableStyles.Item(0).GridColumnStyles(Column).MappingName) = CInt(Value)
                gvobjBoatDS.Tables("DisplaySplit").Rows.Item(Row).Item(Me.DGrSplits.TableStyles.Item(0).GridColumnStyles(Column).MappingName) = CInt(Value)
            Case "DutyCycle"
                gvobjBoatDS.Tables("BoatSplit").Rows.Item(Row).Item(Me.DGrSplits.TableStyles.Item(0).GridColumnStyles(Column).MappingName) = CInt(Value)
                gvobjBoatDS.Tables("DisplaySplit").Rows.Item(Row).Item(Me.DGrSplits.TableStyles.Item(0).GridColumnStyles(Column).MappingName) = formula.PercentToString(CInt(Value))
            Case "Pace"
                gvobjBoatDS.Tables("BoatSplit").Rows.Item(Row).Item(Me.DGrSplits.TableStyles.Item(0).GridColumnStyles(Column).MappingName) = Value
                gvobjBoatDS.Tables("DisplaySplit").Rows.Item(Row).Item(Me.DGrSplits.TableStyles.Item(0).GridColumnStyles(Column).MappingName) = formula.MillisecondsToString(Value, 2)
        End Select

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Tag keeps the raw split length that CreateBoat and TxtSplit_TextChanged read. Text shows
    ''' metres as a plain number and time through MillisecondsToString. LabUnitId must already hold
    ''' a number. Changing Text raises TxtSplit_TextChanged.
    ''' </summary>
    Private Sub setSplitCtrl(ByVal Value As Decimal)
        TxtSplit.Tag = Value
        If CType(LabUnitId.Text, Double) = 1 Then
            TxtSplit.Text = CType(Value, String)
        Else
            TxtSplit.Text = formula.MillisecondsToString(Value, 0)
        End If
    End Sub

    Private Sub CopySplit(ByVal Table As String, ByVal RowIndex As Integer, ByVal Offset As Integer)
        With gvobjBoatDS.Tables(Table).Rows
            ' Copies pace and stroke rate from RowIndex into RowIndex + Offset.
            .Item(RowIndex + Offset).Item("Pace") = .Item(RowIndex).Item("Pace")
            .Item(RowIndex + Offset).Item("SPM") = .Item(RowIndex).Item("SPM")
        End With
    End Sub

    ''' <summary>
    ''' Each pass copies into the row below, and the next pass copies from that row. Starting at row
    ''' 1 of 4, rows 2 and 3 therefore both end up with row 1's values. BoatSplit and DisplaySplit
    ''' are copied together.
    ''' </summary>
    Private Sub CopyDownSplit(ByVal FromRowIndex As Integer)
        While FromRowIndex < gvobjBoatDS.Tables("DisplaySplit").Rows.Count - 1
            CopySplit("BoatSplit", FromRowIndex, 1)
            CopySplit("DisplaySplit", FromRowIndex, 1)
            FromRowIndex = FromRowIndex + 1
        End While
    End Sub

#Region " Color Studio "
    Private Sub BtnColorStudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnColorStudio.Click
        Dim frmBoatChanged As New frmRowerStudio

        ' The same gvobjVisual instance is passed in, and CreateBoat later saves or copies it.
        frmBoatChanged.ShowDialog(gvobjVisual, gvintBoatId)
        frmBoatChanged.Dispose()

    End Sub
#End Region

#Region " Leave "

    Private Sub NumericUpDown_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown.Leave
        LeaveNumericUpDown()
    End Sub

    ''' <summary>
    ''' Commits an open NumericUpDown edit. If the grid cell or text box it covers still holds
    ''' focus, the edit stays open and focus returns to the editor. Otherwise the value is written,
    ''' the editor is hidden and the target is cleared. EditNumber calls this first, so a previous
    ''' edit is committed before the control moves.
    ''' </summary>
    Private Sub LeaveNumericUpDown()
        If Not IsNothing(gvobjCurrentControl) Then
            If gvobjCurrentControl Is DGrSplits Then
                If DGrSplits.ContainsFocus Then
                    If CStr(DGrSplits.CurrentCell.RowNumber & "," & DGrSplits.CurrentCell.ColumnNumber) = NumericUpDown.Tag Then
                        NumericUpDown.Focus()
                        Exit Sub
                    End If
                End If
                ' A grid edit writes through the stored cell key, which is then emptied so that
                ' the next click does not match it.
                SetSplitValue(NumericUpDown.Value, NumericUpDown.Tag)
                NumericUpDown.Tag = ""
            Else
                If gvobjCurrentControl.ContainsFocus Then
                    NumericUpDown.Focus()
                    Exit Sub
                End If
                ' A text box edit stores the number in both Tag and Text, then routes it through
                ' SetValue using the box's name.
                gvobjCurrentControl.Tag = NumericUpDown.Value
                gvobjCurrentControl.Text = NumericUpDown.Value
                SetValue(gvobjCurrentControl.Name, NumericUpDown.Value)
            End If
        End If
        NumericUpDown.Visible = False
        gvobjCurrentControl = Nothing
    End Sub

    Private Sub DateTimePicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker.Leave
        ' Any runtime error moves on to the next statement, so the picker is still hidden and its
        ' target cleared at the end.
        On Error Resume Next
        If gvobjCurrentDTPControl Is DGrSplits Then
            If DGrSplits.ContainsFocus Then
                If CStr(DGrSplits.CurrentCell.RowNumber & "," & DGrSplits.CurrentCell.ColumnNumber) = DateTimePicker.Tag Then
                    InvokeLostFocus(DGrSplits, e)
                    DateTimePicker.Focus()
                    Exit Sub
                End If
            End If
            ' The picker's date is converted back to seconds before it is stored.
            SetSplitValue(formula.DatetoSeconds(DateTimePicker.Value), DateTimePicker.Tag)
            DateTimePicker.Tag = ""
        Else
            If gvobjCurrentDTPControl.ContainsFocus Then
                InvokeLostFocus(gvobjCurrentDTPControl, e)
                DateTimePicker.Focus()
                Exit Sub
            End If
            gvobjCurrentDTPControl.Tag = formula.DatetoSeconds(DateTimePicker.Value)
            SetValue(gvobjCurrentDTPControl.Name, gvobjCurrentDTPControl.Tag)
        End If
        DateTimePicker.Visible = False
        gvobjCurrentDTPControl = Nothing
    End Sub

    Private Sub ctlPaceBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlPaceBox.Leave
        ' Same commit pattern as LeaveNumericUpDown. A text box gets the raw Time in Tag and the
        ' formatted Text.
        On Error Resume Next
        If gvobjCurrentControl Is DGrSplits Then
            If DGrSplits.ContainsFocus Then
                If CStr(DGrSplits.CurrentCell.RowNumber & "," & DGrSplits.CurrentCell.ColumnNumber) = ctlPaceBox.Time Then
                    InvokeLostFocus(DGrSplits, e)
                    ctlPaceBox.Focus()
                    Exit Sub
                End If
            End If
            SetSplitValue(ctlPaceBox.Time, ctlPaceBox.Tag)
            ctlPaceBox.Tag = ""
        Else
            If gvobjCurrentControl.ContainsFocus Then
                InvokeLostFocus(gvobjCurrentControl, e)
                ctlPaceBox.Focus()
                Exit Sub
            End If
            gvobjCurrentControl.Tag = ctlPaceBox.Time
            gvobjCurrentControl.Text = ctlPaceBox.Text
            SetValue(gvobjCurrentControl.Name, gvobjCurrentControl.Tag)
        End If
        ctlPaceBox.Visible = False
        gvobjCurrentControl = Nothing
    End Sub

    Private Sub TimePicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimePicker.Leave
        ' Same commit pattern, for the TimePicker that edits the grid's Pace column and the Simple
        ' tab. Seconds are stored raw and Text is shown.
        On Error Resume Next
        If gvobjCurrentControl Is DGrSplits Then
            If DGrSplits.ContainsFocus Then
                If CStr(DGrSplits.CurrentCell.RowNumber & "," & DGrSplits.CurrentCell.ColumnNumber) = TimePicker.Tag Then
                    InvokeLostFocus(DGrSplits, e)
                    TimePicker.Focus()
                    Exit Sub
                End If
            End If
            SetSplitValue(Me.TimePicker.Seconds, Me.TimePicker.Tag)
            Me.TimePicker.Tag = ""
        Else
            If gvobjCurrentControl.ContainsFocus Then
                InvokeLostFocus(gvobjCurrentControl, e)
                TimePicker.Focus()
                Exit Sub
            End If
            gvobjCurrentControl.Tag = Me.TimePicker.Seconds
            gvobjCurrentControl.Text = Me.TimePicker.Text
            SetValue(gvobjCurrentControl.Name, gvobjCurrentControl.Tag)
        End If
        Me.TimePicker.Visible = False
        gvobjCurrentControl = Nothing
    End Sub
#End Region

#Region " Set Up Splits "

    ''' <summary>
    ''' Builds the only table style for DisplaySplit. SplitNo and Duration are read-only text, and
    ''' Pace and SPM use picker column styles tied to BoatSplit. The order of the columns sets the
    ''' column numbers that EditCell uses, with Pace at 2 and SPM at 3.
    ''' </summary>
    Sub SetupSplits()
        'create workspace for collecting settings, properties, events and commands
        Dim Column As DataGridColumnStyle
        Dim gvobjDGINSTS As New DataGridTableStyle
        With gvobjDGINSTS
            'with only one table style, and set attributes
            .MappingName = "DisplaySplit"
            .RowHeaderWidth = 20
            .PreferredRowHeight = 10
            'open the GridColumnStyles array
            With .GridColumnStyles
                ' add the first column as a Text Box column, and set attributes
                Column = New DataGridTextBoxColumn
                With Column
                    .MappingName = "SplitNo"
                    .Alignment = HorizontalAlignment.Center
                    .Width = 38
                    .ReadOnly = True
                End With
                .Add(Column)
                ' add the second column as a Text Box column, and set attributes
                Column = New DataGridTextBoxColumn
                With Column
                    .MappingName = "Duration"
                    .Alignment = HorizontalAlignment.Center
                    .Width = 148
                    .ReadOnly = True
                End With
                .Add(Column)

                Dim dtt As DataTable = gvobjBoatDS.Tables("BoatSplit")
                ' Pace editing in the grid uses 60 to 480, the same bounds as the other pace
                ' editors.
                Column = New DataGridPacePickerColumnStyle(dtt, New Decimal(60), 8 * 60)
                With Column
                    .MappingName = "Pace"
                    .Alignment = HorizontalAlignment.Right
                    .Width = 104
                    .NullText = String.Empty
                End With
                .Add(Column)

                Column = New DataGridNumericUpDownColumnStyle(gvobjBoatDS.Tables("BoatSplit"), 15, 80, 2)
                With Column
                    .MappingName = "SPM"
                    .Alignment = HorizontalAlignment.Right
                    .Width = 104
                    .NullText = String.Empty
                End With
                .Add(Column)

            End With
        End With
        ' apply these attributes and events to the Table Style collection
        ' in the DataGrid
        With DGrSplits
            .CaptionText = String.Empty
            .DataSource = gvobjBoatDS
            .DataMember = "DisplaySplit"
            ' Cleared first so the grid holds exactly one style, because other code reads
            ' TableStyles(0).
            .TableStyles.Clear()
            .TableStyles.Add(gvobjDGINSTS)
            .ReadOnly = True
            .PreferredRowHeight = 10
        End With

    End Sub

        ''' <summary>
        ''' Same commit pattern as the other Leave handlers. A text box shows the percent through
        ''' Format, so 33 becomes "33%".
        ''' </summary>
        Private Sub PercentPicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PercentPicker.Leave
            If Not IsNothing(gvobjCurrentPercentControl) Then
                If gvobjCurrentPercentControl Is DGrSplits Then
                    If DGrSplits.ContainsFocus Then
                        If CStr(DGrSplits.CurrentCell.RowNumber & "," & DGrSplits.CurrentCell.ColumnNumber) = PercentPicker.Tag Then
                            InvokeLostFocus(DGrSplits, e)
                            PercentPicker.Focus()
                            Exit Sub
                        End If
                    End If
                    SetSplitValue(PercentPicker.Value, PercentPicker.Tag)
                    PercentPicker.Tag = ""
                Else
                    If gvobjCurrentPercentControl.ContainsFocus Then
                        InvokeLostFocus(gvobjCurrentPercentControl, e)
                        PercentPicker.Focus()
                        Exit Sub
                    End If
                    gvobjCurrentPercentControl.Tag = PercentPicker.Value
                    gvobjCurrentPercentControl.Text = Format(PercentPicker.Value / 100, "0%")
                    SetValue(gvobjCurrentPercentControl.Name, gvobjCurrentPercentControl.Tag)
                End If
            End If
            PercentPicker.Visible = False
            gvobjCurrentPercentControl = Nothing
        End Sub

    Private Sub TxtSplit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSplit.TextChanged
        ' Skipped while loading or when the grid has no rows.
        If Not gvboolReady Or DGrSplits.VisibleRowCount = 0 Then Exit Sub
        ' The selection is reset to row 0 before the rebuild, because a longer split means fewer
        ' rows, and the old current row might no longer exist.
        DGrSplits.UnSelect(DGrSplits.CurrentRowIndex)
        DGrSplits.Select(0)
        DGrSplits.CurrentRowIndex = 0
        UpdateSplitDisplayTable("DisplaySplit", TxtSplit.Tag, LabDuration.Text, LabUnitId.Text)
    End Sub

    Private Sub TxtSplit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSplit.Enter
        If CDbl(LabUnitId.Text) = 2 Then
            ' A time duration is edited with the PaceTimePicker, and a metre duration with the
            ' NumericUpDown in steps of 50. Both range from Duration \ 20 up to Duration, so 2000
            ' m allows 100 to 2000.
            EditPaceTime(TxtSplit, CDec(LabDuration.Text), CLng(LabDuration.Text) \ 20, 1)
        Else
            EditNumber(TxtSplit, CInt(LabDuration.Text), CLng(LabDuration.Text) \ 20, 50)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Commits any open pace-time edit before the ready check. MinutesDigits follows Max: under 600
    ''' gives 1, 600 to 5999 gives 2, and 6000 or more gives 3. For example, a Max of 1800 gives 2.
    ''' The raw Tag is clamped into Min to Max.
    ''' </summary>
    Private Sub EditPaceTime(ByVal Ctrl As Control, Optional ByVal Max As Decimal = 8 * 60, Optional ByVal Min As Decimal = 1 * 60, Optional ByVal Increment As Integer = 1)
        LeavePaceTimeTicker()
        If Not gvboolReady Then Exit Sub
        With Me
            SetLocationAndSize(.PaceTimePicker, Ctrl)
            If Max < 10 * 60 Then
                .PaceTimePicker.MinutesDigits = 1
            ElseIf Max >= 10 * 60 And Max < 100 * 60 Then
                .PaceTimePicker.MinutesDigits = 2
            ElseIf Max >= 100 * 60 Then
                .PaceTimePicker.MinutesDigits = 3
            End If
            .PaceTimePicker.MaxSeconds = Max
            .PaceTimePicker.MinSeconds = Min
            If Ctrl.Tag < Min Then
                .PaceTimePicker.Seconds = .PaceTimePicker.MinSeconds
            ElseIf Ctrl.Tag > Max Then
                .PaceTimePicker.Seconds = .PaceTimePicker.MaxSeconds
            Else
                .PaceTimePicker.Seconds = Ctrl.Tag
            End If
            gvobjCurrentPTPControl = Ctrl
            Ctrl.Invalidate()
            .PaceTimePicker.Visible = True
            .PaceTimePicker.BringToFront()
            .PaceTimePicker.Focus()
            .PaceTimePicker.Select()
            .PaceTimePicker.TimeComponentSel()
        End With
    End Sub

    ''' <summary>
    ''' Tag is set before Text, because the Text change on TxtSplit raises TxtSplit_TextChanged,
    ''' which reads Tag to rebuild the display rows. SetValue writes nothing for TxtSplit, because
    ''' that name maps to no split column.
    ''' </summary>
    Private Sub LeavePaceTimeTicker()
        If Not IsNothing(gvobjCurrentPTPControl) Then
            gvobjCurrentPTPControl.Tag = Me.PaceTimePicker.Seconds
            gvobjCurrentPTPControl.Text = Me.PaceTimePicker.Text
            SetValue(gvobjCurrentPTPControl.Name, gvobjCurrentPTPControl.Tag)
        End If
        Me.PaceTimePicker.Visible = False
        gvobjCurrentPTPControl = Nothing
    End Sub
    Private Sub PaceTimePicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PaceTimePicker.Leave
        ' Losing focus commits the edit through the same routine EditPaceTime uses before it opens
        ' a new one.
        LeavePaceTimeTicker()
    End Sub

End Class
