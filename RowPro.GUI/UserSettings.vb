''' <summary>
''' Reads and writes per-user settings kept in the UserSettings table, with SettingType rows
''' supplying each setting's default and data type. Callers get the one shared object through
''' GetInstance, then call GetSettingValue or SetSettingValue with a user ID and a SettingType
''' member. Reading falls back to the type's default when the user has no stored value and converts
''' the text by the type's data-type letter. Writing inserts or updates depending on whether the
''' user already has a row.
''' </summary>
Public Class UserSettings
    Private Shared _usersettings As UserSettings
    Private Shared _mu As New System.Threading.Mutex

    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As UserSettings
        ' The mutex makes the null check and the creation one step, so concurrent first calls
        ' still yield a single instance; Finally releases it even if construction throws.
        _mu.WaitOne()
        Try
            If _usersettings Is Nothing Then
                _usersettings = New UserSettings()
            End If
        Finally
            _mu.ReleaseMutex()
        End Try

        Return _usersettings
    End Function

    Public Function GetSettingValue(ByVal UserID As Integer, ByVal SettingTypeID As UserSettings.SettingType) As Object
        Dim dbConnection As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim sql As OleDb.OleDbDataAdapter
        sql = New OleDb.OleDbDataAdapter()

        Dim DS As New DataSet

        ' The outer join keeps the SettingType row when the user has no stored value, so DataValue
        ' comes back as DBNull and the default is used; no row returns only when the setting type
        ' itself is absent, giving Nothing.
        sql.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM SettingType LEFT OUTER JOIN UserSettings ON (SettingType.SettingTypeID = UserSettings.SettingTypeID AND UserID = @UserID) WHERE SettingType.SettingTypeID = @SettingTypeID", dbConnection)
        sql.SelectCommand.Parameters.Add("@UserID", OleDb.OleDbType.Integer).Value = UserID
        sql.SelectCommand.Parameters.Add("@SettingTypeID", OleDb.OleDbType.Integer).Value = SettingTypeID
        Try
            dbConnection.Open()
            sql.Fill(DS, "UserSettings")
        Finally
            dbConnection.Close()
            dbConnection.Dispose()
        End Try

        ' The DataSet stays filled after the connection closes, so the rows are read here without
        ' a database round trip.
        If DS.Tables("UserSettings").Rows.Count > 0 Then
            Dim DefaultValue As String

            If DS.Tables("UserSettings").Rows(0).Item("DataValue") Is DBNull.Value Then
                DefaultValue = DS.Tables("UserSettings").Rows(0).Item("DefaultValue")
            Else
                DefaultValue = DS.Tables("UserSettings").Rows(0).Item("DataValue")
            End If

            ' For example, type "I" with stored text "3" returns the Integer 3; an unknown letter
            ' returns the text unconverted.
            Select Case DS.Tables("UserSettings").Rows(0).Item("DataType")
                Case "I"
                    Return CInt(DefaultValue)
                Case "B"
                    Return CBool(DefaultValue)
                Case "S"
                    Return DefaultValue
                Case "D"
                    Return CDbl(DefaultValue)
                Case Else
                    Return DefaultValue
            End Select
        Else
            Return Nothing
        End If
    End Function

    Public Sub SetSettingValue(ByVal UserID As Integer, ByVal SettingTypeID As UserSettings.SettingType, ByVal DataValue As Object)
        ' The count of this user's rows for the setting selects INSERT for 0 or UPDATE for 1.
        Dim existingRows As String = db.GetTableCount("UserSettings", "WHERE UserID = " & UserID & " AND SettingTypeID = " & SettingTypeID)
        Dim value As String = DataValue

        Dim dbConnection As OleDb.OleDbConnection
        dbConnection = New OleDb.OleDbConnection(db.DBConnectionString)
        Dim dbCommand As New OleDb.OleDbCommand
        dbCommand.Connection = dbConnection

        ' OleDb binds parameters by position, not name, so UPDATE gets @DataValue first to match
        ' its placeholder order, while INSERT adds it after the key parameters below.
        Select Case existingRows
            Case 0
                dbCommand.CommandText = "INSERT INTO UserSettings (UserId, SettingTypeID, DataValue) VALUES(@UserID, @SettingTypeID, @DataValue)"
            Case 1
                dbCommand.CommandText = "UPDATE UserSettings SET DataValue = @DataValue WHERE UserId = @UserId AND SettingTypeID = @SettingTypeID"
                ' A Nothing value is stored as an empty string.
                dbCommand.Parameters.AddWithValue("@DataValue", If(value, String.Empty))
        End Select

        Try
            dbConnection.Open()
            dbCommand.Parameters.Add("@UserID", UserID)
            dbCommand.Parameters.Add("@SettingTypeID", SettingTypeID)
            If existingRows = "0" Then
                dbCommand.Parameters.AddWithValue("@DataValue", If(value, String.Empty))
            End If
            dbCommand.ExecuteNonQuery()
            dbCommand.Parameters.Clear()
        Finally
            dbConnection.Close()
            dbConnection.Dispose()
            dbCommand.Dispose()
        End Try

    End Sub

    Public Enum SettingType
        'do not change these see SettingType table
        ShowWelcome = 1
        ShowRowingLogHelp = 2
        ShowTrainingPlanWelcome = 3
        ShowMedicalWarning = 4
        ShowSidebar = 5
        UseSlide = 50
        IncludeWarmUpDown = 51
        AutoAdvance = 52
        InternetStartDelay = 53
        LaneOptionSortOrder = 54
        UseOnlineRaceDisplay = 55
        EverUseSlides = 56
        MainlyRowWithSlides = 57
    End Enum
End Class
