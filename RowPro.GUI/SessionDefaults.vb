''' <summary>
''' Keeps one user's session defaults in memory and writes each property assignment straight through
''' to its column in UserSessionDefaults. GetSessionDefaults fills the fields from the user's row,
''' first copying the UserId 0 template row through CreateSessionDefaults when the user has none.
''' Setters key their update on clsUser.UserID, not on the id given to GetSessionDefaults, so the
''' two must agree for reads and writes to reach the same row. The three time properties are held as
''' Date but stored as whole seconds.
''' </summary>
Public Class SessionDefaults

    Private gvdatWarmUp, gvdatWarmDown, gvdatSplitTime As Date
    Private gvintWarmUp, gvintWarmDown, gvintHRMType, gvintSplitNo, gvintSplitDistance, gvintSplitType As Integer
    Private gvblnUseCheckList, gvblnTrngDetails, gvblnSaveStrokes As Boolean
    Private gvstrCheckList, gvstrCourse As String
    ''' <summary>
    ''' Converts between stored seconds and the Date values of the three time properties; only the
    ''' time of day survives the round trip.
    ''' </summary>
    Private formula As New clsFormula
    Private gvintDutyCycle As Integer
    ''' <summary>
    ''' Row count of the last CreateSessionDefaults insert; GetSessionDefaults reloads only when it
    ''' is positive, which ends the recursion when no template row exists.
    ''' </summary>
    Private gvintCreated As Integer

    Property WarmUpTime() As Date
        Get
            Return gvdatWarmUp
        End Get
        Set(ByVal Value As Date)
            gvdatWarmUp = Value
            ' Stored as total seconds, hours included: 1:05:30 stores 3930.
            SetValue("WarmUpTime", formula.DatetoSeconds(Value))
        End Set
    End Property

    Property SplitTime() As Date
        Get
            Return (gvdatSplitTime)
        End Get
        Set(ByVal Value As Date)
            gvdatSplitTime = Value
            SetValue("SplitTime", formula.DatetoSeconds(Value))
        End Set
    End Property

    Property WarmDownTime() As Date
        Get
            Return gvdatWarmDown
        End Get
        Set(ByVal Value As Date)
            gvdatWarmDown = Value
            SetValue("WarmDownTime", formula.DatetoSeconds(Value))
        End Set
    End Property

    Property WarmDownDistance() As Integer
        Get
            Return gvintWarmDown
        End Get
        Set(ByVal Value As Integer)
            gvintWarmDown = Value
            SetValue("WarmDownDistance", Value)
        End Set
    End Property

    Property SplitDistance() As Integer
        Get
            Return (gvintSplitDistance)
        End Get
        Set(ByVal Value As Integer)
            gvintSplitDistance = Value
            SetValue("SplitDistance", Value)
        End Set
    End Property

    Property SplitNumber() As Integer
        Get
            Return (gvintSplitNo)
        End Get
        Set(ByVal Value As Integer)
            gvintSplitNo = Value
            ' The column name differs from the property name here, as does ShowTrngDetails below.
            SetValue("SplitNo", Value)
        End Set
    End Property

    Property SplitType() As Integer
        Get
            Return (gvintSplitType)
        End Get
        Set(ByVal Value As Integer)
            gvintSplitType = Value
            SetValue("SplitType", Value)
        End Set
    End Property

    Property WarmUpDistance() As Integer
        Get
            Return gvintWarmUp
        End Get
        Set(ByVal Value As Integer)
            gvintWarmUp = Value
            SetValue("WarmUpDistance", Value)
        End Set
    End Property

    Property HRMType() As Integer
        Get
            Return gvintHRMType
        End Get
        Set(ByVal Value As Integer)
            gvintHRMType = Value
            SetValue("HRMType", Value)
        End Set
    End Property

    Property Course() As String
        Get
            Return gvstrCourse
        End Get
        Set(ByVal Value As String)
            gvstrCourse = Value
            SetValue("Course", Value)
        End Set
    End Property

    Property UseCheckList() As Boolean
        Get
            Return gvblnUseCheckList
        End Get
        Set(ByVal Value As Boolean)
            gvblnUseCheckList = Value
            SetValue("UseCheckList", Value)
        End Set
    End Property

    Property ShowTrainingDetails() As Boolean
        Get
            Return gvblnTrngDetails
        End Get
        Set(ByVal Value As Boolean)
            gvblnTrngDetails = Value
            SetValue("ShowTrngDetails", Value)
        End Set
    End Property

    Property SaveStrokes() As Boolean
        Get
            Return gvblnSaveStrokes
        End Get
        Set(ByVal Value As Boolean)
            gvblnSaveStrokes = Value
            SetValue("SaveStrokes", Value)
        End Set
    End Property

    Property DutyCycle() As Integer
        Get
            Return gvintDutyCycle
        End Get
        Set(ByVal Value As Integer)
            gvintDutyCycle = Value
            SetValue("DutyCycle", Value)
        End Set
    End Property

    Property CheckList() As String
        Get
            Return gvstrCheckList
        End Get
        Set(ByVal Value As String)
            gvstrCheckList = Value
            SetValue("CheckList", Value)
        End Set
    End Property

    ''' <summary>
    ''' UserId defaults to 0, which reads the template row itself; only the first matching row is
    ''' used.
    ''' </summary>
    Friend Sub GetSessionDefaults(Optional ByVal UserId As Integer = 0)

        Dim cn As New OleDb.OleDbConnection(db.DBConnectionString), da As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet

        da.SelectCommand = New OleDb.OleDbCommand("Select * from UserSessionDefaults where UserId = @UserID", cn)
        ' OleDb binds parameters by position, so this name need not match @UserID in the SQL.
        da.SelectCommand.Parameters.Add("UserId", OleDb.OleDbType.Integer).Value = UserId

        cn.Open()
        ' Only a Fill failure jumps to FillFailed; an error from cn.Open above is raised before
        ' this handler is set.
        On Error GoTo FillFailed
        da.Fill(ds, "UserSessionDefault")
        On Error GoTo 0
        cn.Close()
        cn.Dispose()

        If ds.Tables("UserSessionDefault").Rows.Count > 0 Then

            ' From here a column that cannot be converted, such as a DBNull read through CInt or
            ' CBool, leaves that field at its previous value and loading goes on with the next
            ' column.
            On Error Resume Next

            ' Seconds become a Date on a fixed day, e.g. 3930 becomes 1:05:30.
            gvdatWarmUp = formula.SecondstoDate(CInt(ds.Tables("UserSessionDefault").Rows(0)("WarmUpTime")))
            gvdatWarmDown = formula.SecondstoDate(CInt(ds.Tables("UserSessionDefault").Rows(0)("WarmDownTime")))
            gvintWarmUp = CInt(ds.Tables("UserSessionDefault").Rows(0)("WarmUpDistance"))
            gvintWarmDown = CInt(ds.Tables("UserSessionDefault").Rows(0)("WarmDownDistance"))
            gvintHRMType = CInt(ds.Tables("UserSessionDefault").Rows(0)("HRMType"))
            gvstrCourse = CStr(ds.Tables("UserSessionDefault").Rows(0)("Course"))
            gvintSplitNo = CInt(ds.Tables("UserSessionDefault").Rows(0)("SplitNo"))
            gvintSplitDistance = CInt(ds.Tables("UserSessionDefault").Rows(0)("SplitDistance"))
            gvdatSplitTime = formula.SecondstoDate(CInt(ds.Tables("UserSessionDefault").Rows(0)("SplitTime")))
            gvintSplitType = CInt(ds.Tables("UserSessionDefault").Rows(0)("SplitType"))
            ' A null Checklist loads as an empty string instead of being skipped.
            gvstrCheckList = IIf(ds.Tables("UserSessionDefault").Rows(0)("Checklist") Is DBNull.Value, "", _
            ds.Tables("UserSessionDefault").Rows(0)("Checklist"))
            gvblnUseCheckList = CBool(ds.Tables("UserSessionDefault").Rows(0)("UseChecklist"))
            gvblnTrngDetails = CBool(ds.Tables("UserSessionDefault").Rows(0)("ShowTrngDetails"))
            ' SaveStrokes is not in CreateSessionDefaults' column list, so a freshly copied row
            ' holds whatever the table supplies; DBNull is read as False.
            gvblnSaveStrokes = CBool(IIf(ds.Tables("UserSessionDefault").Rows(0)("SaveStrokes") Is DBNull.Value, False, ds.Tables("UserSessionDefault").Rows(0)("SaveStrokes")))
            gvintDutyCycle = CInt(ds.Tables("UserSessionDefault").Rows(0)("DutyCycle"))

        Else

            ' The template row must exist. Without it the insert adds nothing, and the fields keep
            ' their current values.
            CreateSessionDefaults(UserId)
            If gvintCreated > 0 Then GetSessionDefaults(UserId)

        End If
        Exit Sub

