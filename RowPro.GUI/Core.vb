' Keeps a rower's session defaults, reads rowing-monitor details, converts between pace units and
' supplies the scoring, unit and time-formatting helpers used elsewhere. SessionDefaults loads one
' row of UserSessionDefaults into private fields through GetSessionDefaults, which must run before
' the getters return stored data. Every property setter updates its field and then writes that
' single column back through SetValue, with times travelling as whole seconds via clsFormula's
' DatetoSeconds and SecondstoDate. clsPMInfo caches what frmDisplayMediator reports about the
' connected monitor, clsPace converts between per-500 m, watt and calorie figures, and clsFormula
' mixes pure calculations with lookups in the AgeClass, WeightClass, MaxHoursPer and Sport tables.
Imports RowPro


Public Class SessionDefaults
    ''' <summary>
    ''' Backing fields mirror the table columns; getters return whatever GetSessionDefaults last
    ''' loaded or a setter last wrote, without reading the database again.
    ''' </summary>
    Private gvdatWarmUp As DateTime
    Private gvdatWarmDown As DateTime
    Private gvintWarmUp As Int32
    Private gvintWarmDown As Int32
    Private gvintHRMType As Int32
    Private gvstrCourse As String
    Private gvintSplitNo As Int32
    Private gvintSplitDistance As Int32
    Private gvdatSplitTime As DateTime
    Private gvintSplitType As Int32
    Private gvblnUseCheckList As Boolean
    Private gvstrCheckList As String
    Private gvblnTrngDetails As Boolean
    Private gvblnSaveStrokes As Boolean
    Private gvintDutyCycle As Int32
    ''' <summary>
    ''' True only while GetSessionDefaults is creating a missing row, so its nested reload cannot
    ''' try to create the row a second time.
    ''' </summary>
    Private gvblnCreatingDefaults As Boolean

    Private formula As New clsFormula

    Public Property WarmUpTime() As DateTime
        Get
            Return gvdatWarmUp
        End Get
        Set(ByVal value As DateTime)
            gvdatWarmUp = value
            ' Stored as total seconds, hours included: 1:05:30 stores 3930.
            SetValue("WarmUpTime", formula.DatetoSeconds(value))
        End Set
    End Property

    Public Property SplitTime() As DateTime
        Get
            Return gvdatSplitTime
        End Get
        Set(ByVal value As DateTime)
            gvdatSplitTime = value
            SetValue("SplitTime", formula.DatetoSeconds(value))
        End Set
    End Property
    Public Property WarmDownTime() As DateTime
        Get
            Return gvdatWarmDown
        End Get
        Set(ByVal value As DateTime)
            gvdatWarmDown = value
            SetValue("WarmDownTime", formula.DatetoSeconds(value))
        End Set
    End Property

    Public Property WarmDownDistance() As Int32
        Get
            Return gvintWarmDown
        End Get
        Set(ByVal value As Int32)
            gvintWarmDown = value
            SetValue("WarmDownDistance", value)
        End Set
    End Property

    Public Property SplitDistance() As Int32
        Get
            Return gvintSplitDistance
        End Get
        Set(ByVal value As Int32)
            gvintSplitDistance = value
            SetValue("SplitDistance", value)
        End Set
    End Property

    Public Property SplitNumber() As Int32
        Get
            Return gvintSplitNo
        End Get
        Set(ByVal Value As Int32)
            gvintSplitNo = value
            ' The column written here is SplitNo, not the property name; the names passed to
            ' SetValue must match the table columns exactly because they are pasted into the
            ' UPDATE text.
            SetValue("SplitNo", value)
        End Set
    End Property

    Public Property SplitType() As Int32
        Get
            Return gvintSplitType
        End Get
        Set(ByVal value As Int32)
            gvintSplitType = value
            SetValue("SplitType", value)
        End Set
    End Property

    Public Property WarmUpDistance() As Int32
        Get
            Return gvintWarmUp
        End Get
        Set(ByVal value As Int32)
            gvintWarmUp = value
            SetValue("WarmUpDistance", value)
        End Set
    End Property

    Public Property HRMType() As Int32
        Get
            Return gvintHRMType
        End Get
        Set(ByVal value As Int32)
            gvintHRMType = value
            SetValue("HRMType", value)
        End Set
    End Property

    Public Property Course() As String
        Get
            Return gvstrCourse
        End Get
        Set(ByVal value As String)
            gvstrCourse = value
            SetValue("Course", value)
        End Set
    End Property

    Public Property UseCheckList() As Boolean
        Get
            Return gvblnUseCheckList
        End Get
        Set(ByVal value As Boolean)
            gvblnUseCheckList = value
            SetValue("UseCheckList", value)
        End Set
    End Property

    Public Property ShowTrainingDetails() As Boolean
        Get
            Return gvblnTrngDetails
        End Get
        Set(ByVal value As Boolean)
            gvblnTrngDetails = value
            ' The column is ShowTrngDetails, the same name read back on load.
            SetValue("ShowTrngDetails", value)
        End Set
    End Property

    Public Property SaveStrokes() As Boolean
        Get
            Return gvblnSaveStrokes
        End Get
        Set(ByVal value As Boolean)
            gvblnSaveStrokes = value
            SetValue("SaveStrokes", value)
        End Set
    End Property

    Public Property DutyCycle() As Int32
        Get
            Return gvintDutyCycle
        End Get
        Set(ByVal value As Int32)
            gvintDutyCycle = value
            SetValue("DutyCycle", value)
        End Set
    End Property

    Public Property CheckList() As String
        Get
            Return gvstrCheckList
        End Get
        Set(ByVal value As String)
            gvstrCheckList = value
            SetValue("CheckList", value)
        End Set
    End Property

    ''' <summary>
    ''' Loads the first row for UserId into the fields; if there is none, it copies the template row
    ''' of user 0 for this user and loads again. The default UserId of 0 reads the template row
    ''' itself.
    ''' </summary>
    Friend Sub GetSessionDefaults(Optional ByVal UserId As Int32 = 0)
        db.GetConnection()

        Dim objConnection As New OleDb.OleDbConnection(DBConnectionString)
        Dim adapter As New OleDb.OleDbDataAdapter
        Dim DS As New DataSet

        'Load session defaults into dataset
        adapter.SelectCommand = New OleDb.OleDbCommand("Select * from UserSessionDefaults where UserId = @UserID", objConnection)
        ' OleDb binds parameters by position, not by name, so this single parameter fills @UserID
        ' whatever it is called.
        adapter.SelectCommand.Parameters.Add("UserId", OleDb.OleDbType.Integer).Value = UserId

        objConnection.Open()
        ' Only row 0 is used below; any further rows for the same user are ignored.
        adapter.Fill(DS, "UserSessionDefault")
        objConnection.Close()
        objConnection.Dispose()

        If DS.Tables("UserSessionDefault").Rows.Count > 0 Then
            ' From here on, a failing assignment, such as a DBNull going into an Int32 or Boolean
            ' field or a value that will not convert, is skipped and leaves that field as it was,
            ' and the next line runs. Only Checklist and SaveStrokes turn DBNull into an empty
            ' string and False explicitly.
            On Error Resume Next
            ' Stored seconds become a time of day: 3930 gives 1:05:30.
            gvdatWarmUp = formula.SecondstoDate(DS.Tables("UserSessionDefault").Rows(0)("WarmUpTime"))
            gvdatWarmDown = formula.SecondstoDate(DS.Tables("UserSessionDefault").Rows(0)("WarmDownTime"))
            gvintWarmUp = DS.Tables("UserSessionDefault").Rows(0)("WarmUpDistance")
            gvintWarmDown = DS.Tables("UserSessionDefault").Rows(0)("WarmDownDistance")
            gvintHRMType = DS.Tables("UserSessionDefault").Rows(0)("HRMType")
            gvstrCourse = DS.Tables("UserSessionDefault").Rows(0)("Course")
            gvintSplitNo = DS.Tables("UserSessionDefault").Rows(0)("SplitNo")
            gvintSplitDistance = DS.Tables("UserSessionDefault").Rows(0)("SplitDistance")
            gvdatSplitTime = formula.SecondstoDate(DS.Tables("UserSessionDefault").Rows(0)("SplitTime"))
            gvintSplitType = DS.Tables("UserSessionDefault").Rows(0)("SplitType")
            gvstrCheckList = IIf(DS.Tables("UserSessionDefault").Rows(0)("Checklist") Is System.DBNull.Value, "", DS.Tables("UserSessionDefault").Rows(0)("Checklist"))
            gvblnUseCheckList = DS.Tables("UserSessionDefault").Rows(0)("UseChecklist")
            gvblnTrngDetails = DS.Tables("UserSessionDefault").Rows(0)("ShowTrngDetails")
            gvblnSaveStrokes = IIf(DS.Tables("UserSessionDefault").Rows(0)("SaveStrokes") Is System.DBNull.Value, False, DS.Tables("UserSessionDefault").Rows(0)("SaveStrokes"))
            gvintDutyCycle = DS.Tables("UserSessionDefault").Rows(0)("DutyCycle")
        Else
            ' Trace for user 7 with no row: the flag is set, the template row is copied, the
            ' nested call finds the new row and loads it, and the flag is cleared. If no user-0
            ' row exists, the nested call finds nothing, sees the flag already set and returns,
            ' leaving the fields unchanged.
            If Not gvblnCreatingDefaults Then
                gvblnCreatingDefaults = True
                Me.CreateSessionDefaults(UserId)
                Me.GetSessionDefaults(UserId)
                gvblnCreatingDefaults = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes one column of the current user's row. The row is chosen by modInit.clsUser.UserID,
    ''' not by the UserId given to GetSessionDefaults, and Field goes straight into the SQL text, so
    ''' every caller in this class passes a fixed column name.
    ''' </summary>
    Private Sub SetValue(ByVal Field As String, ByVal Value As Object)
        Dim objConnection As New OleDb.OleDbConnection(DBConnectionString)
        Dim cmdUpdate As New OleDb.OleDbCommand("Update UserSessionDefaults Set " & Field & " = @Value Where UserId = @UserId", objConnection)

        objConnection.Open()

        ' Errors from the update are swallowed by the empty Catch, and an update that matches no
        ' row also passes silently, so the caller's field keeps the new value either way; Finally
        ' still closes the connection.
        Try
            ' Value is added before UserID because OleDb matches them by order to @Value and then
            ' @UserId.
            cmdUpdate.Parameters.Add("Value", Value)
            cmdUpdate.Parameters.Add("UserID", modInit.clsUser.UserID)
            cmdUpdate.ExecuteNonQuery()
            cmdUpdate.Parameters.Clear()
        Catch ex As Exception
        Finally
            objConnection.Close()
            objConnection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Creates this user's row by copying each listed column of the UserId 0 row, with the new
    ''' UserId in its place; UserId is an Int32, so CStr puts a plain number in the SQL. SaveStrokes
    ''' is not in the column list, so the new row gets whatever the table supplies for it, and
    ''' loading maps a DBNull SaveStrokes to False.
    ''' </summary>
    Private Sub CreateSessionDefaults(ByVal UserId As Int32)
        Dim objConnection As New OleDb.OleDbConnection(DBConnectionString)
        Dim cmdInsert As New OleDb.OleDbCommand("Insert into UserSessionDefaults(UserId, WarmUpTime, WarmDownTime, WarmUpDistance, WarmDownDistance, HRMType, " & _
                                                "Course, SPlitNo, SplitDistance, SplitTime, SplitType, UseChecklist, Checklist, ShowTrngDetails, DutyCycle) " & _
                                                "Select " & CStr(UserId) & ", WarmUpTime, WarmDownTime, WarmUpDistance, WarmDownDistance, " & _
                                                "HRMType, Course, SPlitNo, SplitDistance, SplitTime, SplitType, UseChecklist, Checklist, " & _
                                                "ShowTrngDetails, DutyCycle " & _
                                                "From UserSessionDefaults Where UserId = 0", objConnection)

        objConnection.Open()
        cmdInsert.ExecuteNonQuery()
        cmdInsert.Parameters.Clear()
        objConnection.Close()
        objConnection.Dispose()
    End Sub
