' Holds the settings for filtering rowing log rows and turns them into SQL. Each list method
' builds a SELECT DISTINCT query from a fixed base, a caller-supplied join fragment and extra
' conditions. It then hands the query to PopulateList, which fills a ListView with display text
' from column one and a Tag from column two, and preselects the row matching the current filter
' field. GetSQLString produces the kind of condition fragment those methods take as Where.
Imports RowPro.OleDb
Imports rowpro.controls
Imports Microsoft.VisualBasic.DateAndTime
Imports rowpro.database.modDB
Imports rowpro.database.clsDB
Imports System.math

Public Class RowingLogFilter
    Public UseFilter As Boolean = False
    Public FilterByDistance As Boolean
    Public DistanceFrom As Integer = 0
    Public DistanceTo As Integer = 2000
    Public FilterByDate As Boolean
    ''' <summary>
    ''' Evaluated when the instance is created, so the default window is the seven days before
    ''' construction.
    ''' </summary>
    Public DateFrom As Date = DateAdd(DateInterval.Day, -7, Now)
    Public DateTo As Date = Now
    Public FilterByTime As Boolean
    Public TimeFrom As Integer = 0
    Public TimeTo As Integer = 30
    Public FilterByPace As Boolean
    Public PaceFrom As Date = "1/1/2000 12:02 AM"
    Public PaceTo As Date = "1/1/2000 12:02 AM"
    Public FilterByCategory As Boolean
    Public Category As String = ""
    Public FilterByType As Boolean
    Public Type As String = ""
    Public FilterByFormat As Boolean
    Public Format As String = ""
    Public FilterBySD As Boolean
    Public SD As Boolean = True
    Public FilterByC2 As Boolean
    Public C2 As Boolean = True


    ''' <summary>
    ''' Where is pasted verbatim after the fixed condition, so it must be empty or start with AND,
    ''' as GetSQLString output does. RowJoin sits inside the parentheses with [Row], so its joins
    ''' bind to Row before SessionOrigin is right-joined.
    ''' </summary>
    Friend Sub CategoryList(ByRef Ctrl As ListView, ByVal Where As String, ByVal RowJoin As String)
        Dim CommandText As String
        CommandText = "SELECT DISTINCT SessionOrigin.Description, Row.SessionOriginID " & _
        "FROM SessionOrigin RIGHT JOIN ([Row] " & RowJoin & ") " & _
        "ON SessionOrigin.SessionOriginID = Row.SessionOriginID " & _
        "WHERE Row.RowID > 0 " & _
        Where & _
        "ORDER BY 1"

        Call PopulateList(Ctrl, Category, CommandText)
    End Sub
    Friend Sub TypeList(ByRef Ctrl As ListView, ByVal Where As String, ByVal RowJoin As String)
        Dim CommandText As String
        ' The type comes from SessionType.ShortName when SessionOriginID is 3 or 4, and from
        ' TrainingPlanSession.TrainingType otherwise. GetSQLString repeats the same expression, so
        ' a selected type filters exactly as it is listed.
        CommandText = "SELECT DISTINCT IIF(Row.SessionOriginID = 3 OR Row.SessionOriginID = 4, SessionType.ShortName, TrainingPlanSession.TrainingType), IIF(Row.SessionOriginID = 3 OR Row.SessionOriginID = 4, SessionType.ShortName, TrainingPlanSession.TrainingType)" & _
        "FROM (TrainingPlanSession RIGHT JOIN (SessionOrigin RIGHT JOIN ((([Row] LEFT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID) LEFT JOIN Stroke ON Row.RowID = Stroke.RowID) " & RowJoin & ") ON SessionOrigin.SessionOriginID = Row.SessionOriginID) ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID) LEFT JOIN SessionType ON Row.SessionTypeID = SessionType.SessionTypeId " & _
        "WHERE IIF(Row.SessionOriginID = 3 OR Row.SessionOriginID = 4, SessionType.ShortName, TrainingPlanSession.TrainingType) IS NOT NULL " & _
        Where & _
        "ORDER BY 1"

        Call PopulateList(Ctrl, Type, CommandText)
    End Sub
    Friend Sub FormatList(ByRef Ctrl As ListView, ByVal Where As String, ByVal RowJoin As String)
        Dim CommandText As String
        CommandText = "SELECT DISTINCT Format, Format " & _
        "FROM [Row] " & RowJoin & _
        "WHERE Format IS NOT NULL AND TRIM(Format) <> """" " & _
        Where & _
        "ORDER BY 1"

        Call PopulateList(Ctrl, Format, CommandText)
    End Sub
    Friend Sub TimeList(ByRef Ctrl As ListView, ByVal Where As String, ByVal RowJoin As String)
        Dim CommandText As String
        CommandText = "SELECT DISTINCT Row.TotalTime/1000, Row.TotalTime " & _
        "FROM [Row] " & RowJoin & _
        "WHERE TotalTime > 0 AND EventTypeId = 2 " & _
        Where & _
        "ORDER BY 2"

        ' TimeFormat makes PopulateList format column one with clsFormula.MillisecondsToString,
        ' while the tag keeps raw TotalTime, which TimeFrom is compared against.
        Call PopulateList(Ctrl, TimeFrom, CommandText, HorizontalAlignment.Right, True)
    End Sub
    Friend Sub DistanceList(ByRef Ctrl As ListView, ByVal Where As String, ByVal RowJoin As String)
        Dim CommandText As String
        ' ORDER BY 2 sorts on the number rather than the label, so "500m" comes before "2000m".
        CommandText = "SELECT DISTINCT trim(str(TotalDistance) + 'm'), TotalDistance " & _
        "FROM [Row] " & RowJoin & _
        "WHERE TotalDistance > 0 AND EventTypeId = 1 " & _
        Where & _
        "ORDER BY 2"

        Call PopulateList(Ctrl, DistanceFrom, CommandText, HorizontalAlignment.Right)
    End Sub
    ''' <summary>
    ''' Appends to any existing items rather than clearing them. Ctrl needs at least one column
    ''' because column 0's alignment is set.
    ''' </summary>
    Private Sub PopulateList(ByRef Ctrl As ListView, ByVal DefaultVal As Object, ByVal CommandText As String, Optional ByVal ColumnAlign As HorizontalAlignment = HorizontalAlignment.Left, Optional ByVal TimeFormat As Boolean = False)
        Dim foundDefault As Boolean = False
        Dim Formula As clsFormula
        Dim Item As ListViewItem

        Dim dbConnection As New OleDbConnection(db.DBConnectionString)
        Dim dbCommand As New OleDbCommand(CommandText, dbConnection)
        If IsNothing(DefaultVal) Then DefaultVal = ""
        Try
        dbConnection.Open()
        Dim DataReader As OleDbDataReader = dbCommand.ExecuteReader
        Formula = New clsFormula

        Ctrl.Columns(0).TextAlign = ColumnAlign
        While DataReader.Read
            If TimeFormat Then
                Item = Ctrl.Items.Add(Formula.MillisecondsToString(CDec(DataReader(0)), 1))
            Else
                Item = Ctrl.Items.Add(DataReader(0))
            End If

            Item.Tag = DataReader(1)
            ' Matching uses string forms, so a default of "3" selects the row whose tag is the
            ' integer 3.
            If DefaultVal.ToString = Item.Tag.ToString Then
                Item.Selected = True
                foundDefault = True
            End If
        End While
        ' "All" is inserted after matching, so it never matches the default. It has no Tag and is
        ' selected only when no row matched.
        Ctrl.Items.Insert(0, "All")
        If foundDefault = False Then Ctrl.Items(0).Selected = True
        Finally
        dbConnection.Close()
        dbConnection.Dispose()
        End Try
    End Sub

    Public Function GetSQLString() As String
        Dim SQLStr As String = ""

        ' With UseFilter off, the fragment is empty whatever the individual FilterBy flags say.
        If UseFilter Then
            ' The upper bound is the start of the day after DateTo with a strict less-than, so
            ' rows at any time on DateTo are kept.
            If FilterByDate Then SQLStr &= " AND (Row.RowDate >= CDATE('" & DateFrom.ToString("dd MMM yyyy") & "') AND Row.RowDate < CDATE('" & DateAdd(DateInterval.Day, 1, DateTo).ToString("dd MMM yyyy") & "')) "
            If FilterByTime Then SQLStr &= " AND (Row.TotalTime >= " & TimeFrom & " AND Row.TotalTime <= " & TimeTo & ") "
            If FilterByDistance Then SQLStr &= " AND (Row.TotalDistance >= " & DistanceFrom & " AND Row.TotalDistance <= " & DistanceTo & ") "
            ' Val turns the text into a number, so a non-numeric Category gives SessionOriginID =
            ' 0. These clauses name SessionOrigin, SessionType and TrainingPlanSession, so the
            ' receiving query must join them.
            If FilterByCategory Then SQLStr &= " AND SessionOrigin.SessionOriginID = " & Val(Category)
            ' Single quotes are doubled so an apostrophe in the value stays inside the SQL
            ' literal.
            If FilterByType Then SQLStr &= " AND IIF(Row.SessionOriginID = 3 OR Row.SessionOriginID = 4, SessionType.ShortName, TrainingPlanSession.TrainingType) = '" & Replace(Type, "'", "''") & "'"
            If FilterByFormat Then SQLStr &= " AND Row.Format = '" & Replace(Format, "'", "''") & "'"
        Else
            SQLStr = ""
        End If

        Return SQLStr
    End Function
End Class