FillFailed:
        cn.Close()
        cn.Dispose()
        ' Rethrows the error caught by On Error as an exception, after the connection has been
        ' released.
        Throw Err.GetException()

    End Sub

    ''' <summary>
    ''' Field is concatenated into the UPDATE as the column name, so callers pass fixed column
    ''' names; the value and user id go in as parameters. Exceptions from the update are caught and
    ''' not reported, and a user with no row is matched by zero rows, so the calling setter
    ''' completes either way.
    ''' </summary>
    Private Sub SetValue(ByVal Field As String, ByVal Value As Object)

        Dim cn As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim cm As New OleDb.OleDbCommand("Update UserSessionDefaults Set " & _
                                  Field & " = @Value Where UserId = @UserId", cn)

        cn.Open()

        Try

            ' Added in placeholder order, @Value then @UserId, since OleDb matches them by
            ' position.
            cm.Parameters.Add("Value", Value)
            cm.Parameters.Add("UserID", clsUser.UserID)
            cm.ExecuteNonQuery()
            cm.Parameters.Clear()

        Catch ex As Exception

        Finally

            cn.Close()
            cn.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Copies each listed column of the UserId 0 template row into a new row for UserId; the id is
    ''' concatenated as an Integer, so only digits enter the SQL.
    ''' </summary>
    Private Sub CreateSessionDefaults(ByVal UserId As Integer)

        Dim cn As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim cm As New OleDb.OleDbCommand("Insert into UserSessionDefaults(UserId, WarmUpTime, WarmDownTime, WarmUpDistance, WarmDownDistance, " & _
                                          "HRMType, Course, SPlitNo, SplitDistance, SplitTime, SplitType, UseChecklist, Checklist, ShowTrngDetails, DutyCycle) " & _
                                         "Select " & UserId & ", WarmUpTime, WarmDownTime, WarmUpDistance, WarmDownDistance, " & _
                                          "HRMType, Course, SPlitNo, SplitDistance, SplitTime, SplitType, UseChecklist, Checklist, ShowTrngDetails, DutyCycle From " & _
                                         "UserSessionDefaults Where UserId = 0", cn)

        ' Reset first so a count left from an earlier call cannot trigger a reload in
        ' GetSessionDefaults.
        gvintCreated = 0
        cn.Open()
        Try
            ' Rows inserted: 1 when one template row exists, 0 when none, more if several rows
            ' carry UserId 0.
            gvintCreated = cm.ExecuteNonQuery()
            cm.Parameters.Clear()
        Finally
            cn.Close()
            cn.Dispose()
        End Try

    End Sub

End Class