End Class

Public Class clsRowingLog

    Function GetIcon() As System.Drawing.Icon
        ' The icon the program's own windows carry in their resources (the logbook's, or RowPro's).
        If blnRowingLog Then
            ' '$this.Icon' is the resource key under which the designer stores a form's Icon
            ' property; a missing entry gives Nothing, which the cast passes through.
            Return CType(New System.ComponentModel.ComponentResourceManager(GetType(frmRowingLog)).GetObject("$this.Icon"), System.Drawing.Icon)
        Else
            Return CType(New System.ComponentModel.ComponentResourceManager(GetType(templateForm)).GetObject("$this.Icon"), System.Drawing.Icon)
        End If
    End Function

End Class


Public Class clsPMInfo

#Region "Propeties"

    ''' <summary>
    ''' Monitor models recognised from the label text; None also covers any label that is not
    ''' recognised.
    ''' </summary>
    Enum conPMType
        None = 0
        PM2plus = 1
        PM3 = 2
    End Enum

    ''' <summary>
    ''' New on an enum gives its zero value, None.
    ''' </summary>
    Private objPMType As New conPMType


    Private strPMLabel, strHardwareVersion, strFirmwareVersion, strScreenContentVersion, strSerialNumber As String
    ''' <summary>
    ''' Every read queries the monitor again, so the value reflects a monitor changed since
    ''' construction.
    ''' </summary>
    ReadOnly Property PMType() As conPMType
        Get
            Me.GetPMInfo(True)
            Return objPMType
        End Get
    End Property
    ''' <summary>
    ''' PMLabel and HardwareVersion query again only while the cached type is None; the firmware,
    ''' screen-content and serial properties return cached values without querying.
    ''' </summary>
    ReadOnly Property PMLabel() As String
        Get
            Me.GetPMInfo()
            Return strPMLabel
        End Get
    End Property
    ReadOnly Property HardwareVersion() As String
        Get
            Me.GetPMInfo()
            Return strHardwareVersion
        End Get
    End Property
    ReadOnly Property FirmwareVersion() As String
        Get
            Return strFirmwareVersion
        End Get
    End Property
    ReadOnly Property ScreenContentVersion() As String
        Get
            Return strScreenContentVersion
        End Get
    End Property
    ReadOnly Property SerialNumber() As String
        Get
            Return strSerialNumber
        End Get
    End Property
#End Region

    Sub New()
        Me.objPMType = conPMType.None

        Me.GetPMInfo()

    End Sub

    ''' <summary>
    ''' Refreshes all five cached values from frmDisplayMediator when the cached type is None or
    ''' GetNew is True. Because an unrecognised label stores None, later PMLabel or HardwareVersion
    ''' reads keep querying.
    ''' </summary>
    Private Sub GetPMInfo(Optional ByVal GetNew As Boolean = False)
        If Me.objPMType = conPMType.None Or GetNew Then
            Dim strPMLabel As String
            strPMLabel = frmDisplayMediator.GetPMLabel()
            Me.strPMLabel = strPMLabel
            ' Labels are matched exactly: "PM2+" maps to PM2plus, "PM3" to PM3, and any other text
            ' to None.
            If strPMLabel = "PM2+" Then
                Me.objPMType = conPMType.PM2plus
            ElseIf strPMLabel = "PM3" Then
                Me.objPMType = conPMType.PM3
            Else
                Me.objPMType = conPMType.None
            End If
            Me.strHardwareVersion = frmDisplayMediator.GetPMHardwareVersion()
            Me.strFirmwareVersion = frmDisplayMediator.GetPMFirmwareVersion()
            Me.strScreenContentVersion = frmDisplayMediator.GetPMScreenContentVersion()
            Me.strSerialNumber = frmDisplayMediator.GetPMSerialNumber()
        End If
    End Sub

    ''' <summary>
    ''' PM2plus and None are accepted, PM3 only when its firmware number passes the check below, and
    ''' any exception also counts as accepted.
    ''' </summary>
    Function ValidPM() As Boolean
        Try
            Me.GetPMInfo()
            ' Reading PMType refreshes again, so the firmware string tested below comes from this
            ' second query.
            Select Case Me.PMType
                Case conPMType.PM2plus
                    Return True
                Case conPMType.PM3
                    ' The last three characters of the firmware string, trimmed, are read as a
                    ' number: an ending of 082 gives 82 and True, an ending of 081 gives False,
                    ' and a non-numeric ending throws, so the Catch returns True.
                    If CInt(Trim(Right(strFirmwareVersion, 3))) > 81 Then
                        Return True
                    Else

                        Return False
                    End If
                Case Else

                    Return True
            End Select
        Catch ex As Exception
            Return True
        End Try

    End Function

