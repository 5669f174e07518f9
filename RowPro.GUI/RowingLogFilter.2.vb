''' <summary>
''' Holds a rowing-log filter as public fields, fills ListView controls with the distinct values
''' found in one user's rows, and turns the enabled criteria into a SQL condition fragment. Each
''' FilterBy flag switches on one criterion, and UseFilter switches all of them at once. The list
''' methods pass the matching field as the default, so the item whose tag equals the current value
''' starts selected; when nothing matches, an "All" item at the top is selected instead.
''' GetSQLString reuses the same column expressions as the list queries, so a value picked from a
''' list matches the rows it came from.
''' </summary>
Public Class RowingLogFilter

#Region "Class Variables"
    ''' <summary>
    ''' While this is False, GetSQLString returns an empty string no matter which FilterBy flags are
    ''' set.
    ''' </summary>
    Public UseFilter As Boolean = False

    Public FilterByDistance As Boolean
    Public DistanceFrom As Integer = 0
    Public DistanceTo As Integer = 2000

    Public FilterByDate As Boolean
    ''' <summary>
    ''' Both defaults are taken when the object is created, giving the seven days up to that moment.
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
#End Region

#Region "Data Population"
    Friend Sub CategoryList(ByRef Ctrl As ListView, ByVal UserId As Integer)
        ' The item text is the origin description and the tag is the SessionOriginID. The tag is
        ' what PopulateList compares against Category, and GetSQLString reads Category as that
        ' number.
        Dim Cmd As String = "SELECT DISTINCT SessionOrigin.Description, Row.SessionOriginID " & _
                            "FROM SessionOrigin RIGHT JOIN ([Row] RIGHT JOIN UserRow ON Row.RowID = UserRow.RowID) ON SessionOrigin.SessionOriginID = Row.SessionOriginID " & _
                            "WHERE UserRow.UserID = [@UserID] ORDER BY 1"

        PopulateList(Ctrl, Category, Cmd, UserId)
    End Sub

    Friend Sub TypeList(ByRef Ctrl As ListView, ByVal UserId As Integer)
        ' Origins 3 and 4 take SessionType.ShortName, and all other origins take
        ' TrainingPlanSession.TrainingType. Both columns hold the same expression, so each item's
        ' text equals its tag. Rows where the expression is NULL are left out.
        Dim Cmd As String = "SELECT DISTINCT IIF(Row.SessionOriginID = 3 OR Row.SessionOriginID = 4, SessionType.ShortName, TrainingPlanSession.TrainingType), IIF(Row.SessionOriginID = 3 OR Row.SessionOriginID = 4, SessionType.ShortName, TrainingPlanSession.TrainingType)" & _
                            "FROM (TrainingPlanSession RIGHT JOIN (SessionOrigin RIGHT JOIN ((([Row] LEFT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID) LEFT JOIN Stroke ON Row.RowID = Stroke.RowID) RIGHT JOIN UserRow ON Row.RowID = UserRow.RowID) ON SessionOrigin.SessionOriginID = Row.SessionOriginID) ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID) LEFT JOIN SessionType ON Row.SessionTypeID = SessionType.SessionTypeId " & _
                            "WHERE UserRow.UserID = [@UserID] and IIF(Row.SessionOriginID = 3 OR Row.SessionOriginID = 4, SessionType.ShortName, TrainingPlanSession.TrainingType) is not NULL ORDER BY 1"

        PopulateList(Ctrl, Type, Cmd, UserId)
    End Sub

    Friend Sub FormatList(ByRef Ctrl As ListView, ByVal UserId As Integer)
        ' Formats that are NULL, empty or only spaces are left out. Text and tag are the same
        ' column.
        Dim Cmd As String = "SELECT DISTINCT Format, Format " & _
                            "FROM [Row] RIGHT JOIN UserRow ON Row.RowID = UserRow.RowID " & _
                            "WHERE UserRow.UserID = [@UserID] and Format is not NULL and trim(Format) <> """" ORDER BY 1"

        PopulateList(Ctrl, Format, Cmd, UserId)
    End Sub

    Friend Sub TimeList(ByRef Ctrl As ListView, ByVal UserId As Integer)
        ' Only rows with EventTypeId 2 are listed. The text divides TotalTime by 60000, so 1800000
        ' shows as "30 min", while the tag keeps the raw 1800000. That raw value is what gets
        ' compared with TimeFrom. Sorting is by the raw number, not the text.
        Dim Cmd As String = "SELECT DISTINCT trim(str(Row.TotalTime/60000) + ' min'), Row.TotalTime " & _
                            "FROM [Row] RIGHT JOIN UserRow ON Row.RowID = UserRow.RowID " & _
                            "WHERE UserRow.UserID = [@UserID] and TotalTime > 0 and EventTypeId=2  ORDER BY 2"

        PopulateList(Ctrl, TimeFrom, Cmd, UserId)
    End Sub

    Friend Sub DistanceList(ByRef Ctrl As ListView, ByVal UserId As Integer)
        ' Only rows with EventTypeId 1 are listed. 2000 shows as "2000m", and the raw 2000 is kept
        ' as the tag and compared with DistanceFrom.
        Dim Cmd As String = "SELECT DISTINCT trim(str(TotalDistance) + 'm'), TotalDistance " & _
                            "FROM [Row] RIGHT JOIN UserRow ON Row.RowID = UserRow.RowID " & _
                            "WHERE UserRow.UserID = [@UserID] and TotalDistance > 0 and EventTypeId=1 ORDER BY 2"

        PopulateList(Ctrl, DistanceFrom, Cmd, UserId)
    End Sub

    Private Sub PopulateList(ByRef Ctrl As ListView, ByVal DefaultVal As Object, ByVal CommandText As String, ByVal UserId As Integer)
        Dim Cn As New OleDb.OleDbConnection(DBConnectionString)
        Dim Cmd As New OleDb.OleDbCommand(CommandText, Cn)
        Dim Selected As Boolean = False

        Cmd.Parameters.Add("@UserID", CObj(UserId))

        ' A Nothing default becomes "" so that ToString works. It can then match only a tag whose
        ' text is empty.
        If IsNothing(DefaultVal) Then DefaultVal = ""

        Cn.Open()
        Try
        Dim R As OleDb.OleDbDataReader = Cmd.ExecuteReader

        Do While R.Read
            Dim Li As ListViewItem = Ctrl.Items.Add(R.Item(0))
            Li.Tag = R.Item(1)

            If DefaultVal.ToString = Li.Tag.ToString Then
                Li.Selected = True
                Selected = True
            End If
        Loop

        ' "All" is inserted after the loop so that it sits at index 0, above the sorted rows. This
        ' moves every data item down one place.
        Ctrl.Items.Insert(0, "All")

        If Not (Selected) Then
            Ctrl.Items(0).Selected = True
        End If

        Finally
        ' Runs even when the query or filling the control throws, so the connection is always
        ' closed and released.
        Cn.Close()
        Cn.Dispose()
        End Try
    End Sub

#End Region

#Region "API"

    ''' <summary>
    ''' Every clause begins with " AND ", so the caller must append the result after an existing
    ''' condition. The clauses also name SessionOrigin, SessionType and TrainingPlanSession, so the
    ''' caller's query must join those tables.
    ''' </summary>
    Function GetSQLString() As String
        Dim Filter As String = ""
        If UseFilter Then
            If FilterByDate Then
                ' DateTo plus one day is used as an exclusive upper bound, which keeps all of
                ' DateTo's own day. For example, DateTo 10 Mar becomes "< 11 Mar". The month name
                ' comes from the current culture's "MMM" format.
                Filter &= " AND (Row.RowDate >= CDATE('" & DateFrom.ToString("dd MMM yyyy") & "') AND Row.RowDate < CDATE('" & DateAdd(DateInterval.Day, 1, DateTo).ToString("dd MMM yyyy") & "')) "
            End If

            If FilterByTime Then
                ' Both bounds are inclusive and are inserted as bare numbers.
                Filter &= " AND (Row.TotalTime >= " & TimeFrom & " AND Row.TotalTime <= " & TimeTo & ") "
            End If

            If FilterByDistance Then
                Filter &= " AND (Row.TotalDistance >= " & DistanceFrom & " AND Row.TotalDistance <= " & DistanceTo & ") "
            End If

            If FilterByPace Then
            End If

            If FilterByCategory Then
                ' Val reads the leading number of Category, so a Category with no leading number
                ' gives 0.
                Filter &= " AND SessionOrigin.SessionOriginID = " & CLng(Val(Category))
            End If

            If FilterByType Then
                ' Single quotes are doubled so that Type sits inside a SQL string literal. The IIF
                ' is the same expression TypeList lists.
                Filter &= " AND IIF(Row.SessionOriginID = 3 OR Row.SessionOriginID = 4, SessionType.ShortName, TrainingPlanSession.TrainingType) = '" & Replace(Type, "'", "''") & "'"
            End If

            If FilterByFormat Then
                Filter &= " AND Row.Format = '" & Replace(Format, "'", "''") & "'"
            End If
        Else
            Filter = ""
        End If
        Return Filter
    End Function
#End Region

End Class
