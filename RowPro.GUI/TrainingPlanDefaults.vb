' Holds one user's training-plan answers as integers. They are loaded from the
' UserTrainingPlanDefaults table and written back one field at a time. GetTrainingPlanDefaults
' fills the private fields straight from the row, so loading never triggers a write. Each property
' setter updates its field and then calls SetValue, which runs an immediate single-column UPDATE.
' When a user has no row, CreateTrainingPlanDefaults copies the UserId 0 row as a template, and
' the load runs again on the copy. Every method opens and closes its own connection, so no
' connection is shared between calls.
Imports RowPro.Database.clsDatabase
Imports RowPro.OleDb
Public Class TrainingPlanDefaults

    ''' <summary>
    ''' Only GetTrainingPlanDefaults sets these fields directly, and that never persists anything;
    ''' changes reach the table only through the property setters.
    ''' </summary>
    Private intYearsRowing As Integer
    Private intLongestWorkoutYear As Integer
    Private intLongestWorkoutEver As Integer
    Private intHoursPerWeekYear As Integer
    Private intHoursPerWeekEver As Integer
    Private intHoursPerMonthYear As Integer
    Private intHoursPerMonthEver As Integer
    Private intTrainingSport As Integer
    Private intYearsRacing As Integer
    Private intCompetitions As Integer
    Private intBestResult As Integer
    Private intEventDistance As Integer

    Public Property YearsRowing() As Integer
        Get
            Return intYearsRowing
        End Get
        Set(ByVal value As Integer)
            ' The field is set before the write, so the in-memory value has already changed even
            ' if SetValue then throws.
            intYearsRowing = value
            SetValue("YearsRowing", value)
        End Set
    End Property
    Public Property LongestWorkoutYear() As Integer
        Get
            Return intLongestWorkoutYear
        End Get
        Set(ByVal value As Integer)
            intLongestWorkoutYear = value
            SetValue("LongestWorkoutYear", value)
        End Set
    End Property
    Public Property LongestWorkoutEver() As Integer
        Get
            Return intLongestWorkoutEver
        End Get
        Set(ByVal value As Integer)
            intLongestWorkoutEver = value
            SetValue("LongestWorkoutEver", value)
        End Set
    End Property
    Public Property HoursPerWeekYear() As Integer
        Get
            Return intHoursPerWeekYear
        End Get
        Set(ByVal value As Integer)
            intHoursPerWeekYear = value
            SetValue("HoursPerWeekYear", value)
        End Set
    End Property
    Public Property HoursPerWeekEver() As Integer
        Get
            Return intHoursPerWeekEver
        End Get
        Set(ByVal value As Integer)
            intHoursPerWeekEver = value
            SetValue("HoursPerWeekEver", value)
        End Set
    End Property
    Public Property HoursPerMonthYear() As Integer
        Get
            Return intHoursPerMonthYear
        End Get
        Set(ByVal value As Integer)
            intHoursPerMonthYear = value
            SetValue("HoursPerMonthYear", value)
        End Set
    End Property
    Public Property HoursPerMonthEver() As Integer
        Get
            Return intHoursPerMonthEver
        End Get
        Set(ByVal value As Integer)
            intHoursPerMonthEver = value
            SetValue("HoursPerMonthEver", value)
        End Set
    End Property
    Public Property TrainingSport() As Integer
        Get
            Return intTrainingSport
        End Get
        Set(ByVal value As Integer)
            intTrainingSport = value
            SetValue("TrainingSport", value)
        End Set
    End Property
    Public Property YearsRacing() As Integer
        Get
            Return intYearsRacing
        End Get
        Set(ByVal value As Integer)
            intYearsRacing = value
            SetValue("YearsRacing", value)
        End Set
    End Property

    Public Property Competitions() As Integer
        Get
            Return intCompetitions
        End Get
        Set(ByVal value As Integer)
            intCompetitions = value
            SetValue("Competitions", value)
        End Set
    End Property

    Public Property BestResult() As Integer

        Get
            Return intBestResult
        End Get
        Set(ByVal value As Integer)

            intBestResult = value
            SetValue("BestResult", value)
        End Set
    End Property
    Public Property EventDistance() As Integer
        Get
            Return intEventDistance
        End Get
        Set(ByVal value As Integer)

            intEventDistance = value
            SetValue("EventDistance", value)
        End Set
    End Property

    ''' <summary>
    ''' Loads the row for UserId into the fields. If the user has no row yet, the UserId 0 row is
    ''' copied for them and the load runs again. Without a UserId 0 row nothing is copied, and the
    ''' fields keep their current values.
    ''' </summary>
    Friend Sub GetTrainingPlanDefaults(Optional ByVal UserId As Integer = 0)
        ' A fresh connection is opened for this read and closed in the Finally, so a failed Fill
        ' still releases it; the filled DataSet is read after the connection is gone.
        Dim cnn As New OleDbConnection(db.DBConnectionString)
        Dim cmd As OleDbDataAdapter = New OleDbDataAdapter
        Dim tempDS As New DataSet

        cmd.SelectCommand = New OleDbCommand("Select * from UserTrainingPlanDefaults where UserId = @UserID", cnn)
        cmd.SelectCommand.Parameters.Add("UserId", OleDbType.Integer).Value = UserId
        Try
            cnn.Open()
            cmd.Fill(tempDS, "UserTrainingPlanDefault")
        Finally
            cnn.Close()
            cnn.Dispose()
        End Try
        ' Only the first row is read, so if several rows share a UserId the others are ignored.
        If tempDS.Tables.Item("UserTrainingPlanDefault").Rows.Count > 0 Then
            With tempDS.Tables.Item("UserTrainingPlanDefault")
                ' Each column is converted to Integer implicitly as it is assigned; values go to
                ' the fields, not the properties, so nothing is written back during a load.
                intYearsRowing = .Rows(0).Item("YearsRowing")
                intLongestWorkoutYear = .Rows(0).Item("LongestWorkoutYear")
                intLongestWorkoutEver = .Rows(0).Item("LongestWorkoutEver")
                intHoursPerWeekYear = .Rows(0).Item("HoursPerWeekYear")
                intHoursPerWeekEver = .Rows(0).Item("HoursPerWeekEver")
                intHoursPerMonthYear = .Rows(0).Item("HoursPerMonthYear")
                intHoursPerMonthEver = .Rows(0).Item("HoursPerMonthEver")
                intTrainingSport = .Rows(0).Item("TrainingSport")
                intYearsRacing = .Rows(0).Item("YearsRacing")
                intCompetitions = .Rows(0).Item("Competitions")
                intBestResult = .Rows(0).Item("BestResult")
                intEventDistance = .Rows(0).Item("EventDistance")
            End With
        Else

            ' The recursion ends in one of two ways. For a user above 0 whose template exists, the
            ' copy creates the row, so the second call takes the branch above. For UserId 0 with
            ' no row, or when no UserId 0 row exists, the INSERT copies nothing and returns 0, so
            ' no retry is made.
            If CreateTrainingPlanDefaults(UserId) > 0 Then GetTrainingPlanDefaults(UserId)

        End If

    End Sub


    ''' <summary>
    ''' Writes one column of the row whose UserId is clsUser.UserID, not the id last passed to
    ''' GetTrainingPlanDefaults. Field is joined into the SQL text because a column name cannot be a
    ''' parameter, so the setters pass only their fixed column names. There is no loading or guest
    ''' check here, so every setter call writes at once.
    ''' </summary>
    Private Sub SetValue(ByVal Field As String, ByVal Value As Object)
        Dim Sql As String = "Update UserTrainingPlanDefaults Set " & Field & " = @Value Where UserId = @UserId"
        Dim cnn As New OleDbConnection(db.DBConnectionString)
        Dim cmd As New OleDbCommand(Sql, cnn)

        Try
            cnn.Open()
            ' Parameters are added in the same order as @Value and @UserId appear in the
            ' statement.
            cmd.Parameters.Add("Value", Value)
            cmd.Parameters.Add("UserID", clsUser.UserID)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
        Finally
            cnn.Close()
            cnn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Copies the UserId 0 row into a new row for UserId. The id goes into the SELECT list as a
    ''' literal, so the inserted row takes that id while every other listed column comes from the
    ''' template. Returns the ExecuteNonQuery count, one per template row found, so 0 means there
    ''' was nothing to copy.
    ''' </summary>
    Private Function CreateTrainingPlanDefaults(ByVal UserId As Integer) As Integer
        Dim Sql As String = "Insert into UserTrainingPlanDefaults(UserId, YearsRowing, LongestWorkoutYear, LongestWorkoutEver, HoursPerWeekYear, HoursPerWeekEver, HoursPerMonthYear, HoursPerMonthEver, LongestWorkoutYearSport, LongestWorkoutEverSport, HoursPerWeekYearSport, HoursPerWeekEverSport, HoursPerMonthYearSport, HoursPerMonthEverSport, YearsRacing, Competitions, BestResult, EventDistance) " & _
        "Select " & UserId & ", YearsRowing, LongestWorkoutYear, LongestWorkoutEver, HoursPerWeekYear, HoursPerWeekEver, HoursPerMonthYear, HoursPerMonthEver, LongestWorkoutYearSport, LongestWorkoutEverSport, HoursPerWeekYearSport, HoursPerWeekEverSport, HoursPerMonthYearSport, HoursPerMonthEverSport, YearsRacing, Competitions, BestResult, EventDistance " & _
        "From UserTrainingPlanDefaults Where UserId = 0"
        Dim cnn As New OleDbConnection(db.DBConnectionString)
        Dim cmd As New OleDbCommand(Sql, cnn)

        Try
            cnn.Open()
            CreateTrainingPlanDefaults = cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
        Finally
            cnn.Close()
            cnn.Dispose()
        End Try
    End Function
End Class