End Class

Public Class clsPace
    Public Const per500m = 1
    Public Const Calories = 3
    Public Const Watts = 2

    ''' <summary>
    ''' Converts Pace from FromPaceTypeId to ToPaceTypeId and rounds with CInt to a whole number;
    ''' zero returns before any division. In each branch, any FromPaceTypeId other than the one
    ''' tested is treated as the remaining type, and a ToPaceTypeId not listed falls out of the
    ''' Select, so the function returns 0.
    ''' </summary>
    Public Function ConvertPace(ByVal Pace As Decimal, ByVal ToPaceTypeId As Int32, ByVal FromPaceTypeId As Int32) As Decimal
        If Pace = 0 Then
            Return 0
        Else
            Select Case ToPaceTypeId
                Case clsPace.per500m
                    ' Watts give 500 times the cube root of 2.8 over the watts (203 W gives about
                    ' 120); calories are first turned into watts by subtracting 300 and dividing
                    ' by 3.44.
                    If FromPaceTypeId = clsPace.Watts Then
                        Return CInt(500 * ((2.8 / Pace) ^ (1 / 3)))
                    Else
                        'Calories: 300 constant
                        Return CInt(500 * ((2.8 / ((Pace - 300) / 3.44)) ^ (1 / 3)))
                    End If
                Case clsPace.Watts
                    If FromPaceTypeId = clsPace.per500m Then
                        ' Inverse of the formula above: a pace of 120 gives 120 / 500 = 0.24,
                        ' cubed 0.013824, and 2.8 divided by that is 202.5, returned as 203.
                        Return CInt(2.8 / ((Pace / 500) ^ 3))
                    Else
                        ' Calories back to watts: 988 gives (988 - 300) / 3.44 = 200.
                        Return CInt((Pace - 300) / 3.44)
                    End If
                Case clsPace.Calories
                    If FromPaceTypeId = clsPace.per500m Then
                        ' Pace to watts as above, then to calories without rounding in between:
                        ' 120 gives 202.546 × 3.44 + 300 ≈ 996.8, returned as 997.
                        Return CInt(((2.8 / ((Pace / 500) ^ 3)) * 3.44) + 300)
                    Else
                        ' 200 W gives 200 × 3.44 + 300 = 988.
                        Return CInt((Pace * 3.44) + 300)
                    End If
            End Select
        End If
    End Function
