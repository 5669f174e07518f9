' Shows the rowing log as a user control: it reads the sessions of the current user, the
' competitor rows or the races, using SQL built from the chosen log type, and fills LsvRowLog with
' one item per session. Races also fill a tree and lsvRaceLog. Setting User, changing the log
' type, the start distance, the warm-up option or any filter all lead to DisplayRowingLog, which
' rebuilds the whole list. Each list item keeps its key in Tag, either a plain row ID or a
' four-letter prefix (RACE, BOAT, ERGM) followed by an ID. Right-click and double-click parse that
' tag into objSelectedRecord, and the context-menu actions read it to pick the list and ID to act
' on. Filter state lives in the shared clsRowingLogFilter, whose SQL fragment is added to the row
' query.
Option Explicit On

Imports RowPro.OleDb
Imports System.Drawing.Imaging
Imports System.IO
Imports RowPro.Database
Imports RowPro.RK

Public Class uclRowingLog
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised instead of a local redisplay when the import dialog reports that the database was
    ''' refreshed, so the host can reload beyond this control.
    ''' </summary>
    Public Event DatabaseRestored()
    ''' <summary>
    ''' Backing field for User. Every log query, the start distance and the pace preference read it,
    ''' and assigning it through User rebuilds the log.
    ''' </summary>
    Private clsuser As User
    ''' <summary>
    ''' False until Load has filled and selected the log-type combo. comLogType_SelectedIndexChanged
    ''' redisplays only while it is True, and the manual-row and PM3 handlers clear it while they
    ''' rebuild the log themselves.
    ''' </summary>
    Private gvboolReady As Boolean = False

    ''' <summary>
    ''' Records whether InternetConnection_Status_Changed is attached, so repeated upload clicks add
    ''' the handler once. The handler clears the flag when it detaches itself.
    ''' </summary>
    Private blnConnectedStatusEventExists As Boolean = False

    ''' <summary>
    ''' Kind and ID of the record last right-clicked or double-clicked, filled by GetRecordType.
    ''' Export, Delete, Print and Upload read it to choose between LsvRowLog and lsvRaceLog.
    ''' </summary>
    Private Structure SelectedRecord
        Dim ID As Integer
        Dim MenuType As MenuTypeIndex
    End Structure

    ''' <summary>
    ''' The values follow the order in which Load adds the items to comLogType, so SelectedIndex is
    ''' compared to them directly.
    ''' </summary>
    Private Enum LogTypeIndex As Integer
        MyLog
        CompetitorLog
        RaceLog
    End Enum


    ''' <summary>
    ''' Row is a session in LsvRowLog with a numeric tag. Race, Boat and Erg come from the RACE,
    ''' BOAT and ERGM tag prefixes in lsvRaceLog.
    ''' </summary>
    Private Enum MenuTypeIndex As Integer
        Row
        Race
        Boat
        Erg
    End Enum
    Private objSelectedRecord As SelectedRecord

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        ' Transparent is accepted here only because SupportsTransparentBackColor was enabled on
        ' the line above, so the order of these two steps matters.
        BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Assigning a user rebuilds the log for that user straight away, so the setter also acts as
    ''' the control's load trigger.
    ''' </summary>
    Public Property User() As User
        Get
            Return clsuser
        End Get
        Set(ByVal value As User)
            clsuser = value
            DisplayRowingLog()
        End Set
    End Property

    ''' <summary>
    ''' Saves the checkbox state per user, then redisplays so the running-total column adds or drops
    ''' warm-up and warm-down metres. This handler is attached only at the end of DisplayRowingLog,
    ''' not through Handles, so it is live only after the first display.
    ''' </summary>
    Private Sub chkIncludeWarmUpDn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objSettings As UserSettings

        objSettings = UserSettings.GetInstance
        objSettings.SetSettingValue(clsuser.UserID, UserSettings.SettingType.IncludeWarmUpDown, chkIncludeWarmUpDn.Checked)
        DisplayRowingLog()
    End Sub

    ''' <summary>
    ''' Rebuilds LsvRowLog from scratch. It picks the user filter and join from the log type, runs
    ''' one large query with the filter fragment appended, keeps a running total of metres, and adds
    ''' all items in one AddRange.
    ''' </summary>
    Public Sub DisplayRowingLog()
        Dim rstRowing As OleDbDataReader
        Dim strSQLRows, strSQLOrderBy As String
        Dim strFrom, strWhere As String
        Dim objRow, objAllRows() As ListViewItem
        Dim intRows As Integer
        Dim intRowCount As Integer
        Dim intCumMeters As Integer
        Dim objFormula As clsFormula
        Dim typNoParameters() As clsDatabase.typParameters

        Me.Refresh()
        ' Detached while the checkbox is loaded from the user settings below. Otherwise setting
        ' Checked would save the value again and start a nested redisplay from inside this method.
        ' It is reattached near the end.
        RemoveHandler chkIncludeWarmUpDn.CheckedChanged, AddressOf chkIncludeWarmUpDn_CheckedChanged

        ' User ID 0 disables the control, yet the branch below still loads the rows stored under
        ' user ID -2.
        Me.Enabled = (User.UserID > 0)
        Cursor.Current = Cursors.WaitCursor

        intRows = 0
        objFormula = New clsFormula

        chkUseFilter.Checked = clsRowingLogFilter.UseFilter

        ' Restores the user's choice of pace, watts or calories column. SetPaceOption also writes
        ' the value back to User.PreferredPaceType.
        SetPaceOption(Me.User.PreferredPaceType)
        ' Text shows the formatted start metres while Tag keeps the raw number that seeds the
        ' running total, for example Tag 12500 with "12,500" shown.
        txtStartDistance.Text = Format(clsuser.StartMetres, "#,##0")
        chkIncludeWarmUpDn.Checked = CBool(UserSettings.GetInstance.GetSettingValue(clsuser.UserID, UserSettings.SettingType.IncludeWarmUpDown))
        txtStartDistance.Tag = clsuser.StartMetres
        ' Lets the date-filter calendar reach fifty years past today.
        Calendar.MaxDate = DateAdd(DateInterval.Year, 50, Now)

        ' The default join ties rows to UserRow so strWhere can filter by user. Only the race log
        ' swaps it for an inner join on RaceRow.
        strFrom = "LEFT JOIN UserRow ON Row.RowID = UserRow.RowID"
        ' User ID 0 reads rows stored under -2, the competitor log reads user 0, the race log
        ' reads every raced row, and any other case reads the current user's rows. getFilterList
        ' repeats this same choice, so the two must be changed together.
        If clsuser.UserID = 0 Then
            Me.pnlRaceLog.SendToBack()
            Me.pnlRaceLog.Visible = False
            strWhere = "WHERE UserRow.UserID = " & -2
            'Get row count
            intRowCount = db.GetInteger("SELECT Count(*) FROM [Row] RIGHT JOIN UserRow ON [Row].RowID = UserRow.RowID WHERE UserID = " & -2)

        ElseIf comLogType.SelectedIndex = LogTypeIndex.CompetitorLog Then
            Me.pnlRaceLog.SendToBack()
            Me.pnlRaceLog.Visible = False
            strWhere = "WHERE UserRow.UserID = 0"
            'Get row count
            intRowCount = db.GetInteger("SELECT Count(*) FROM [Row] RIGHT JOIN UserRow ON [Row].RowID = UserRow.RowID WHERE UserID = 0")

        ElseIf comLogType.SelectedIndex = LogTypeIndex.RaceLog Then
            ' The race panel is brought forward and its tree is rebuilt from the Race and RaceRow
            ' tables before the row query runs.
            Me.pnlRaceLog.BringToFront()
            Me.pnlRaceLog.Visible = True
            strWhere = "WHERE Row.RowID > 0"
            strFrom = "INNER JOIN RaceRow ON Row.RowID = RaceRow.RowID"
            'Get row count
            intRowCount = db.GetInteger("SELECT Count(*) FROM [Row] RIGHT JOIN RaceRow ON [Row].RowID = RaceRow.RowID ")

            Dim rstRaces As OleDbDataReader

            ' Races (TreeLevel 0) and their top-level boats (TreeLevel 1, RaceRow.ParentID = 0)
            ' come back in one union. Ordering by TreeLevel first means every race node exists
            ' before a boat looks up its parent key 'RACE' & RaceID.
            rstRaces = db.GetDataReader("SELECT 'RACE' & Race.RaceID AS ID, RaceDate,  IIF(ISNULL(Description), '{None}', Description) AS Name, 0 as TreeLevel, 'ALLM0' AS ParentID FROM Race ORDER BY Race.RaceDate DESC, Description UNION SELECT 'BOAT' & RaceRow.RowID AS ID, NULL, IIF(ISNULL(Name), '{None}', Name) AS Name, 1, 'RACE' & RaceRow.RaceID FROM RaceRow LEFT OUTER JOIN Row ON Row.RowID = RaceRow.RowID WHERE ParentID = 0 ORDER BY TreeLevel, RaceDate DESC")

            trvRaceLog.Nodes.Clear()
            ' The root node's key is 0. Races hang under it and boats under their race, which
            ' gives the three Node.Level values that DisplayRaceList switches on.
            trvRaceLog.Nodes.Add(0, MLString.ml_string(1978, "All Races"))
            trvRaceLog.SelectedNode = trvRaceLog.Nodes(0)

            Do While rstRaces.Read
                ' Node keys are the same strings used as item tags, for example 'RACE12' for a
                ' race and 'BOAT34' for a boat row. DisplayRaceList strips them back to the
                ' number.
                If rstRaces.Item("TreeLevel") = 0 Then
                    trvRaceLog.Nodes(0).Nodes.Add(CStr(rstRaces.Item("ID")), Format(rstRaces.Item("RaceDate"), "dd-MM-yy") & " - " & rstRaces.Item("Name").ToString)
                Else
                    ' Find searches the whole tree for the parent race key and takes the first
                    ' match.
                    trvRaceLog.Nodes.Find(CStr(rstRaces.Item("ParentID")), True)(0).Nodes.Add(CStr(rstRaces.Item("ID")), rstRaces.Item("Name").ToString)

                End If
            Loop
            rstRaces.Close()

            trvRaceLog.Nodes(0).Expand()
        Else
            Me.pnlRaceLog.SendToBack()
            Me.pnlRaceLog.Visible = False
            strWhere = "WHERE UserRow.UserID = " & clsuser.UserID
            'Get row count
            intRowCount = db.GetInteger("SELECT Count(*) FROM [Row] RIGHT JOIN UserRow ON [Row].RowID = UserRow.RowID WHERE UserID = " & clsuser.UserID)
        End If

        ' DISTINCT is needed because the plain RowNote join gives one line per note of a session
        ' while every selected column stays the same, so the copies fold back into one row.
        ' HasNote is '0' when any note exists and '1' when none. NoteTooltip joins up to six note
        ' types, one labelled line each.
        strSQLRows = "SELECT DISTINCT Row.RowID, Row.RowDate, Format(Row.RowDate,'Short Date') AS FormattedDate, SessionOrigin.Description AS Category, " & _
         "IIF(ISNULL(TrainingPlanSession.TrainingType),IIF(ISNULL(SessionType.ShortName),'',SessionType.ShortName),TrainingPlanSession.TrainingType) AS TrainingType, " & _
         "IIf(IsNull([RowNote].[RowID]),'1','0') AS [HasNote], " & _
         "IIf(IsNull(Tooltip0.RowID),'','NOTES: ' + Tooltip0.[Value] + CHR(10)+ CHR(13)) + " & _
         "IIf(IsNull(Tooltip1.RowID),'','LACTATE: ' + Tooltip1.[Value] + CHR(10)+ CHR(13)) + " & _
         "IIf(IsNull(Tooltip2.RowID),'','TEMP: ' + Tooltip2.[Value] + CHR(10)+ CHR(13)) + " & _
         "IIf(IsNull(Tooltip3.RowID),'','HUMIDITY: ' + Tooltip3.[Value] + CHR(10)+ CHR(13)) + " & _
         "IIf(IsNull(Tooltip4.RowID),'','SLIDE: ' + Tooltip4.[Value] + CHR(10)+ CHR(13)) + " & _
         "IIf(IsNull(Tooltip5.RowID),'','REF: ' + Tooltip5.[Value]) AS [NoteTooltip], Row.Format, Row.RowerTypeID, Row.EventTypeID, Row.TotalTime/1000 AS TotalTime, Row.TotalDistance, Row.AveragePace, " & _
         " IIF(Row.AveragePace = 0, 0, FORMAT(2.8/(Row.AveragePace ^ 3), '#.0')) AS AverageWatts, Row.TotalCalories, IIf(Row.UploadStatusID=0,'','C2') AS UploadStatusID, Row.RowPermissionID, " & _
         "IIF((SELECT COUNT(*) FROM [Stroke] WHERE Stroke.RowID = [Row].[RowID] AND StrokeID = 1) = 0, '', 'SD') AS Stroke, " & _
         "IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) & '/' & " & _
         "IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)) AS WarmUpDown, " & _
         "IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) AS WarmUp, " & _
         "IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)) AS WarmDown " & _
         "FROM TrainingPlanSession RIGHT JOIN ((((((((SessionOrigin RIGHT JOIN (((Row LEFT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID) LEFT JOIN SessionType ON Row.SessionTypeID = SessionType.SessionTypeId) " & _
         strFrom & ") ON SessionOrigin.SessionOriginID = Row.SessionOriginID) LEFT JOIN RowNote ON Row.RowID = RowNote.RowId) LEFT JOIN RowNote Tooltip0 ON (Row.RowID = Tooltip0.RowId AND Tooltip0.TypeID = 0)) LEFT JOIN RowNote Tooltip1 ON (Row.RowID = Tooltip1.RowId AND Tooltip1.TypeID = 1)) LEFT JOIN RowNote Tooltip2 ON (Row.RowID = Tooltip2.RowId AND Tooltip2.TypeID = 2)) LEFT JOIN RowNote Tooltip3 ON (Row.RowID = Tooltip3.RowId AND Tooltip3.TypeID = 3)) LEFT JOIN RowNote Tooltip4 ON (Row.RowID = Tooltip4.RowId AND Tooltip4.TypeID = 4)) LEFT JOIN RowNote Tooltip5 ON (Row.RowID = Tooltip5.RowId AND Tooltip5.TypeID = 5)) ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID " & _
         strWhere

        ' Date and then RowID ascending put the newest session last. The running total in the loop
        ' assumes this order, and the last item is the one selected below.
        strSQLOrderBy = "Row.RowDate ASC, Row.RowID ASC"

        ' We need to either remove the filter from LsvRowLog or it will sort the original rows when sorting the filtered rows
        LsvRowLog.ListViewItemSorter = Nothing

        ' The filter conditions from clsRowingLogFilter are placed straight after strWhere and
        ' before ORDER BY.
        rstRowing = db.GetDataReader(strSQLRows & clsRowingLogFilter.GetSQLString & " ORDER BY " & strSQLOrderBy, typNoParameters)
        ' ReDim to -1 gives an empty array that grows by one per row. The items are built
        ' off-screen and added in a single AddRange.
        ReDim objAllRows(-1)

        LsvRowLog.Items.Clear()
        LsvRowLog.Refresh()
        ' The running-total column and the start-distance controls appear only when no filter is
        ' active and the log is not the race log, because the total is computed only over the
        ' full, date-ordered list.
        ShowCumMetersFields((Not clsRowingLogFilter.UseFilter) And Not (comLogType.SelectedIndex = LogTypeIndex.RaceLog))
        intCumMeters = CInt(txtStartDistance.Tag)

        Do While rstRowing.Read
            ' Start metres plus each session's distance, plus warm-up and warm-down when the box
            ' is ticked. With a start of 1,000 and a 5,000 m session with 500 up and 300 down, the
            ' total is 6,800 when ticked and 6,000 when not. Under a filter the value stays at the
            ' start metres while the column is hidden.
            If Not clsRowingLogFilter.UseFilter Then
                intCumMeters += CInt(rstRowing.Item("TotalDistance")) + CInt(IIf(chkIncludeWarmUpDn.Checked, CInt(rstRowing.Item("WarmUp")) + CInt(rstRowing.Item("WarmDown")), 0))
            End If
            ' Fourteen subitems, with index 0 left blank for the note icon. The indexes are the
            ' column numbers used by ShowCumMetersFields (11), SetPaceOption (7 to 9), the sort
            ' handler and the C2 marker (13).
            Dim objsubitem(13) As String
            objsubitem(0) = ""
            objsubitem(1) = CStr(rstRowing.Item("FormattedDate"))
            objsubitem(2) = CStr(rstRowing.Item("Category"))
            objsubitem(3) = CStr(IIf(rstRowing.Item("TrainingType") Is System.DBNull.Value, "", rstRowing.Item("TrainingType")))
            objsubitem(4) = CStr(rstRowing.Item("Format"))
            objsubitem(5) = objFormula.MillisecondsToString(CDec(rstRowing.Item("TotalTime")), 1)
            objsubitem(6) = Format(rstRowing.Item("TotalDistance"), "#,##0")
            objsubitem(7) = objFormula.PaceToString(CDbl(rstRowing.Item("AveragePace")), 1)
            ' AverageWatts is 2.8 divided by the cube of AveragePace, for example 0.5 gives
            ' 2.8/0.125 = 22.4. A pace of 0 yields 0 instead of a division by zero.
            objsubitem(8) = CStr(rstRowing.Item("AverageWatts"))
            objsubitem(9) = CStr(rstRowing.Item("TotalCalories"))
            ' Split 0 and split -1 distances joined as "up/down", for example "500/300". A missing
            ' split shows 0.
            objsubitem(10) = CStr(rstRowing.Item("WarmUpDown"))
            objsubitem(11) = Format(intCumMeters, "#,###")
            objsubitem(12) = CStr(rstRowing.Item("Stroke"))
            objsubitem(13) = CStr(rstRowing.Item("UploadStatusID"))

            ' HasNote becomes the image index: 0 shows the note icon and 1 the empty one.
            ' Notes_Click sets the same index after editing.
            objRow = New ListViewItem(objsubitem, CInt(rstRowing.Item("HasNote")))
            ' A numeric Tag marks a log row, which is how GetRecordType tells it apart from the
            ' prefixed race-list tags.
            objRow.Tag = rstRowing.Item("RowID")
            objRow.ToolTipText = CStr(rstRowing.Item("NoteTooltip"))
            ReDim Preserve objAllRows(intRows)
            objAllRows(intRows) = objRow
            intRows += 1
        Loop
        rstRowing.Close()

        LsvRowLog.Items.AddRange(objAllRows)

        ' Selects and scrolls to the last item, the most recent session under the date ordering.
        If LsvRowLog.Items.Count > 0 Then
            LsvRowLog.EnsureVisible(LsvRowLog.Items.Count - 1)
            LsvRowLog.Items(LsvRowLog.Items.Count - 1).Selected = True
            LsvRowLog.EnsureVisible(LsvRowLog.Items.Count - 1)
        End If
        LsvRowLog.Update()


        ' Reattached only now, so the settings value loaded above did not trigger it.
        AddHandler chkIncludeWarmUpDn.CheckedChanged, AddressOf chkIncludeWarmUpDn_CheckedChanged

        ' Hides the loading form that handlers such as the log double-click show before slow work.
        frmLoading.HideForm()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Any exception while listing the selected node is caught here and does not leave the tree's
    ''' event.
    ''' </summary>
    Private Sub trvRaceLog_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvRaceLog.AfterSelect
        Try
            DisplayRaceList(e.Node)
        Catch ex As Exception
            ' It crashed
        End Try

    End Sub

    ''' <summary>
    ''' Fills lsvRaceLog for the tree node picked. Level 0 lists every race with its crew count,
    ''' level 1 ranks one race's crews, and level 2 lists the rowers of one boat. Columns are
    ''' rebuilt for each level, and every item is tagged with a RACE, BOAT or ERGM prefix for
    ''' GetRecordType.
    ''' </summary>
    Private Sub DisplayRaceList(ByVal Node As TreeNode)
        Dim rstRace As OleDbDataReader
        Dim strSQLTo, strRowPosition As String
        Dim objRow, objAllRows() As ListViewItem
        Dim intRows As Integer = 0
        Dim blnPreviousCrewTied As Boolean = False
        Dim intPlace As Integer = 0
        Dim intDuration, intEventType As Integer

        lsvRaceLog.Columns.Clear()

        Select Case Node.Level
            Case 0
                strSQLTo = "SELECT RaceID, RaceDate, Race.Description, SessionOrigin.Description AS Origin, (SELECT COUNT(*) FROM RaceRow WHERE RaceRow.RaceID = Race.RaceID AND ParentID = 0) AS Crews FROM Race LEFT OUTER JOIN SessionOrigin ON Race.SessionOriginID = SessionOrigin.SessionOriginID ORDER BY RaceDate DESC"
                lsvRaceLog.Columns.Add(MLString.ml_string(1976, "Race Date"), 150, HorizontalAlignment.Left)
                lsvRaceLog.Columns.Add(MLString.ml_string(190, "Name"), 160, HorizontalAlignment.Left)
                lsvRaceLog.Columns.Add(MLString.ml_string(813, "Origin"), 55, HorizontalAlignment.Right)
                lsvRaceLog.Columns.Add(MLString.ml_string(1977, "Crews"), 45, HorizontalAlignment.Right)

            Case 1
                ' Node.Name without its four-letter prefix is the race ID, for example 'RACE12'
                ' gives 12. Duration is later compared to each crew's distance or time to decide
                ' whether it finished.
                intDuration = db.GetInteger("SELECT Duration FROM Race WHERE RaceID = " & Strings.Right(Node.Name, Len(Node.Name) - 4))
                intEventType = db.GetInteger("SELECT EventTypeID FROM Race WHERE RaceID = " & Strings.Right(Node.Name, Len(Node.Name) - 4))
                ' A distance race ranks by longest distance and then fastest time, with ties
                ' counted on equal time. A time race ranks by longest time and then distance, with
                ' ties counted on equal distance.
                Select Case intEventType
                    Case conEventType.Distance
                        ' Duplicates counts the race's top-level crews with the same time as this
                        ' crew, itself included, so a crew with no tie gets 1. Nulls are turned
                        ' into '{None}' or 0 so the formatting below gets values.
                        strSQLTo = "SELECT Row.RowID, IIF(ISNULL(Row.Name), '{None}', Row.Name) AS Name, " & _
                            "IIF(ISNULL(Row.TotalTime/1000), 0, Row.TotalTime/1000) AS TotalTime, " & _
                            "IIF(ISNULL(Row.TotalDistance), 0, Row.TotalDistance) AS TotalDistance, " & _
                            "IIF(ISNULL(Row.AveragePace), 0, Row.AveragePace) AS AveragePace, " & _
                            "(SELECT COUNT(*) FROM RaceRow RR LEFT OUTER JOIN Row R ON RR.RowID = R.RowID WHERE RR.RaceID = RaceRow.RaceID AND RR.ParentID = 0 AND R.TotalTime = Row.TotalTime ) AS Duplicates " & _
                            "FROM RaceRow LEFT OUTER JOIN Row ON RaceRow.RowID = Row.RowID WHERE RaceRow.RaceID = " & _
                            Strings.Right(Node.Name, Len(Node.Name) - 4) & " AND ParentID = 0 " & _
                            "ORDER BY TotalDistance DESC, TotalTime ASC"
                        lsvRaceLog.Columns.Add(MLString.ml_string(1975, "Crew Name"), 200, HorizontalAlignment.Left)
                        lsvRaceLog.Columns.Add(MLString.ml_string(175, "Time"), 70, HorizontalAlignment.Right)
                        lsvRaceLog.Columns.Add(MLString.ml_string(159, "Pace"), 70, HorizontalAlignment.Right)
                        lsvRaceLog.Columns.Add(MLString.ml_string(1009, "Place"), 60, HorizontalAlignment.Right)
                    Case conEventType.Time
                        strSQLTo = "SELECT Row.RowID, IIF(ISNULL(Row.Name), '{None}', Row.Name) AS Name, " & _
                            "IIF(ISNULL(Row.TotalTime/1000), 0, Row.TotalTime/1000) AS TotalTime, " & _
                            "IIF(ISNULL(Row.TotalDistance), 0, Row.TotalDistance) AS TotalDistance, " & _
                            "IIF(ISNULL(Row.AveragePace), 0, Row.AveragePace) AS AveragePace, " & _
                            "(SELECT COUNT(*) FROM RaceRow RR LEFT OUTER JOIN Row R ON RR.RowID = R.RowID WHERE RR.RaceID = RaceRow.RaceID AND RR.ParentID = 0 AND R.TotalDistance = Row.TotalDistance ) AS Duplicates " & _
                            "FROM RaceRow LEFT OUTER JOIN Row ON RaceRow.RowID = Row.RowID WHERE RaceRow.RaceID = " & _
                            Strings.Right(Node.Name, Len(Node.Name) - 4) & " AND ParentID = 0 " & _
                            "ORDER BY TotalTime DESC, TotalDistance DESC"
                        lsvRaceLog.Columns.Add(MLString.ml_string(1975, "Crew Name"), 200, HorizontalAlignment.Left)
                        lsvRaceLog.Columns.Add(MLString.ml_string(174, "Distance"), 70, HorizontalAlignment.Right)
                        lsvRaceLog.Columns.Add(MLString.ml_string(159, "Pace"), 70, HorizontalAlignment.Right)
                        lsvRaceLog.Columns.Add(MLString.ml_string(1009, "Place"), 60, HorizontalAlignment.Right)
                End Select
            ' A level 2 node is named 'BOAT' plus the boat's row ID, and that ID is the ParentID
            ' of its rowers' RaceRow entries.
            Case 2
                strSQLTo = "SELECT Row.RowID, Row.Name, Row.TotalTime/1000 AS TotalTime, Row.TotalDistance, Row.AveragePace" & _
                    " FROM RaceRow LEFT OUTER JOIN Row ON RaceRow.RowID = Row.RowID WHERE RaceRow.ParentID = " & _
                    Strings.Right(Node.Name, Len(Node.Name) - 4) & " ORDER BY TotalDistance DESC, TotalTime DESC"

                lsvRaceLog.Columns.Add(MLString.ml_string(1974, "Rower Name"), 200, HorizontalAlignment.Left)
                lsvRaceLog.Columns.Add(MLString.ml_string(175, "Time"), 70, HorizontalAlignment.Right)
                lsvRaceLog.Columns.Add(MLString.ml_string(159, "Pace"), 70, HorizontalAlignment.Right)
        End Select

        rstRace = db.GetDataReader(strSQLTo)
        ReDim objAllRows(-1)

        lsvRaceLog.Items.Clear()
        lsvRaceLog.Refresh()

        Do While rstRace.Read
            Dim objsubitem() As String
            Select Case Node.Level
                Case 0
                    ReDim objsubitem(3)
                    ' "g" is the general short date and short time pattern.
                    objsubitem(0) = Format(rstRace.Item("RaceDate"), "g")
                    objsubitem(1) = rstRace.Item("Description").ToString
                    objsubitem(2) = rstRace.Item("Origin").ToString
                    objsubitem(3) = CStr(rstRace.Item("Crews"))
                    objRow = New ListViewItem(objsubitem, CInt(rstRace.Item("RaceID")))
                    ' Tagged 'RACE' plus RaceID so GetRecordType maps it to MenuTypeIndex.Race and
                    ' a double-click can find the tree node with the same key.
                    objRow.Tag = "RACE" & rstRace.Item("RaceID")
                Case 1
                    intDuration = db.GetInteger("SELECT Duration FROM Race WHERE RaceID = " & Strings.Right(Node.Name, Len(Node.Name) - 4))
                    intEventType = db.GetInteger("SELECT EventTypeID FROM Race WHERE RaceID = " & Strings.Right(Node.Name, Len(Node.Name) - 4))
                    ' The place only stays put when both the previous
                    ' crew and this one are tied. With Duplicates of 1, 2, 2, 1 the places read "1
                    ' ", "2=", "2=", "3 ".
                    If Not (blnPreviousCrewTied And rstRace.Item("Duplicates") > 1) Then intPlace += 1
                    ' A crew with no tie gets a trailing space and a tied crew gets "=", for
                    ' example "3 " against "2=".
                    strRowPosition = CStr(intPlace) & If(rstRace.Item("Duplicates") = 1, " ", "=")
                    Select Case intEventType
                        Case conEventType.Distance
                            ' A crew whose distance differs from the race duration did not finish.
                            ' For example, with a duration of 2000 and 1850 rowed the place shows
                            ' DNF, though intPlace has still advanced.
                            If rstRace.Item("TotalDistance") <> intDuration Then strRowPosition = "DNF"
                            ReDim objsubitem(3)
                            objsubitem(0) = CStr(rstRace.Item("Name"))
                            objsubitem(1) = formula.MillisecondsToString(CDec(rstRace.Item("TotalTime")), 1)
                            objsubitem(2) = formula.PaceToString(CDbl(rstRace.Item("AveragePace")), 1)
                            objsubitem(3) = strRowPosition
                            objRow = New ListViewItem(objsubitem, 0)
                        Case conEventType.Time
                            ' In a time race the crew must have rowed for the full duration,
                            ' otherwise its place shows DNF.
                            If rstRace.Item("TotalTime") <> intDuration Then strRowPosition = "DNF"
                            ReDim objsubitem(3)
                            objsubitem(0) = CStr(rstRace.Item("Name"))
                            objsubitem(1) = CStr(rstRace.Item("TotalDistance"))
                            objsubitem(2) = formula.PaceToString(CDbl(rstRace.Item("AveragePace")), 1)
                            objsubitem(3) = strRowPosition
                            objRow = New ListViewItem(objsubitem, 0)
                    End Select
                    ' Crew items reuse the tree's BOAT key so a double-click can select the same
                    ' node.
                    objRow.Tag = "BOAT" & rstRace.Item("RowID")
                    ' Kept for the next crew's place decision.
                    blnPreviousCrewTied = rstRace.Item("Duplicates") > 1

                Case 2
                    ReDim objsubitem(2)
                    objsubitem(0) = rstRace.Item("Name").ToString
                    ' A rower whose RaceRow has no matching Row gets nulls from the outer join,
                    ' which are shown as zero time and pace.
                    objsubitem(1) = formula.MillisecondsToString(CDec(If(IsDBNull(rstRace.Item("TotalTime")), 0, rstRace.Item("TotalTime"))), 1)
                    objsubitem(2) = formula.PaceToString(CDbl(If(IsDBNull(rstRace.Item("AveragePace")), 0, rstRace.Item("AveragePace"))), 1)
                    objRow = New ListViewItem(objsubitem, 0)
                    ' An ERGM tag with no digits after the prefix gives ID 0 in GetRecordID, and a
                    ' double-click on it answers with a beep.
                    objRow.Tag = "ERGM" & rstRace.Item("RowID")

            End Select

            ReDim Preserve objAllRows(intRows)
            objAllRows(intRows) = objRow
            intRows += 1
        Loop
        rstRace.Close()

        lsvRaceLog.Items.AddRange(objAllRows)

        If lsvRaceLog.Items.Count > 0 Then
            lsvRaceLog.EnsureVisible(lsvRaceLog.Items.Count - 1)
            lsvRaceLog.Items(lsvRaceLog.Items.Count - 1).Selected = True
            lsvRaceLog.EnsureVisible(lsvRaceLog.Items.Count - 1)
        End If
        lsvRaceLog.Update()
    End Sub

    ''' <summary>
    ''' Shows or hides the start-distance controls together with running-total column 11. A width of
    ''' 0 hides the column while the subitem indexes stay the same.
    ''' </summary>
    Private Sub ShowCumMetersFields(ByVal Show As Boolean)
        lblStartDistanceUnit.Visible = Show
        txtStartDistance.Visible = Show
        lblStartMetres.Visible = Show
        chkIncludeWarmUpDn.Visible = Show
        If Show Then
            LsvRowLog.Columns(11).Width = 76
        Else
            LsvRowLog.Columns(11).Width = 0
        End If
        Me.Update()
    End Sub

    ''' <summary>
    ''' After the manual-entry dialog closes, the log is rebuilt with gvboolReady cleared, so
    ''' comLogType_SelectedIndexChanged will not start a second rebuild during it.
    ''' </summary>
    Private Sub btnManualRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManualRow.Click
        Dim objManualRow As New frmRowingLogManual

        objManualRow.ShowDialog()

        gvboolReady = False
        DisplayRowingLog()
        gvboolReady = True
    End Sub

    Private Sub LsvRowLog_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LsvRowLog.DoubleClick
        If LsvRowLog.SelectedItems.Count > 0 Then
            ' DoEvents lets the loading form paint before the session report opens on the same
            ' thread.
            frmloading.ShowForm(frmLoading.conLoadingImage.Report, "")
            Application.DoEvents()
            ReportViewer.ShowSession(CInt(LsvRowLog.SelectedItems(0).Tag), False)
        End If
    End Sub

    Private Sub btnImportRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportRow.Click
        Dim objImport As New frmImport

        objImport.ShowDialog()

        ' After an import that refreshed the database the host is told to reload. Otherwise only
        ' this log is rebuilt.
        If objImport.blnRefreshDB Then
            RaiseEvent DatabaseRestored()
        Else
            DisplayRowingLog()
        End If
    End Sub

    ''' <summary>
    ''' Exports either the selected log row, whose tag is the row ID, or the right-clicked boat or
    ''' rower, whose ID comes from objSelectedRecord. A failure hides the loading form and shows a
    ''' message instead of throwing.
    ''' </summary>
    Private Sub ExportRow()
        Dim objExportRow As New frmExport

        Select Case objSelectedRecord.MenuType
            Case MenuTypeIndex.Row
                If LsvRowLog.SelectedItems.Count > 0 Then
                    Try
                        objExportRow.ShowDialog(LsvRowLog.SelectedItems(0).Tag)
                    Catch ex As Exception
                        frmLoading.HideForm()
                        Messaging.MessageBox(MLString.ml_string(1026, "Export Failed!"), MLString.ml_string(1025, "The row file failed to export! Please try again."), Messaging.MessageBoxStyle.Exclamation)
                    Finally
                        ' Runs whether or not the dialog threw. A positive UploadStatusID read
                        ' back for the row marks column 13 as "C2", the same rule the log query
                        ' uses.
                        If db.GetInteger("SELECT UploadStatusID FROM Row WHERE RowID = " & LsvRowLog.SelectedItems(0).Tag) > 0 Then
                            LsvRowLog.SelectedItems(0).SubItems(13).Text = "C2"
                        End If
                    End Try
                End If
            Case MenuTypeIndex.Boat, MenuTypeIndex.Erg
                If lsvRaceLog.SelectedItems.Count > 0 Then
                    Try
                        objExportRow.ShowDialog(objSelectedRecord.ID)
                    Catch ex As Exception
                        frmLoading.HideForm()
                        Messaging.MessageBox(MLString.ml_string(1026, "Export Failed!"), MLString.ml_string(1025, "The row file failed to export! Please try again."), Messaging.MessageBoxStyle.Exclamation)
                    End Try
                End If
        End Select
    End Sub

    Private Sub btnExportLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportLog.Click

    End Sub

    ''' <summary>
    ''' An empty box counts as 0. Only a changed value is saved to the user, copied to Tag as the
    ''' running-total seed, shown formatted, and followed by a rebuild.
    ''' </summary>
    Private Sub txtStartDistance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartDistance.Leave
        If txtStartDistance.Text = "" Then txtStartDistance.Text = "0"
        If clsuser.StartMetres <> CInt(txtStartDistance.Text) Then
            clsuser.StartMetres = CInt(txtStartDistance.Text)
            txtStartDistance.Tag = txtStartDistance.Text
            txtStartDistance.Text = Format(CInt(txtStartDistance.Text), "#,##0")
            DisplayRowingLog()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the formatted text with the raw number from Tag, so editing starts from digits
    ''' without separators.
    ''' </summary>
    Private Sub txtStartDistance_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartDistance.GotFocus
        txtStartDistance.Text = CStr(txtStartDistance.Tag)
    End Sub

    ''' <summary>
    ''' Only single digits and Backspace reach the box, which keeps the text readable by CInt in the
    ''' Leave handler.
    ''' </summary>
    Private Sub txtStartDistance_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStartDistance.KeyPress
        If IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected log rows, or whole races with every row linked to them, after a Yes/No
    ''' confirmation, then rebuilds the log.
    ''' </summary>
    Private Sub DeleteRow()
        Dim objRow As ListViewItem

        Select Case objSelectedRecord.MenuType
            Case MenuTypeIndex.Row
                If LsvRowLog.SelectedItems.Count > 0 Then
                    If Messaging.MessageBox(MLString.ml_string(1028, "Delete Rows?"), MLString.ml_string(1027, "Are you sure you want to delete the selected row(s) from the log? This operation cannot be undone!"), Messaging.MessageBoxStyle.YesNo) = "Yes" Then
                        ' Each selected row is deleted from the database and removed from the list
                        ' before the full rebuild.
                        For Each objRow In LsvRowLog.SelectedItems
                            DeleteRowFromDB(CInt(objRow.Tag))
                            objRow.Remove()
                        Next
                        DisplayRowingLog()
                    End If
                End If
            Case MenuTypeIndex.Race
                If lsvRaceLog.SelectedItems.Count > 0 Then
                    If Messaging.MessageBox(MLString.ml_string(1972, "Delete Races?"), MLString.ml_string(1973, "Are you sure you want to delete the selected race(s) from the log? This will remove all Boat and Erg results as well. This operation cannot be undone!"), Messaging.MessageBoxStyle.YesNo) = "Yes" Then
                        Dim objCmd As OleDbCommand
                        Dim objConn As OleDbConnection
                        Dim RaceID As Integer
                        Dim rstRaces As OleDbDataReader

                        ' For each race the linked rows are deleted first, then the RaceRow links
                        ' and then the Race record, all on one connection per race.
                        For Each objRow In lsvRaceLog.SelectedItems
                            RaceID = GetRecordID(CStr(objRow.Tag))
                            rstRaces = db.GetDataReader("SELECT RowID FROM RaceRow WHERE RaceID = " & RaceID)
                            Do While rstRaces.Read
                                DeleteRowFromDB(CInt(rstRaces.Item("RowID")))
                            Loop
                            rstRaces.Close()

                            objConn = New OleDbConnection(db.DBConnectionString)
                            objCmd = New OleDbCommand("DELETE FROM RaceRow WHERE RaceId = @RaceId", objConn)
                            ' OleDb binds parameters by position, so this one parameter fills
                            ' @RaceId in both DELETE statements run on the command.
                            objCmd.Parameters.Add("RaceID", OleDbType.Integer).Value = RaceID
                            objConn.Open()
                            objCmd.ExecuteNonQuery()

                            objCmd.CommandText = "DELETE FROM Race WHERE RaceId = @RaceId"
                            objCmd.ExecuteNonQuery()
                            objCmd.Dispose()
                            objConn.Close()
                            objConn.Dispose()
                            objRow.Remove()
                        Next
                        DisplayRowingLog()
                    End If

                End If

        End Select
    End Sub

    ''' <summary>
    ''' Deletes a session and its training-plan link on one connection. The same positional
    ''' parameter serves both statements, and the connection is closed after them.
    ''' </summary>
    Private Sub DeleteRowFromDB(ByVal RowID As Integer)
        Dim objCmd As OleDbCommand
        Dim objConn As OleDbConnection

        objConn = New OleDbConnection(db.DBConnectionString)
        objCmd = New OleDbCommand("DELETE FROM Row WHERE RowId = @RowId", objConn)
        objCmd.Parameters.Add("RowID", OleDbType.Integer).Value = RowID
        objConn.Open()
        objCmd.ExecuteNonQuery()

        objCmd.CommandText = "DELETE FROM TrainingPlanSessionRow WHERE RowId = @RowId"
        objCmd.ExecuteNonQuery()
        objCmd.Dispose()

        objConn.Close()
        objConn.Dispose()
    End Sub

    ''' <summary>
    ''' Removes the stroke data from the selected log rows, or from every row linked to the selected
    ''' races, then rebuilds the log so the stroke column updates.
    ''' </summary>
    Private Sub DeleteRowStrokes()
        Dim objRow As ListViewItem

        Select Case objSelectedRecord.MenuType
            Case MenuTypeIndex.Row
                If LsvRowLog.SelectedItems.Count > 0 Then
                    If Messaging.MessageBox(MLString.ml_string(1030, "Delete Strokes?"), MLString.ml_string(1029, "Are you sure you want to delete the strokes from the selected row(s) from the log? This operation cannot be undone!"), Messaging.MessageBoxStyle.YesNo) = "Yes" Then
                        For Each objRow In LsvRowLog.SelectedItems
                            DeleteRowStrokesFromDB(CInt(objRow.Tag))
                        Next
                        DisplayRowingLog()
                    End If
                End If
            Case MenuTypeIndex.Race
                If lsvRaceLog.SelectedItems.Count > 0 Then
                    If Messaging.MessageBox(MLString.ml_string(1970, "Delete Strokes from Race?"), MLString.ml_string(1971, "Are you sure you want to delete the strokes from the selected race(s) from the log? This will remove the strokes from the Boats and the Ergs. This operation cannot be undone!"), Messaging.MessageBoxStyle.YesNo) = "Yes" Then
                        Dim rstRace As OleDbDataReader

                        For Each objRow In lsvRaceLog.SelectedItems
                            rstRace = db.GetDataReader("SELECT RowID FROM RaceRow WHERE RaceID = " & GetRecordID(CStr(objRow.Tag)))
                            Do While rstRace.Read
                                DeleteRowStrokesFromDB(CInt(rstRace.Item("RowID")))
                            Loop
                            rstRace.Close()
                        Next
                        DisplayRowingLog()
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Deletes every Stroke record of one row on its own connection.
    ''' </summary>
    Private Sub DeleteRowStrokesFromDB(ByVal RowID As Integer)
        Dim objCmd As OleDbCommand
        Dim objConn As OleDbConnection

        objConn = New OleDbConnection(db.DBConnectionString)
        objCmd = New OleDbCommand("DELETE FROM Stroke WHERE RowId = @RowId", objConn)
        objCmd.Parameters.Add("RowID", OleDbType.Integer).Value = RowID
        objConn.Open()
        objCmd.ExecuteNonQuery()
        objCmd.Dispose()
        objConn.Close()
        objConn.Dispose()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        frmloading.ShowForm(frmLoading.conLoadingImage.Report, "")
        ' The printed log gets the same start metres and warm-up option that the running total on
        ' screen uses.
        ReportViewer.PrintRowLog(clsuser.UserID, CInt(txtStartDistance.Tag), chkIncludeWarmUpDn.Checked)
    End Sub

    ''' <summary>
    ''' Opens the session report for the selected log row, or for the right-clicked boat or rower by
    ''' objSelectedRecord.ID.
    ''' </summary>
    Private Sub PrintRow()
        frmloading.ShowForm(frmLoading.conLoadingImage.Report, "")

        Select Case objSelectedRecord.MenuType
            Case MenuTypeIndex.Row
                If LsvRowLog.SelectedItems.Count > 0 Then
                    ReportViewer.ShowSession(CInt(LsvRowLog.SelectedItems(0).Tag), False)
                End If
            Case MenuTypeIndex.Boat, MenuTypeIndex.Erg
                If lsvRaceLog.SelectedItems.Count > 0 Then
                    ReportViewer.ShowSession(objSelectedRecord.ID, False)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Copies the checkbox to the shared filter, shows the filter buttons and lays them out over
    ''' the columns. Turning the filter off, or on with criteria already set, rebuilds the log.
    ''' Turning it on with no criteria only hides the running total.
    ''' </summary>
    Private Sub chkUseFilter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseFilter.CheckedChanged
        clsRowingLogFilter.UseFilter = chkUseFilter.Checked
        BtnDate.Visible = chkUseFilter.Checked
        BtnCategory.Visible = chkUseFilter.Checked
        BtnType.Visible = chkUseFilter.Checked
        BtnFormat.Visible = chkUseFilter.Checked
        BtnTime.Visible = chkUseFilter.Checked
        BtnMeters.Visible = chkUseFilter.Checked
        ResizeAndPositionButtons()
        If clsRowingLogFilter.GetSQLString <> "" Or Not CType(sender, CheckBox).Checked Then
            DisplayRowingLog()
        ElseIf CType(sender, CheckBox).Checked Then
            ShowCumMetersFields(False)
        End If
    End Sub

    ''' <summary>
    ''' Sets which RowMenu items are visible, using the indexes named in the line comments. In the
    ''' rowing-log build the result depends only on the licence. Otherwise races can only be deleted
    ''' or stripped of strokes, boats and rowers can be viewed, exported, uploaded or copied, and
    ''' log rows get everything except Copy to User.
    ''' </summary>
    Private Sub ChangeRightClickOptions(ByVal MenuType As MenuTypeIndex)
        If blnRowingLog Then
            ' Do not allow the user to export or upload in this app.
            If Not RowProLicense.GetInstance.IsPurchasedEdition Then
                ' This branch only hides five items and leaves the others as they were.
                RowMenu.MenuItems(1).Visible = False                                ' Delete Strokes
                RowMenu.MenuItems(3).Visible = False                                ' Export
                RowMenu.MenuItems(4).Visible = False                                ' Upload to C2
                RowMenu.MenuItems(6).Visible = False                                ' Copy to User
                RowMenu.MenuItems(9).Visible = False                                ' Analyse

            Else
                RowMenu.MenuItems(0).Visible = True                                 ' Delete
                RowMenu.MenuItems(1).Visible = True                                 ' Delete Strokes
                RowMenu.MenuItems(2).Visible = True                                 ' Details
                RowMenu.MenuItems(3).Visible = True                                 ' Export
                RowMenu.MenuItems(4).Visible = True                                 ' Upload to C2
                RowMenu.MenuItems(5).Visible = True                                 ' Transfer
                RowMenu.MenuItems(6).Visible = False                                ' Copy to User
                RowMenu.MenuItems(7).Visible = True                                 ' Display
                RowMenu.MenuItems(8).Visible = True                                 ' Notes
                RowMenu.MenuItems(9).Visible = True                                 ' Analyse

            End If
        Else
            Select Case MenuType
                Case MenuTypeIndex.Race
                    RowMenu.MenuItems(0).Visible = True                             ' Delete
                    RowMenu.MenuItems(1).Visible = True                             ' Delete Strokes
                    RowMenu.MenuItems(2).Visible = False                            ' Details
                    RowMenu.MenuItems(3).Visible = False                            ' Export
                    RowMenu.MenuItems(4).Visible = False                            ' Upload to C2
                    RowMenu.MenuItems(5).Visible = False                            ' Transfer
                    RowMenu.MenuItems(6).Visible = False                            ' Copy to User
                    RowMenu.MenuItems(7).Visible = False                            ' Display
                    RowMenu.MenuItems(8).Visible = False                            ' Notes
                    RowMenu.MenuItems(9).Visible = False                            ' Analyse

                Case MenuTypeIndex.Boat, MenuTypeIndex.Erg
                    RowMenu.MenuItems(0).Visible = False                            ' Delete
                    RowMenu.MenuItems(1).Visible = False                            ' Delete Strokes
                    RowMenu.MenuItems(2).Visible = True                             ' Details
                    RowMenu.MenuItems(3).Visible = True                             ' Export
                    RowMenu.MenuItems(4).Visible = True                             ' Upload to C2
                    RowMenu.MenuItems(5).Visible = False                            ' Transfer
                    RowMenu.MenuItems(6).Visible = True                             ' Copy to User
                    RowMenu.MenuItems(7).Visible = False                            ' Display
                    RowMenu.MenuItems(8).Visible = False                            ' Notes
                    RowMenu.MenuItems(9).Visible = False                            ' Analyse
                Case Else
                    RowMenu.MenuItems(0).Visible = True                             ' Delete
                    RowMenu.MenuItems(1).Visible = True                             ' Delete Strokes
                    RowMenu.MenuItems(2).Visible = True                             ' Details
                    RowMenu.MenuItems(3).Visible = True                             ' Export
                    RowMenu.MenuItems(4).Visible = True                             ' Upload to C2
                    RowMenu.MenuItems(5).Visible = True                             ' Transfer
                    RowMenu.MenuItems(6).Visible = False                            ' Copy to User
                    RowMenu.MenuItems(7).Visible = True                             ' Display
                    RowMenu.MenuItems(8).Visible = True                             ' Notes
                    RowMenu.MenuItems(9).Visible = True                             ' Analyse

            End Select
        End If
    End Sub


    ''' <summary>
    ''' Sets up the layout for either build. gvboolReady is set last, so redisplays from the combo
    ''' start only after setup.
    ''' </summary>
    Private Sub uclRowingLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Refresh()

        If blnRowingLog Then
            ' This is the Rowing Log application
            If Not RowProLicense.GetInstance.IsPurchasedEdition Then
                ' Zero width hides the stroke and upload columns while subitem indexes 12 and 13
                ' stay valid for other code.
                LsvRowLog.Columns(12).Width = 0
                LsvRowLog.Columns(13).Width = 0
            End If
            comLogType.Visible = False
            btnHelp.Visible = True
            picLogo.Visible = True
        Else
            ' Rowpro 3
            If comLogType.Items.Count = 0 Then
                ' The combo is filled only once. Selecting MyLog fires SelectedIndexChanged, which
                ' does nothing yet because gvboolReady is still False.
                comLogType.Items.Add(MLString.ml_string(1967, "My Log"))
                comLogType.Items.Add(MLString.ml_string(1968, "Competitor Log"))
                comLogType.Items.Add(MLString.ml_string(1969, "Race Log"))
                comLogType.SelectedIndex = LogTypeIndex.MyLog
            End If
        End If
        Me.Refresh()
        gvboolReady = True
    End Sub

    ''' <summary>
    ''' Shared by both lists: a right-click on an item updates the selection, reads the record kind
    ''' from its tag, adjusts the menu and shows it at the mouse.
    ''' </summary>
    Private Sub LsvLog_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LsvRowLog.MouseDown, lsvRaceLog.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso Not IsNothing(sender.GetItemAt(e.X, e.Y)) Then
            ' With one or no item selected, the clicked item becomes the only selection. A larger
            ' selection is kept so multi-row actions such as Delete and Analyse see all of it.
            If sender.SelectedItems.Count <= 1 Then
                sender.SelectedItems.Clear()
            End If
            sender.GetItemAt(e.X, e.Y).Selected = True
            ' The first selected item decides the record kind for the whole menu.
            GetRecordType(CStr(sender.SelectedItems.Item(0).Tag))
            ChangeRightClickOptions(objSelectedRecord.MenuType)
            RowMenu.Show(CType(sender, Control), New Point(e.X, e.Y))
        End If
    End Sub

    ''' <summary>
    ''' For example, tag "57" gives Row 57, "BOAT57" gives Boat 57 and "ERGM9" gives Erg 9. An
    ''' unknown prefix leaves MenuType unchanged but still updates ID.
    ''' </summary>
    Private Sub GetRecordType(ByVal Tag As String)
        Dim objRecordType As String

        If IsNumeric(Tag) Then
            objSelectedRecord.MenuType = MenuTypeIndex.Row
        Else
            objRecordType = Strings.Left(Tag, 4)
            If objRecordType = "RACE" Then
                objSelectedRecord.MenuType = MenuTypeIndex.Race
            ElseIf objRecordType = "BOAT" Then
                objSelectedRecord.MenuType = MenuTypeIndex.Boat
            ElseIf objRecordType = "ERGM" Then
                objSelectedRecord.MenuType = MenuTypeIndex.Erg
            End If
        End If
        objSelectedRecord.ID = GetRecordID(Tag)
    End Sub

    ''' <summary>
    ''' A numeric tag is the ID itself. Otherwise the four-letter prefix is dropped, so "RACE12"
    ''' gives 12, and a tag of four characters or fewer gives 0.
    ''' </summary>
    Private Function GetRecordID(ByVal Tag As String) As Integer
        If IsNumeric(Tag) Then
            Return CInt(Tag)
        Else
            If Len(Tag) > 4 Then
                Return CInt(Strings.Right(Tag, Len(Tag) - 4))
            Else
                Return 0
            End If
        End If
    End Function

    ''' <summary>
    ''' Double-clicking a race or boat drills down by selecting the tree node whose key equals the
    ''' item's tag, and that node's AfterSelect refills this list. A rower opens its session report,
    ''' or beeps when it has no ID.
    ''' </summary>
    Private Sub lsvRaceLog_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvRaceLog.DoubleClick
        If lsvRaceLog.SelectedItems.Count > 0 Then
            GetRecordType(CStr(sender.SelectedItems.Item(0).Tag))
            Select Case objSelectedRecord.MenuType
                Case MenuTypeIndex.Race
                    trvRaceLog.SelectedNode = trvRaceLog.Nodes.Find(CStr(sender.SelectedItems.Item(0).Tag), True)(0)
                Case MenuTypeIndex.Boat
                    trvRaceLog.SelectedNode = trvRaceLog.Nodes.Find(CStr(sender.SelectedItems.Item(0).Tag), True)(0)
                Case MenuTypeIndex.Erg
                    If objSelectedRecord.ID = 0 Then
                        Beep()
                    Else
                        ReportViewer.ShowSession(objSelectedRecord.ID, False)
                    End If
            End Select
        End If
    End Sub

    Private Sub DeleteStrokes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteStrokes.Click
        DeleteRowStrokes()
    End Sub

    Private Sub Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete.Click
        DeleteRow()
    End Sub

    Private Sub Details_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Details.Click
        PrintRow()
    End Sub

    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Export.Click
        ExportRow()
    End Sub

    Private Sub Analyze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Analyze.Click
        Try
            frmloading.ShowForm(frmLoading.conLoadingImage.AnalyzeRows, "")
            ' Compares the first two selected log rows. With fewer than two selected, reading item
            ' 1 throws and the catch shows the message.
            ReportViewer.ShowAnalysis(CInt(LsvRowLog.SelectedItems.Item(0).Tag), CInt(LsvRowLog.SelectedItems.Item(1).Tag))
        Catch ex As Exception
            frmLoading.HideForm()
            Beep()
            Messaging.MessageBox(MLString.ml_string(1032, "Unable to Analyze these Rows"), MLString.ml_string(1031, "RowPro was unable to analyze these rows.  There may be a problem with one of the rows.  Common issues include rows not having splits."), Messaging.MessageBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub AvgPace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvgPace.Click
        SetPaceOption(0)
    End Sub

    Private Sub AvgWatts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvgWatts.Click
        SetPaceOption(1)
    End Sub

    Private Sub Cals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cals.Click
        SetPaceOption(2)
    End Sub

    ''' <summary>
    ''' Shows exactly one of the pace, watts and calories columns and stores the choice as the
    ''' user's preference (0 pace, 1 watts, 2 calories).
    ''' </summary>
    Private Sub SetPaceOption(ByVal Type As Integer)
        Cals.Checked = Type = 2
        AvgWatts.Checked = Type = 1
        AvgPace.Checked = Type = 0
        ' A True Boolean is -1, so -Checked * 50 gives width 50 for the chosen column and 0 for
        ' the other two.
        LsvRowLog.Columns(7).Width = -AvgPace.Checked * 50
        LsvRowLog.Columns(8).Width = -AvgWatts.Checked * 50
        LsvRowLog.Columns(9).Width = -Cals.Checked * 50
        Me.User.PreferredPaceType = Type
    End Sub

    ''' <summary>
    ''' Sorts LsvRowLog on the clicked column with a MyComparer set for the column's kind of text.
    ''' Columns with no kind beep and do not sort, and any exception also ends in a beep.
    ''' </summary>
    Private Sub LsvRowLog_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles LsvRowLog.ColumnClick
        Dim blnSortDirection As MyComparer.Direction
        Dim intFormatType As MyComparer.Format

        Try
            ' The column's Tag keeps the last direction, so the first click sorts ascending and
            ' later clicks alternate.
            If sender.Columns(e.Column).Tag = "ASC" Then
                blnSortDirection = MyComparer.Direction.Desc
                sender.Columns(e.Column).Tag = "DESC"
            ElseIf sender.Columns(e.Column).Tag = "DESC" Then
                blnSortDirection = MyComparer.Direction.Asc
                sender.Columns(e.Column).Tag = "ASC"
            Else
                blnSortDirection = MyComparer.Direction.Asc
                sender.Columns(e.Column).Tag = "ASC"
            End If

            Select Case e.Column
                Case 1
                    intFormatType = MyComparer.Format.DateValue
                Case 6, 8, 9
                    intFormatType = MyComparer.Format.NumberValue
                Case 7
                    ' Column 7 is compared as a time only while the pace preference is 0.
                    If Me.User.PreferredPaceType = 0 Then
                        intFormatType = MyComparer.Format.TimeValue
                    Else
                        intFormatType = MyComparer.Format.NumberValue
                    End If
                Case 2, 3, 4, 12, 13
                    intFormatType = MyComparer.Format.StringValue
                Case 5
                    intFormatType = MyComparer.Format.TimeValue
                Case Else
                    intFormatType = MyComparer.Format.None
            End Select

            ' The running total is shown only in ascending date order, the order it was computed
            ' in. Any other sort hides it.
            If e.Column = 1 And blnSortDirection = MyComparer.Direction.Asc Then
                ShowCumMetersFields(True)
            Else
                ShowCumMetersFields(False)
            End If
            If intFormatType = MyComparer.Format.None Then
                Beep()
                Exit Sub
            End If

            LsvRowLog.ListViewItemSorter = New MyComparer(e.Column, intFormatType, blnSortDirection)
            LsvRowLog.Sorting = System.Windows.Forms.SortOrder.Descending
            LsvRowLog.Sort()

        Catch ex As Exception
            Beep()
        End Try

    End Sub

    ''' <summary>
    ''' Toggles the date panel and closes any open filter list, so only one drop-down shows at a
    ''' time.
    ''' </summary>
    Private Sub BtnDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDate.Click
        PanelDate.Visible = Not PanelDate.Visible
        LsvFilter.Visible = False
    End Sub

    Private Sub BtnBefore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBefore.Click
        ' Moving the start to the calendar's minimum keeps the chosen end, so the filter covers
        ' everything up to that day.
        Calendar.SelectionStart = Calendar.MinDate
        ApplyDateFilter()
    End Sub

    Private Sub BtnAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Resets the calendar to today and turns the date filter off, shown by a lime-green
        ' button.
        Calendar.SetDate(Now)
        PanelDate.Visible = False
        clsRowingLogFilter.FilterByDate = False
        BtnDate.BackColor = Color.LimeGreen
        DisplayRowingLog()
    End Sub

    Private Sub BtnAfter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAfter.Click
        ' The range runs from the selected end date through today.
        Calendar.SetSelectionRange(Calendar.SelectionEnd, Calendar.TodayDate)
        ApplyDateFilter()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ApplyDateFilter()
    End Sub

    ''' <summary>
    ''' Stores the calendar range in the shared filter. Red marks an active filter button, then the
    ''' log is rebuilt with it.
    ''' </summary>
    Private Sub ApplyDateFilter()
        clsRowingLogFilter.DateFrom = Calendar.SelectionStart
        clsRowingLogFilter.DateTo = Calendar.SelectionEnd
        clsRowingLogFilter.FilterByDate = True
        BtnDate.BackColor = Color.Red
        PanelDate.Visible = False
        DisplayRowingLog()
    End Sub

    ''' <summary>
    ''' Filter codes match getFilterList: 1 category, 2 type, 3 format, 4 time, 5 metres, 11 stroke
    ''' data, 12 C2. Status False clears that filter and colours the button lime green, True sets it
    ''' and colours it red.
    ''' </summary>
    Private Sub setFilterValue(ByVal Filter As Integer, ByVal Status As Boolean, Optional ByVal Value As Object = Nothing)
        Dim objColor As System.Drawing.Color
        If Status = True Then
            objColor = Color.Red
        Else
            objColor = Color.LimeGreen
        End If
        If Not IsNothing(Value) Then
            ' Single quotes are doubled as in a SQL literal, for example Men's becomes Men''s.
            Value = Strings.Replace(CStr(Value), Chr(39), Chr(39) + Chr(39))
        End If
        Select Case Filter
            Case 1  ' Category
                clsRowingLogFilter.FilterByCategory = Status
                clsRowingLogFilter.Category = CStr(Value)
                BtnCategory.BackColor = objColor
            Case 2  ' Type
                clsRowingLogFilter.FilterByType = Status
                clsRowingLogFilter.Type = CStr(Value)
                BtnType.BackColor = objColor
            Case 3  ' Format
                clsRowingLogFilter.FilterByFormat = Status
                clsRowingLogFilter.Format = CStr(Value)
                BtnFormat.BackColor = objColor
            Case 4  ' Time
                clsRowingLogFilter.FilterByTime = Status
                ' Both bounds get the picked value, so the time filter matches that exact value.
                ' The metres case below does the same.
                clsRowingLogFilter.TimeFrom = CInt(Value)
                clsRowingLogFilter.TimeTo = CInt(Value)
                BtnTime.BackColor = objColor
            Case 5  ' Meters
                clsRowingLogFilter.FilterByDistance = Status
                clsRowingLogFilter.DistanceFrom = CInt(Value)
                clsRowingLogFilter.DistanceTo = CInt(Value)
                BtnMeters.BackColor = objColor
            Case 11  ' SD
                clsRowingLogFilter.FilterBySD = Status
                clsRowingLogFilter.SD = (Value)
                BtnSD.BackColor = objColor
            Case 12  ' C2
                clsRowingLogFilter.FilterByC2 = Status
                clsRowingLogFilter.C2 = (Value)
                BtnC2.BackColor = objColor
        End Select
        LsvFilter.Visible = False
        ' Clearing Tag makes LsvFilter_SelectedIndexChanged ignore selection changes until a
        ' button opens the list again.
        LsvFilter.Tag = ""
        DisplayRowingLog()
    End Sub

    ''' <summary>
    ''' A first click opens a drop-down list of values for the filter. A second click on the same
    ''' button closes it and applies the selected value, or "All" to clear the filter.
    ''' </summary>
    Private Sub getFilterList(ByVal Filter As Integer)
        Dim cntcounter As Integer

        PanelDate.Visible = False
        If LsvFilter.Tag = Filter.ToString Then
            LsvFilter.Visible = False
            ' Closed with nothing selected, the list is just dismissed.
            If LsvFilter.SelectedItems.Count = 0 Then
                LsvFilter.Tag = ""
            ElseIf LsvFilter.SelectedItems.Item(0).Text = "All" Then
                Call setFilterValue(CInt(LsvFilter.Tag), False)
            Else
                Call setFilterValue(CInt(LsvFilter.Tag), True, LsvFilter.SelectedItems.Item(0).Tag)
            End If
        Else
            LsvFilter.Tag = ""
            LsvFilter.Items.Clear()
            ' The list sits over column Filter + 1, which holds the filtered data. For Filter 1
            ' its left edge is LsvRowLog.Left plus the widths of columns 0 and 1, and its width is
            ' that of column 2.
            LsvFilter.Width = LsvRowLog.Columns(Filter + 1).Width
            LsvFilter.Left = LsvRowLog.Left
            For cntcounter = 0 To Filter
                LsvFilter.Left += LsvRowLog.Columns(cntcounter).Width
            Next
            Dim strUserFilter As String = ""            ' Contains only the filter for a UserID
            Dim strUserFrom As String = " LEFT JOIN UserRow ON Row.RowID = UserRow.RowID "               ' Contains the table(s) to join with to filter for UserID
            ' This repeats the user choice of DisplayRowingLog, so the listed values come from the
            ' same rows the log shows.
            If User.UserID = 0 Then
                strUserFilter = " AND UserRow.UserID = " & -2 & " "
            ElseIf comLogType.SelectedIndex = LogTypeIndex.CompetitorLog Then
                strUserFilter = " AND UserRow.UserID = 0 "
            ElseIf comLogType.SelectedIndex = LogTypeIndex.RaceLog Then
                strUserFrom = " INNER JOIN RaceRow ON Row.RowID = RaceRow.RowID "
            Else
                strUserFilter = " AND UserRow.UserID = " & User.UserID & " "
            End If

            Select Case Filter
                Case 1  ' Category
                    clsRowingLogFilter.CategoryList(LsvFilter, strUserFilter, strUserFrom)
                Case 2  ' Type
                    clsRowingLogFilter.TypeList(LsvFilter, strUserFilter, strUserFrom)
                Case 3  ' Format
                    clsRowingLogFilter.FormatList(LsvFilter, strUserFilter, strUserFrom)
                Case 4  ' Time
                    clsRowingLogFilter.TimeList(LsvFilter, strUserFilter, strUserFrom)
                Case 5  ' Meters
                    clsRowingLogFilter.DistanceList(LsvFilter, strUserFilter, strUserFrom)
                Case 6  ' Cum Meters
                Case 7  ' Meters Row
                Case 8  ' Meters WarmUp
                Case 9  ' Meters WarmDown
                Case 10 ' Meters Included WarmUpDn
                Case 11 ' Single Distance
                Case 12 ' Crew
            End Select
            ' Up to 14 values fit without scrolling at 14 pixels per line plus one for the header,
            ' for example 5 values give 84. Longer lists get a fixed height of 210, scrolling and
            ' 22 extra pixels of width.
            If LsvFilter.Items.Count <= 14 Then
                LsvFilter.Width = LsvRowLog.Columns(Filter + 1).Width
                LsvFilter.Columns(0).Width = LsvRowLog.Columns(Filter + 1).Width
                LsvFilter.Scrollable = False
                LsvFilter.Height = 14 * (LsvFilter.Items.Count + 1)
            Else
                LsvFilter.Width = LsvRowLog.Columns(Filter + 1).Width + 22
                LsvFilter.Columns(0).Width = LsvRowLog.Columns(Filter + 1).Width
                LsvFilter.Scrollable = True
                LsvFilter.Height = 210
            End If
            LsvFilter.Visible = True
            LsvFilter.BringToFront()
            ' Tag remembers which filter the list is open for. Both a second button click and a
            ' list selection read it.
            LsvFilter.Tag = Filter
        End If

    End Sub

    Private Sub BtnCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCategory.Click
        getFilterList(1)
    End Sub

    Private Sub BtnType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnType.Click
        getFilterList(2)
    End Sub

    Private Sub BtnFormat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFormat.Click
        getFilterList(3)
    End Sub

    Private Sub BtnTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnTime.Click
        getFilterList(4)
    End Sub

    Private Sub BtnMeters_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnMeters.Click
        getFilterList(5)
    End Sub

    Private Sub BtnSD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSD.Click
        getFilterList(11)
    End Sub

    Private Sub BtnC2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnC2.Click
        getFilterList(12)
    End Sub

    Private Sub LsvFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LsvFilter.SelectedIndexChanged
        ' Returns at once when the list is not open for a filter or the selection was only
        ' cleared.
        If Not IsNumeric(LsvFilter.Tag) Or LsvFilter.SelectedItems.Count = 0 Then Return
        LsvFilter.Visible = False
        If LsvFilter.SelectedItems.Item(0).Text = "All" Then
            Call setFilterValue(CInt(LsvFilter.Tag), False)
        Else
            Call setFilterValue(CInt(LsvFilter.Tag), True, LsvFilter.SelectedItems.Item(0).Tag)
        End If
    End Sub

    Private Sub Notes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Notes.Click
        Dim frmNotes As New rowpro.GUI.frmNotes
        ' Works on the first selected log row. The notes text comes from its tooltip and goes to
        ' the dialog.
        Dim intSelectedRow As Integer = LsvRowLog.SelectedIndices.Item(0)
        Dim strNotes As String = LsvRowLog.Items.Item(intSelectedRow).ToolTipText

        ' A True result means the row has notes, so the icon and tooltip are set. Otherwise both
        ' are cleared.
        If frmNotes.ShowDialog(CInt(LsvRowLog.Items.Item(intSelectedRow).Tag), strNotes) Then
            LsvRowLog.Items.Item(intSelectedRow).ImageIndex = 0
            LsvRowLog.Items.Item(intSelectedRow).ToolTipText = strNotes
        Else
            LsvRowLog.Items.Item(intSelectedRow).ImageIndex = 1
            LsvRowLog.Items.Item(intSelectedRow).ToolTipText = ""
        End If
        LsvRowLog.Update()
    End Sub

    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' Unticking the checkbox already turns the filter off through its handler. The log is then
        ' rebuilt and the buttons laid out again.
        chkUseFilter.Checked = False
        DisplayRowingLog()
        ResizeAndPositionButtons()

    End Sub

    Private Sub BtnPace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPace.Click
        Dim intType As Integer

        ' Cycles 0, 1, 2 and back to 0 through pace, watts and calories.
        intType = Me.User.PreferredPaceType

        intType += 1
        If intType = 3 Then intType = 0

        SetPaceOption(intType)

    End Sub

    ''' <summary>
    ''' Lines the filter buttons up above columns 1 to 6 and puts BtnPace over column 7. Starting at
    ''' LsvRowLog.Left + 2, each column's width is added after placing its button, so a button's
    ''' left edge is the sum of the widths before it.
    ''' </summary>
    Private Sub ResizeAndPositionButtons()
        Dim intLeft As Integer = 2
        Dim intCol As Integer
        ' Resize and position buttons
        intLeft += LsvRowLog.Left
        For intCol = 0 To 7
            Select Case intCol
                Case 0
                Case 1
                    BtnDate.Left = intLeft
                    BtnDate.Width = LsvRowLog.Columns(intCol).Width
                Case 2
                    BtnCategory.Left = intLeft
                    BtnCategory.Width = LsvRowLog.Columns(intCol).Width
                Case 3
                    BtnType.Left = intLeft
                    BtnType.Width = LsvRowLog.Columns(intCol).Width
                Case 4
                    BtnFormat.Left = intLeft
                    BtnFormat.Width = LsvRowLog.Columns(intCol).Width
                Case 5
                    BtnTime.Left = intLeft
                    BtnTime.Width = LsvRowLog.Columns(intCol).Width
                Case 6
                    BtnMeters.Left = intLeft
                    BtnMeters.Width = LsvRowLog.Columns(intCol).Width
                Case 7
                    BtnPace.Left = intLeft + 2
                Case Else
            End Select
            intLeft += LsvRowLog.Columns(intCol).Width
        Next
    End Sub

    Private Sub txtStartDistance_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartDistance.Enter
        ' Selects the whole value on entry so typing replaces it.
        Me.txtStartDistance.SelectAll()
        Me.txtStartDistance.Invalidate()
    End Sub

    Private Sub BtnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        ResizeAndPositionButtons()
    End Sub

    Private Sub comLogType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comLogType.SelectedIndexChanged
        ' Ignored until Load and any rebuild in progress have set gvboolReady.
        If gvboolReady Then DisplayRowingLog()
    End Sub

    Private Sub LsvRowLog_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles LsvRowLog.Resize
        ResizeAndPositionButtons()
    End Sub

    ''' <summary>
    ''' After the PM3 dialog the log is rebuilt with gvboolReady cleared, then JustRowSession is
    ''' told it may abort again.
    ''' </summary>
    Private Sub btnPM3Row_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPM3Row.Click
        Dim frmPM3 As New frmPm3LoadRow
        frmPM3.ShowDialog(frmPm3LoadRow.StartTab.Rows)
        gvboolReady = False
        DisplayRowingLog()
        gvboolReady = True
        JustRowSession.GetInstance.AllowAbort()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim objHelp As Form
        Dim FileInfo As System.IO.FileInfo
        objHelp = New Form
        ' A temporary Form is the help owner and is disposed in Finally, whether or not the help
        ' opened.
        Const File As String = "\Concept2 Logbook Help.chm"
        FileInfo = New System.IO.FileInfo(dirHelp & File)
        Try
            If FileInfo.Exists Then
                Help.ShowHelp(objHelp, dirHelp & File)
            Else
                Messaging.MessageBox(MLString.ml_string(1034, "Help File Not Found"), String.Format(MLString.ml_string(1328, "The file 'Concept2 Logbook Help.chm' could not be found in the directory:{0}{0}{1}"), vbCrLf, dirHelp), Messaging.MessageBoxStyle.Exclamation)
            End If
        Finally
            objHelp.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Has the same signature as InternetConnection_Status_Changed so the handler can re-run itself
    ''' on the UI thread through Invoke.
    ''' </summary>
    Public Delegate Sub InternetConnection_Status_ChangedCallback(ByVal Status As InternetConnection.ConnectionStatus, ByVal StatusText As String, ByVal HasChanged As Boolean)

    ''' <summary>
    ''' Status changes may arrive off the UI thread, so the call is passed through Invoke first. On
    ''' a change to Connected while the control is visible, the handler detaches itself and runs the
    ''' pending upload.
    ''' </summary>
    Private Sub InternetConnection_Status_Changed(ByVal Status As InternetConnection.ConnectionStatus, ByVal StatusText As String, ByVal HasChanged As Boolean)
        Dim objDelegate As InternetConnection_Status_ChangedCallback
        If Me.InvokeRequired Then
            objDelegate = New InternetConnection_Status_ChangedCallback(AddressOf InternetConnection_Status_Changed)
            Me.Invoke(objDelegate, New Object() {Status, StatusText, HasChanged})
        Else
            If HasChanged Then
                Select Case Status
                    Case InternetConnection.ConnectionStatus.Connected
                        If Me.Visible Then
                            RemoveHandler InternetConnection.Status_Changed, AddressOf InternetConnection_Status_Changed
                            blnConnectedStatusEventExists = False
                            UploadRowsToC2()
                        End If
                End Select
                Me.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the list that matches the right-clicked record and subscribes once to connection
    ''' changes. It uploads at once when already connected, otherwise the status handler uploads
    ''' when the connection comes up.
    ''' </summary>
    Private Sub UploadToC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadToC2.Click
        Dim objExportRow As New frmExport
        Dim lsvRows As ListView

        Select Case objSelectedRecord.MenuType
            Case MenuTypeIndex.Row
                lsvRows = LsvRowLog
            Case MenuTypeIndex.Boat, MenuTypeIndex.Erg
                lsvRows = lsvRaceLog
        End Select

        If Not IsNothing(lsvRows) AndAlso lsvRows.SelectedItems.Count > 0 Then

            If Not blnConnectedStatusEventExists Then
                AddHandler InternetConnection.Status_Changed, AddressOf InternetConnection_Status_Changed
                blnConnectedStatusEventExists = True
            End If

            If InternetConnection.IsConnected Then
                UploadRowsToC2()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Uploads the selected items of the chosen list. An empty C2Index first asks for one, and
    ''' cancelling stops the upload. Only the session log has the upload column, so only its items
    ''' are marked "C2" afterwards. Exceptions are caught here.
    ''' </summary>
    Private Sub UploadRowsToC2()
        Dim lsvRows As ListView
        Dim ShowRowLog As Boolean
        Dim objRow As System.Windows.Forms.ListViewItem
        Dim objRows As Collection
        Dim objUpload As frmRowfileUploads
        Dim UploadedRows As Integer
        Dim objToc2ID As Concept2ID

        Try
            Select Case objSelectedRecord.MenuType
                Case MenuTypeIndex.Row
                    lsvRows = LsvRowLog
                    ShowRowLog = True
                Case MenuTypeIndex.Boat, MenuTypeIndex.Erg
                    lsvRows = lsvRaceLog
                    ShowRowLog = False
            End Select
            If Not IsNothing(lsvRows) Then
                If clsuser.C2Index = "" Then
                    objToc2ID = New Concept2ID
                    objToc2ID.txtUserID.Text = clsuser.C2Index
                    If objToc2ID.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End If
                objRows = New Collection
                For Each objRow In lsvRows.SelectedItems
                    ' Each entry is {row ID, list index}. The index lets uploaded rows be marked
                    ' in LsvRowLog without searching for them.
                    objRows.Add(New String() {CStr(GetRecordID(CStr(objRow.Tag))), CStr(objRow.Index)})     ' Add rowID and index to the row
                Next
                objUpload = New frmRowfileUploads(objRows)
                objUpload.ShowDialog()
                If ShowRowLog AndAlso objUpload.UploadedRows.Count > 0 Then
                    ' UploadedRows is read as a 1-based list of item indexes into LsvRowLog.
                    For UploadedRows = 1 To objUpload.UploadedRows.Count
                        LsvRowLog.Items(CInt(objUpload.UploadedRows.Item(UploadedRows))).SubItems(13).Text = "C2"
                    Next
                End If

            End If
        Catch ex As Exception
            ' mug the exception
        End Try


    End Sub

    ''' <summary>
    ''' Moves the selected log rows through the transfer dialog and rebuilds the log only when the
    ''' dialog returns OK.
    ''' </summary>
    Private Sub Transfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Transfer.Click
        Dim objTransfer As New frmTransfer

        If objTransfer.ShowDialog(Me.LsvRowLog.SelectedItems, frmTransfer.TransferType.Move) = Windows.Forms.DialogResult.OK Then
            DisplayRowingLog()
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected race-list items into a user's log through the same dialog, then rebuilds
    ''' the log on OK.
    ''' </summary>
    Private Sub CopyToUserLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToUserLog.Click
        Dim objTransfer As New frmTransfer

        If objTransfer.ShowDialog(Me.lsvRaceLog.SelectedItems, frmTransfer.TransferType.Copy) = Windows.Forms.DialogResult.OK Then
            DisplayRowingLog()
        End If
    End Sub


End Class
