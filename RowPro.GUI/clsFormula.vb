' Computes an athlete's age, BMI and unit conversions and maps such figures into point bands, some
' of which read their thresholds from the AgeClass, WeightClass, Sport and MaxHoursPer tables
' through db. It also converts between whole seconds and Date values and formats seconds or paces
' as m:ss or h:mm:ss text. The class holds no fields, so its methods can be called in any order;
' the training hour scores rely on GetSportFactor to adjust their input.
Option Strict On
Option Explicit On
Imports RowPro.OleDb

Friend Class clsFormula

#Region "Declarations"

    ''' <summary>
    ''' Values stored in the Period column of MaxHoursPer, selecting weekly or monthly bands.
    ''' </summary>
    Enum Period As Integer
        Week = 1
        Month = 2
    End Enum

#End Region

    ''' <summary>
    ''' Counts completed years: DateDiff by year counts only calendar year changes, so one is
    ''' subtracted when this year's birthday has not come yet. Born in August and asked in March
    ''' with a year difference of 34, the result is 33; a 29 February birthday counts only from
    ''' March in other years.
    ''' </summary>
    Public Function GetAge(ByVal datBirthday As Date) As Integer

        Dim datNow As Date = Now()
        Dim intYear As Integer

        If (Month(datNow) > Month(datBirthday)) Or (Month(datNow) = Month(datBirthday) And _
        DateAndTime.Day(datNow) >= DateAndTime.Day(datBirthday)) Then
            intYear = CInt(DateDiff(DateInterval.Year, datBirthday, datNow))

        Else
            intYear = CInt(DateDiff(DateInterval.Year, datBirthday, datNow) - 1)
        End If

        GetAge = intYear

    End Function

    ''' <summary>
    ''' Pairs each age class with each weight class of the same gender and returns the first
    ''' description pair the scalar query yields; age bounds are both inclusive, while weight
    ''' excludes the minimum and includes the maximum.
    ''' </summary>
    Public Function GetUserClass(ByVal strGender As String, ByVal datBirthday As Date, ByVal sglWeight As Single) As String

        Dim intAge As Integer = GetAge(datBirthday)
        Dim cn As New OleDbConnection(db.DBConnectionString)
        Dim cm As New OleDbCommand("SELECT AgeClass.Description + ' ' + WeightClass.Description AS Class FROM " & _
            "AgeClass, WeightClass WHERE AgeClass.Gender = @Gender AND " & _
            "AgeClass.Minimum <= @Age AND AgeClass.Maximum >= @Age AND " & _
            "WeightClass.Gender = @Gender AND WeightClass.Minimum < @Weight  AND " & _
            "WeightClass.Maximum >= @Weight", cn)


        Try
            cn.Open()
            cm.Parameters.Add("@Gender", OleDbType.VarChar).Value = strGender
            cm.Parameters.Add("@Age", OleDbType.Integer).Value = intAge
            cm.Parameters.Add("@Weight", OleDbType.Double).Value = sglWeight
            GetUserClass = CStr(cm.ExecuteScalar())
            cm.Parameters.Clear()
        Finally
            cn.Close()
            cn.Dispose()
            cm.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Height is divided by 100, so it is taken in centimetres: 80 and 180 give 80 / 3.24 = 24.69,
    ''' returned as 25. Math.Round on a Double rounds halves to even, so 24.5 gives 24; zero height
    ''' returns 0 instead of dividing.
    ''' </summary>
    Public Function GetBMI(ByVal sglWeight As Single, ByVal sglHeight As Single) As Integer

        If sglHeight = 0 Then

            Return 0

        Else

            GetBMI = CInt(Math.Round(sglWeight / ((sglHeight / 100) ^ 2), 0))

        End If

    End Function

    ''' <summary>
    ''' Only the exact uppercase "IN" is converted; any other unit string passes through unchanged.
    ''' 70 inches give 177.8, rounded by CInt to 178.
    ''' </summary>
    Public Function HeightInCM(ByVal intHeight As Integer, ByVal strHeightUnit As String) As Integer

        Select Case strHeightUnit

            Case "IN"

                HeightInCM = CInt(intHeight * 2.54)

            Case Else

                HeightInCM = intHeight

        End Select

    End Function

    ''' <summary>
    ''' Only "LB" is converted, e.g. 150 gives 68.04; other units pass through unchanged.
    ''' </summary>
    Public Function WeightInKg(ByVal intWeight As Integer, ByVal strWeightUnit As String) As Single

        Select Case strWeightUnit

            Case "LB"

                WeightInKg = CSng(intWeight * 0.4536)

            Case Else

                WeightInKg = intWeight

        End Select

    End Function

    ''' <summary>
    ''' Any gender other than exact "M" uses the second set of bands; a boundary value belongs to
    ''' the higher band, so a male BMI of exactly 24 scores 3.
    ''' </summary>
    Public Function BMIScore(ByVal sglBMI As Single, ByVal strGender As String) As Integer

        '{M} {F}
        '<24 =4 <22 =4
        '24-<26 =3 22-<24 =3
        '26-<28 =2 24-<26 =2
        '>= 28 =1 >= 26 =1

        If strGender = "M" Then

            If sglBMI < 24 Then

                BMIScore = 4

            ElseIf sglBMI >= 24 And sglBMI < 26 Then

                BMIScore = 3

            ElseIf sglBMI >= 26 And sglBMI < 28 Then

                BMIScore = 2

            Else

                BMIScore = 1

            End If

        Else

            If sglBMI < 22 Then

                BMIScore = 4

            ElseIf sglBMI >= 22 And sglBMI < 24 Then

                BMIScore = 3

            ElseIf sglBMI >= 24 And sglBMI < 26 Then

                BMIScore = 2

            Else

                BMIScore = 1

            End If

        End If

    End Function

    ''' <summary>
    ''' A negative count matches no case and returns the function's default of 0.
    ''' </summary>
    Public Function YearsOfRowingScore(ByVal intYearsRowing As Integer) As Integer

        '> = 11 4
        '6-10 3
        '4-5 2
        '2-3 1
        '0-1 0

        Select Case intYearsRowing

            Case Is > 10

                YearsOfRowingScore = 4

            Case 6 To 10

                YearsOfRowingScore = 3

            Case 4 To 5

                YearsOfRowingScore = 2

            Case 2 To 3

                YearsOfRowingScore = 1

            Case 0 To 1

                YearsOfRowingScore = 0

        End Select

    End Function

    Public Function YearsOfRacingScore(ByVal intYearsRacing As Integer) As Integer

        '>= 5 4
        '3-4 3
        '2 2
        '1 1
        '0 0

        Select Case intYearsRacing

            Case Is >= 5

                YearsOfRacingScore = 4

            Case 3 To 4

                YearsOfRacingScore = 3

            Case 2

                YearsOfRacingScore = 2

            Case 1

                YearsOfRacingScore = 1

            Case Else

                YearsOfRacingScore = 0

        End Select

    End Function

    Public Function NumberOfRacesScore(ByVal intCompetitions As Integer) As Integer

        Select Case intCompetitions

            Case Is > 10

                NumberOfRacesScore = 4

            Case 7 To 10

                NumberOfRacesScore = 3

            Case 3 To 6

                NumberOfRacesScore = 2

            Case 1 To 2

                NumberOfRacesScore = 1

            Case Else

                NumberOfRacesScore = 0

        End Select

    End Function

    ''' <summary>
    ''' The training bands need more minutes per point: 35 minutes score 2 when blnTraining is True
    ''' but 3 otherwise.
    ''' </summary>
    Public Function MaxWorkoutMinutesScore(ByVal intWorkoutMinutes As Integer, ByVal blnTraining As Boolean) As Integer

        If blnTraining = True Then

            Select Case intWorkoutMinutes

                Case Is > 59

                    MaxWorkoutMinutesScore = 4

                Case 40 To 59

                    MaxWorkoutMinutesScore = 3

                Case 30 To 39

                    MaxWorkoutMinutesScore = 2

                Case 20 To 29

                    MaxWorkoutMinutesScore = 1

                Case Else

                    MaxWorkoutMinutesScore = 0

            End Select

        Else

            Select Case intWorkoutMinutes

                Case Is > 39

                    MaxWorkoutMinutesScore = 4

                Case 30 To 39

                    MaxWorkoutMinutesScore = 3

                Case 20 To 29

                    MaxWorkoutMinutesScore = 2

                Case 10 To 19

                    MaxWorkoutMinutesScore = 1

                Case Else

                    MaxWorkoutMinutesScore = 0

            End Select

        End If

    End Function

    ''' <summary>
    ''' Scales the hours by the sport's factor, keeps two decimals through Format, then swaps any
    ''' comma for a dot so the number reads as a SQL literal under a decimal-comma culture. With 5
    ''' hours and a factor of 1.25, the band chosen has Minimum at most 6.25 and Maximum above it.
    ''' An unknown sport has factor 0, so the band holding 0 hours is used.
    ''' </summary>
    Public Function MaxWorkoutWeekScoreTraining(ByVal intWorkoutHours As Integer, _
                                        ByVal intSportID As Integer, _
                                        ByVal intEventDistance As Integer) As Integer
        Dim sglAdjusteHours As Single
        Dim WHrs As String

        sglAdjusteHours = CSng(Format(intWorkoutHours * GetSportFactor(intSportID), "0.##"))

        WHrs = Replace(sglAdjusteHours.ToString, ",", ".")

        Return db.GetInteger("SELECT [Score] FROM MaxHoursPer WHERE Period = " & _
            Period.Week & " AND EventDistance = " & intEventDistance & " AND [Minimum] <= " & _
            WHrs & " AND [Maximum] > " & _
            WHrs)

    End Function

    Public Function MaxWorkoutWeekScoreNonTraining(ByVal intWorkoutHours As Integer) As Integer

        Select Case intWorkoutHours

            Case Is > 7

                MaxWorkoutWeekScoreNonTraining = 4

            Case 5 To 7

                MaxWorkoutWeekScoreNonTraining = 3

            Case 3 To 4

                MaxWorkoutWeekScoreNonTraining = 2

            Case 1 To 2

                MaxWorkoutWeekScoreNonTraining = 1

            Case Else

                MaxWorkoutWeekScoreNonTraining = 0

        End Select

    End Function

    ''' <summary>
    ''' Same as the weekly version but reads the monthly bands through Period.Month.
    ''' </summary>
    Public Function MaxWorkoutMonthScoreTraining(ByVal intWorkoutHours As Integer, _
                                        ByVal intSportID As Integer, _
                                        ByVal intEventDistance As Integer) As Integer
        Dim sglAdjusteHours As Single
        Dim WHrs As String

        sglAdjusteHours = CSng(Format(intWorkoutHours * GetSportFactor(intSportID), "0.##"))

        WHrs = Replace(sglAdjusteHours.ToString, ",", ".")

        Return db.GetInteger("SELECT [Score] FROM MaxHoursPer WHERE Period = " & _
            Period.Month & " AND EventDistance = " & intEventDistance & " AND [Minimum] <= " & _
             WHrs & " AND [Maximum] > " & _
             WHrs)

    End Function

    Public Function MaxWorkoutMonthScoreNonTraining(ByVal intWorkoutHours As Integer) As Integer

        Select Case intWorkoutHours

            Case Is > 23

                MaxWorkoutMonthScoreNonTraining = 4

            Case 16 To 23

                MaxWorkoutMonthScoreNonTraining = 3

            Case 8 To 15

                MaxWorkoutMonthScoreNonTraining = 2

            Case 4 To 7

                MaxWorkoutMonthScoreNonTraining = 1

            Case Else

                MaxWorkoutMonthScoreNonTraining = 0

        End Select

    End Function

    ''' <summary>
    ''' intBestFinish is zero-based, so 0 is first place and scores 6; anything beyond 5, or
    ''' negative, scores 0.
    ''' </summary>
    Public Function BestResultScore(ByVal intBestFinish As Integer) As Integer

        Select Case intBestFinish
            Case Is = 0 '1st
                Return 6
            Case Is = 1 '2nd
                Return 5
            Case Is = 2 '3rd
                Return 4
            Case Is = 3 '4th
                Return 3
            Case Is = 4 '5th
                Return 2
            Case Is = 5 '6th
                Return 1
        End Select
        Return 0

    End Function

    Public Function PaceToString(ByVal Pace As Double) As String

        ' Pace is multiplied by 500 and rounded to whole seconds before formatting, e.g. 0.25
        ' gives 125 and the text "2:05".
        Return MillisecondsToString(CDec(CInt(Pace * 500)))

    End Function

    Public Function PaceToString(ByVal Pace As Double, _
                                      ByVal DecimalPlaces As Integer) As String

        ' Leaves the fraction for MillisecondsToString to round: 0.2503 gives 125.15, which at one
        ' place rounds half to even as 125.2 and prints "2:05.2".
        Return MillisecondsToString(CDec(Pace * 500), DecimalPlaces)

    End Function

    ''' <summary>
    ''' All whole minutes stay in intMinutes and TimeSerial carries those over 59 into hours: 3930
    ''' gives 65 minutes and 30 seconds, that is 1:05:30 on a fixed day.
    ''' </summary>
    Public Function SecondstoDate(ByVal Seconds As Integer) As Date

        Dim intHours, intMinutes As Integer
        Dim decMillisecs As Decimal

        decMillisecs = Math.Abs(Seconds Mod 60)
        intMinutes = CInt(CLng((Seconds) - decMillisecs) \ 60)
        intHours = CInt(CLng((Seconds - (intMinutes * 60)) - decMillisecs) \ 3600)

        Return CDate(DateSerial(2000, 1, 1) & " " & TimeSerial(intHours, intMinutes, CInt(decMillisecs)))

    End Function

    ''' <summary>
    ''' Uses only the time of day, ignoring the date: 1:05:30 gives 3930, reversing SecondstoDate
    ''' for values under a day.
    ''' </summary>
    Public Function DatetoSeconds(ByVal ConvertDate As Date) As Integer

        Return CInt((Hour(ConvertDate) * 3600) + (Minute(ConvertDate) * 60) + (Second(ConvertDate)))

    End Function

    ''' <summary>
    ''' Splits its argument as seconds: it rounds to DecimalPlaces, takes off hours and minutes, and
    ''' formats the rest with "00" plus a point and one zero per decimal place. 3930 gives
    ''' "1:05:30"; minutes are zero-padded only when hours are shown, so 125 gives "2:05".
    ''' </summary>
    Public Function MillisecondsToString(ByVal MilliSeconds As Decimal, _
                        Optional ByVal DecimalPlaces As Integer = 0) As String

        Dim decSeconds As Decimal
        Dim intHours, intMinutes As Integer
        Dim decMillisecs, decValue As Decimal
        Dim strRet As String
        Dim intDec As Integer

        decSeconds = Math.Round(MilliSeconds, DecimalPlaces)
        decValue = decSeconds Mod 3600
        intHours = CInt((decSeconds - decValue) / 3600)
        decMillisecs = decValue Mod 60
        intMinutes = CInt((decValue - decMillisecs) / 60)
        intDec = DecimalPlaces

        If DecimalPlaces = 0 Then
            strRet = "00"
        Else
            strRet = "00."
            Do While intDec > 0
                strRet &= "0"
                intDec -= 1
            Loop
        End If

        If intHours > 0 Then

            Return CStr(intHours) & ":" & Format(intMinutes, "00") & _
                ":" & Format(decMillisecs, strRet)

        Else

            Return CStr(intMinutes) & ":" & Format(decMillisecs, strRet)

        End If

    End Function

    ''' <summary>
    ''' Format's percent pattern multiplies by 100, so the value is divided by 100 first: 45 gives
    ''' "45%".
    ''' </summary>
    Public Function PercentToString(ByVal Percent As Integer) As String

        PercentToString = Format(CInt(Percent) / 100, "0%")

    End Function

    ''' <summary>
    ''' Reads the Sport table's Factor for the id; an unknown id returns 0, which zeroes the
    ''' adjusted hours in the training scores.
    ''' </summary>
    Function GetSportFactor(ByVal intSportID As Integer) As Single

        Dim cn As New OleDb.OleDbConnection(db.DBConnectionString), da As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet

        da.SelectCommand = New OleDb.OleDbCommand("SELECT [Factor] FROM Sport WHERE SportID = @SportID ", cn)
        da.SelectCommand.Parameters.Add("SportId", OleDb.OleDbType.Integer).Value = intSportID

        cn.Open()
        da.Fill(ds, "Sports")
        cn.Close()
        cn.Dispose()

        If ds.Tables("Sports").Rows.Count > 0 Then
            Return CSng(ds.Tables("Sports").Rows(0)("Factor"))
        Else
            Return 0
        End If

    End Function

End Class