End Class


Friend Class clsFormula

    ''' <summary>
    ''' These values are compared with the Period column of MaxHoursPer.
    ''' </summary>
    Enum Period
        Week = 1
        Month = 2
    End Enum

    ''' <summary>
    ''' DateDiff by year counts calendar-year changes, so one is taken off while this year's
    ''' birthday is still ahead. Born on 15 June and checked on 10 June: the months are equal and 10
    ''' &lt; 15, so the result is the year difference minus one.
    ''' </summary>
    Function GetAge(ByVal datBirthday As Date) As Int32
        Dim datAge As Date = Now

        If Month(datAge) > Month(datBirthday) Or (Month(datAge) = Month(datBirthday) And Day(datAge) >= Day(datBirthday)) Then
            Return DateDiff(DateInterval.Year, datBirthday, datAge)
        Else
            Return DateDiff(DateInterval.Year, datBirthday, datAge) - 1
        End If
    End Function

    ''' <summary>
    ''' Joins the descriptions of one AgeClass row and one WeightClass row for the gender with a
    ''' space. Age bounds are both inclusive; weight needs Minimum &lt; weight &lt;= Maximum, so a
    ''' weight on a boundary falls in the class whose Maximum it equals.
    ''' </summary>
    Function GetUserClass(ByVal strGender As String, ByVal datBirthday As Date, ByVal sglWeight As Single) As String
        Dim strSQL As String
        Dim intAge As Integer
        ' Single quotes are doubled because the gender is pasted into the SQL as a string literal.
        Dim strSafeGender As String = Replace(strGender, "'", "''")

        intAge = GetAge(datBirthday)
        ' The weight is written with the invariant culture, so the decimal mark is a point
        ' whatever the regional settings.
        strSQL = "SELECT AgeClass.Description + ' ' + WeightClass.Description AS Class" & _
                  " FROM AgeClass, WeightClass" & _
                  " WHERE AgeClass.Gender = '" & strSafeGender & "' AND AgeClass.Minimum <= " & intAge & " AND AgeClass.Maximum >= " & intAge & _
                  " AND WeightClass.Gender = '" & strSafeGender & "' AND WeightClass.Minimum < " & sglWeight.ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND WeightClass.Maximum >= " & sglWeight.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Return db.GetString(strSQL)
    End Function

    ''' <summary>
    ''' Weight in kg over the squared height in metres, with height given in cm: 80 kg and 180 cm
    ''' give 80 / 3.24 = 24.69, returned as 25. Zero height returns 0 instead of dividing.
    ''' Math.Round sends an exact .5 to the even neighbour.
    ''' </summary>
    Function GetBMI(ByVal sglWeight As Single, ByVal sglHeight As Single) As Int32

        If sglHeight = 0 Then
            Return 0
        Else
            Return Math.Round(sglWeight / (sglHeight / 100) ^ 2, 0)
        End If
    End Function

    ''' <summary>
    ''' Only the unit string "IN" is converted, and any other unit is taken as cm already. The
    ''' product becomes an Int32 on return, so 70 in gives 177.8 and returns 178.
    ''' </summary>
    Function HeightInCM(ByVal intHeight As Int32, ByVal strHeightUnit As String) As Int32
        Select Case strHeightUnit
            Case "IN"
                'Inch
                Return intHeight * 2.54
            Case Else
                Return intHeight
        End Select
    End Function

    ''' <summary>
    ''' Only "LB" is converted: 176 LB gives 79.8336 kg, kept unrounded as a Single.
    ''' </summary>
    Function WeightInKg(ByVal intWeight As Int32, ByVal strWeightUnit As String) As Single
        Select Case strWeightUnit
            Case "LB"
                Return intWeight * 0.4536
            Case Else
                Return intWeight
        End Select
    End Function

    ''' <summary>
    ''' Each band includes its lower bound, so a man at exactly 24 scores 3. Any gender other than
    ''' "M" uses the second scale.
    ''' </summary>
    Function BMIScore(ByVal sglBMI As Single, ByVal strGender As String) As Int32
        'Within Weight Category: Men <24 Women <22: Score 4
        'Upper end of Weight Category: M 24-26: W 22-24: Score 3
        'Very Overweight: M 26-28: W 24-26: Score 2
        'Severely Overweight: Over 28: Over 26: Score 1
        If strGender = "M" Then
            If sglBMI < 24 Then
                Return 4
            ElseIf sglBMI >= 24 And sglBMI < 26 Then
                Return 3
            ElseIf sglBMI >= 26 And sglBMI < 28 Then
                Return 2
            Else
                Return 1
            End If
        Else
            If sglBMI < 22 Then
                Return 4
            ElseIf sglBMI >= 22 And sglBMI < 24 Then
                Return 3
            ElseIf sglBMI >= 24 And sglBMI < 26 Then
                Return 2
            Else
                Return 1
            End If
        End If
    End Function

    Function YearsOfRowingScore(ByVal intYearsRowing As Int32) As Int32
        'Over 10 years: Score 4
        '6 to 10 years: Score 3
        '4 to 5 years: Score 2
        '2 to 3 years: Score 1
        'Less then 2 years: Score 0
        Select Case intYearsRowing
            Case Is > 10
                Return 4
            Case 6 To 10
                Return 3
            Case 4 To 5
                Return 2
            Case 2 To 3
                Return 1
            ' Negative values, 0 and 1 all score 0.
            Case Else
                Return 0
        End Select
    End Function

    Function YearsOfRacingScore(ByVal intYearsRacing As Int32) As Int32
        'Continuous (At lease 5 years): Score 4
        '3 to 4 years: Score 3
        '2 years: Score 2
        '1 years: Score 1
        'Less than 1 year: Score 0
        Select Case intYearsRacing
            Case Is >= 5
                Return 4
            Case 3 To 4
                Return 3
            Case 2
                Return 2
            Case 1
                Return 1
            Case Else
                Return 0
        End Select
    End Function

    Function NumberOfRacesScore(ByVal intCompetitions As Int32) As Int32
        'NumberOfRaces
        'Over 10 Races: Score 4
        '7 to 10 Races: Score 3
        '3 to 6 Races: Score 2
        '1 to 2 Races: Score 1
        Select Case intCompetitions
            Case Is > 10
                Return 4
            Case 7 To 10
                Return 3
            Case 3 To 6
                Return 2
            Case 1 To 2
                Return 1
            ' Zero or negative counts also score 0.
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' With blnTraining, 60 or more minutes scores 4; without it, 40 or more does. The first
    ''' comment block describes the first Select and the second block the Else.
    ''' </summary>
    Function MaxWorkoutMinutesScore(ByVal intWorkoutMinutes As Int32, ByVal blnTraining As Boolean) As Int32
        'Training Version:
        'Over 1 Hour: Score 4
        '40 to 59 Minutes: Score 3
        '30 to 39 Minutes: Score 2
        '20 to 29 Minutes: Score 1
        '0 to 19 Minutes: Score 0
        If blnTraining Then
            Select Case intWorkoutMinutes
                Case Is > 59
                    Return 4
                Case 40 To 59
                    Return 3
                Case 30 To 39
                    Return 2
                Case 20 To 29
                    Return 1
                Case Else
                    Return 0
            End Select
            'Non- Training Version
            '40 minutes or more: Score 4
            '30 to 39 Minutes: Score 3
            '20 to 29 Minutes: Score 2
            '10 to 19 Minutes: Score 1
            '0 to 9 Minutes : Score 0
        Else
            Select Case intWorkoutMinutes
                Case Is > 39
                    Return 4
                Case 30 To 39
                    Return 3
                Case 20 To 29
                    Return 2
                Case 10 To 19
                    Return 1
                Case Else
                    Return 0
            End Select
        End If
    End Function

    ''' <summary>
    ''' Weekly hours are scaled by the sport's factor and scored from the MaxHoursPer rows for this
    ''' event distance, not from the bands in the comments above. A row matches when Minimum &lt;=
    ''' hours &lt; Maximum.
    ''' </summary>
    Function MaxWorkoutWeekScoreTraining(ByVal intWorkoutHours As Int32, ByVal intSportID As Int32, ByVal intEventDistance As Int32) As Int32
        '10 Hours Per Week or longer: Score 4
        '7 to 9 Hours Per Week: Score 3
        '4 to 6 Hours Per Week: Score 2
        '1 to 3 Hours Per Week: Score 1
        '0 Hours Per Week: Score 0
        Dim Score As Int32
        Dim sglUsedHours As Single
        Dim strUsedHours As String

        ' Format keeps at most two decimals and the text is converted back to Single under the
        ' current culture; the comma is then swapped for a point so the SQL gets a point as
        ' decimal mark. For 5 hours and a factor of 1.25, a comma culture gives "6,25", which the
        ' Replace turns into 6.25.
        sglUsedHours = Format(intWorkoutHours * GetSportFactor(intSportID), "0.##")
        strUsedHours = sglUsedHours.ToString.Replace(",", ".")

        ' An unknown sport has factor 0, so 0 hours is looked up.
        Score = db.GetInteger("SELECT [Score] FROM MaxHoursPer WHERE Period = " & clsFormula.Period.Week & _
                         " AND EventDistance = " & intEventDistance & _
                         " AND [Minimum] <= " & strUsedHours & _
                         " AND [Maximum] > " & strUsedHours)
        Return Score

    End Function

    ''' <summary>
    ''' Bands include both ends: 7 hours scores 3 and 8 scores 4.
    ''' </summary>
    Function MaxWorkoutWeekScoreNonTraining(ByVal intWorkoutHours As Int32) As Int32
        'Over 7 Hours Per Week: Score 4
        '5 to 7 Hours Per Week: Score 3
        '3 to 4 Hours Per Week: Score 2
        '1 to 2 Hours Per Week: Score 1
        '0 Hours Per Week: Score 0
        Select Case intWorkoutHours
            Case Is > 7
                Return 4
            Case 5 To 7
                Return 3
            Case 3 To 4
                Return 2
            Case 1 To 2
                Return 1
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Same lookup as the weekly version, with Period.Month in the query.
    ''' </summary>
    Function MaxWorkoutMonthScoreTraining(ByVal intWorkoutHours As Int32, ByVal intSportID As Int32, ByVal intEventDistance As Int32) As Int32
        '23 Hours Per Month or longer: Score 4
        '16 to 22 Hours Per Month: Score 3
        '8 to 15 Hours Per Month: Score 2
        '4 to 7 Hours Per Month: Score 1
        '0 to 3 Hours Per Month: Score 0
        Dim Score As Int32
        Dim sglUsedHours As Single
        Dim strUsedHours As String

        sglUsedHours = Format(intWorkoutHours * GetSportFactor(intSportID), "0.##")
        strUsedHours = sglUsedHours.ToString.Replace(",", ".")

        Score = db.GetInteger("SELECT [Score] FROM MaxHoursPer WHERE Period = " & clsFormula.Period.Month & _
                         " AND EventDistance = " & intEventDistance & _
                         " AND [Minimum] <= " & strUsedHours & _
                         " AND [Maximum] > " & strUsedHours)
        Return Score
    End Function

    ''' <summary>
    ''' Here 23 hours scores 3, and 24 or more score 4.
    ''' </summary>
    Function MaxWorkoutMonthScoreNonTraining(ByVal intWorkoutHours As Int32) As Int32
        'Over 23 Hours Per Month: Score 4
        '16 to 23 Hours Per Month: Score 3
        '8 to 15 Hours Per Month: Score 2
        '4 to 7 Hours Per Month: Score 1
        '0 to 3 Hours Per Month: Score 0
        Select Case intWorkoutHours
            Case Is > 23
                Return 4
            Case 16 To 23
                Return 3
            Case 8 To 15
                Return 2
            Case 4 To 7
                Return 1
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Lower finish codes score higher, from 0 giving 6 down to 5 giving 1; negative codes and
    ''' codes above 5 give 0.
    ''' </summary>
    Function BestResultScore(ByVal intBestFinish As Int32) As Int32
        'Current program has given regular top three finishes: Score 6
        'Reached finals: Score 5
        'Reached 2nd round of competitions: Score 4
        'Reached 3rd round of competitions: Score 3
        'Participated in a R.A.B.O. Belgian National Rowing Championships: Score 2
        'Participated in a lower Belgian National Competition: Score 1
        Select Case intBestFinish
            Case 0
                Return 6
            Case 1
                Return 5
            Case 2
                Return 4
            Case 3
                Return 3
            Case 4
                Return 2
            Case 5
                Return 1
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Pace is multiplied by 500, and MillisecondsToString splits the result with Mod 60 and Mod
    ''' 3600, treating it as seconds: a pace of 0.24 gives 120 and "2:00". This overload rounds to
    ''' whole units with CInt first.
    ''' </summary>
    Function PaceToString(ByVal Pace As Double) As String
        Return MillisecondsToString(CInt(Pace * 500))
    End Function
    ''' <summary>
    ''' Keeps the fraction and lets MillisecondsToString round it to DecimalPlaces.
    ''' </summary>
    Function PaceToString(ByVal Pace As Double, ByVal DecimalPlaces As Int32) As String
        Return MillisecondsToString(Pace * 500, DecimalPlaces)
    End Function
    ''' <summary>
    ''' Puts a seconds count into the time of day of a DateTime. The seconds part is split off first
    ''' and intMinutes then holds all whole minutes, hours included, so intHours works out to 0 for
    ''' a non-negative input and TimeSerial carries the extra minutes into hours: 3930 gives 30
    ''' seconds, 65 minutes and 0 hours, which become 1:05:30.
    ''' </summary>
    Function SecondstoDate(ByVal Seconds As Int32) As DateTime
        Dim sglMilliSeconds As Decimal
        Dim intMinutes, intHours As Integer
        Dim datResult As DateTime

        sglMilliSeconds = Math.Abs(Seconds Mod 60)
        intMinutes = (Seconds - sglMilliSeconds) \ 60
        intHours = (Seconds - (intMinutes * 60) - sglMilliSeconds) \ 3600
        ' The date and time are joined as text and converted back to DateTime under the current
        ' culture; only the time of day matters to DatetoSeconds.
        datResult = DateSerial(2000, 1, 1) & " " & TimeSerial(intHours, intMinutes, sglMilliSeconds)
        Return datResult
    End Function

    ''' <summary>
    ''' Inverse of SecondstoDate that includes hours: 1:05:30 gives
    ''' 3930.
    ''' </summary>
    Function DatetoSeconds(ByVal ConvertDate As DateTime) As Int32
        ' The date part is ignored, so the result lies between 0 and 86399.
        Dim Seconds As Int32
        Seconds = Hour(ConvertDate) * 3600 + Minute(ConvertDate) * 60 + Second(ConvertDate)
        Return Seconds
    End Function

    ''' <summary>
    ''' The arithmetic treats the input as seconds. It rounds first, sending an exact half to even,
    ''' then splits hours with Mod 3600 and seconds with Mod 60. Trace 3725.456 with one decimal: it
    ''' rounds to 3725.5, Mod 3600 leaves 125.5, so hours are 1, seconds 5.5 and minutes 2, giving
    ''' 1:02:05.5.
    ''' </summary>
    Function MillisecondsToString(ByVal MilliSeconds As Decimal, Optional ByVal DecimalPlaces As Int32 = 0) As String
        Dim strDateString As String
        Dim sglMilliSeconds, sglSeconds As Decimal
        Dim intMinutes, intHours, n As Integer, strNumberFormat As String
        Dim RoundedMilliSeconds As Decimal

        RoundedMilliSeconds = Math.Round(MilliSeconds, DecimalPlaces)
        sglMilliSeconds = RoundedMilliSeconds Mod 3600

        intHours = (RoundedMilliSeconds - sglMilliSeconds) / 3600
        sglSeconds = sglMilliSeconds Mod 60
        intMinutes = (sglMilliSeconds - sglSeconds) / 60
        n = DecimalPlaces
        ' With DecimalPlaces 2 the format becomes "00.00", so seconds always show two whole digits
        ' and exactly that many decimals.
        If DecimalPlaces = 0 Then
            strNumberFormat = "00"
        Else
            strNumberFormat = "00."
            While n > 0
                strNumberFormat = strNumberFormat & "0"
                n -= 1
            End While
        End If
        ' Without hours the minutes are not padded: 125 gives "2:05".
        If intHours > 0 Then
            strDateString = intHours & ":" & Format(intMinutes, "00") & ":" & Format(sglSeconds, strNumberFormat)
        Else
            strDateString = intMinutes & ":" & Format(sglSeconds, strNumberFormat)
        End If
        Return strDateString
    End Function

    Function PercentToString(ByVal Percent As Int32) As String
        ' The % format multiplies by 100 again, so 45 becomes 0.45 and shows as "45%".
        Return Format(Percent / 100, "0%")
    End Function

    ''' <summary>
    ''' Reads Factor for SportID from the Sport table with a parameterised query; an unknown SportID
    ''' returns 0.
    ''' </summary>
    Function GetSportFactor(ByVal intSportID As Int32) As Single
        db.GetConnection()
        Dim objConnection As New OleDb.OleDbConnection(DBConnectionString)
        Dim adapter As New OleDb.OleDbDataAdapter
        Dim DS As New DataSet

        'Load Sport into dataset
        adapter.SelectCommand = New OleDb.OleDbCommand("SELECT [Factor] FROM Sport WHERE SportID = @SportID ", objConnection)
        adapter.SelectCommand.Parameters.Add("SportId", OleDb.OleDbType.Integer).Value = intSportID

        objConnection.Open()
        adapter.Fill(DS, "Sports")
        objConnection.Close()
        objConnection.Dispose()
        If DS.Tables("Sports").Rows.Count > 0 Then
            Return DS.Tables("Sports").Rows(0)("Factor")
        Else
            Return 0
        End If
    End Function


End Class
