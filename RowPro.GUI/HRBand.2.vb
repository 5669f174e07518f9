' Derives a rower's maximum heart rate, threshold heart rate and the training bands built on them,
' and when a test row is chosen, the matching watts and pace for each band. Setting the date of
' birth, the advanced values or the test row id stores the value and recalculates. Choosing a test
' row reads its maximum HR and session type, then fits a straight line of HR against watts from
' that row's splits. The band properties read the resulting MaxHR, ATHR, slope and intercept. Set
' the date of birth before the test row, because only the Calculated and Manual origins recompute
' on a later date change.
Imports System.Data
Imports System.Data.OleDb

Public Class HRBand
    Private gvintUserDOB As Date = DateSerial(1950, 1, 1)
    Public WriteOnly Property UserDOB() As Date
        Set(ByVal Value As Date)
            gvintUserDOB = Value
            CalculateHRs()
        End Set
    End Property


    Private gvintTestRowId As Integer = 0
    Public Property TestRowId() As Integer
        Get
            Return gvintTestRowId
        End Get
        Set(ByVal Value As Integer)
            gvintTestRowId = Value
            gvboolValidTest = False

            ' A zero id falls back to the stored age-based maximum and 90% of it as the threshold.
            If Value = 0 Then
                GvboolFullConconi = False
                gvintMaxHR = gvintMaxAgeHR
                gvintATHR = gvintMaxHR * 0.9
            Else
                Dim dsSplits As New DataSet
                Dim dadSplits As OleDbDataAdapter
                Dim dbcSplits As New OleDbConnection(DBConnectionString)
                dadSplits = New OleDbDataAdapter
                SetMaxHR()
                ' Only splits of type 1 below 90% of MaxHR are fitted, e.g. MaxHR 190 keeps splits
                ' under 171. OleDb binds parameters by position, so the "Id" name need not match
                ' "@id".
                dadSplits.SelectCommand = New OleDbCommand("SELECT HR, Watts FROM Split WHERE RowId=@id and SplitTypeID=" & 1 & " and HR < " & CInt(0.9 * gvintMaxHR), dbcSplits)
                dadSplits.SelectCommand.Parameters.Add("Id", OleDbType.Integer).Value = gvintTestRowId
                Try
                    dbcSplits.Open()
                    dadSplits.Fill(dsSplits)
                    dadSplits.SelectCommand.Parameters.Clear()
                Finally
                    dbcSplits.Close()
                    dbcSplits.Dispose()
                End Try
                ' The starting row count is passed as the reference; the recursive fit may drop at
                ' most two rows before the test is treated as invalid.
                SetPaceCoefficients(dsSplits, dsSplits.Tables(0).Rows.Count)
                If Not gvboolValidTest Then
                    GvboolFullConconi = False
                    gvintMaxHR = gvintMaxAgeHR
                    gvintATHR = gvintMaxHR * 0.9
                End If
            End If

            ' For a non-zero id the origin is TestRow, so this call changes nothing and the test
            ' values stand.
            CalculateHRs()
        End Set
    End Property

    Private gvintAdvancedMaxHR As Integer
    Private gvintAdvancedATHR As Integer

    Private gvintMaxHR As Integer
    Private gvintATHR As Integer

    Private gvboolValidTest As Boolean = False
    Public ReadOnly Property ValidTest() As Boolean
        Get
            Return gvboolValidTest
        End Get
    End Property

    ''' <summary>
    ''' -1 marks "no usable fit"; the watts and pace properties return 0 while it holds.
    ''' </summary>
    Private gvdblSlope As Double = -1
    Private gvdblIntercept As Double
    Private gvintTestType As Integer

    Private Sub SetMaxHR()
        '/// Get MaxHR from RowTestResult
        Dim cmdRowTestResult As OleDbCommand
        Dim intMaxHR As Integer

        Dim dbcRowTestResult As New OleDbConnection(DBConnectionString)
        cmdRowTestResult = New OleDbCommand("SELECT MaxHR FROM RowTestResult Where RowID=@RowId", dbcRowTestResult)
        cmdRowTestResult.Parameters.Clear()
        cmdRowTestResult.Parameters.Add("@RowId", OleDbType.Numeric).Value = gvintTestRowId
        Try
            dbcRowTestResult.Open()
            intMaxHR = cmdRowTestResult.ExecuteScalar
            ' Reuses the open command and its RowId parameter; the result is True when the row's
            ' session type is 7.
            cmdRowTestResult.CommandText = "SELECT Cbool(SessionTypeID=7) FROM Row Where RowID=@RowId"
            gvboolFullConconi = cmdRowTestResult.ExecuteScalar
        Finally
            dbcRowTestResult.Close()
            dbcRowTestResult.Dispose()
        End Try


        'to account for faulty line in recording splits for a test,
        'then, if it is not a full conconi, verify the maxHR is within
        'the allowed deviation for the age of the age based max HR.
        If Not GvboolFullConconi Then

            Dim intDeviation As Integer
            ' DateDiff by year counts calendar-year boundaries crossed, not completed years.
            Dim Age As Long = DateDiff(DateInterval.Year, gvintUserDOB, Now)
            If Age < 25 Then
                intDeviation = 25
            ElseIf Age < 35 Then
                intDeviation = 20
            ElseIf Age < 45 Then
                intDeviation = 17
            ElseIf Age < 51 Then
                intDeviation = 15
            Else
                intDeviation = 10
            End If
            ' Example: age 30 gives deviation 20; with an age-based maximum of 190, a recorded 205
            ' differs by 15 and is accepted, while 215 is ignored and the previous gvintMaxHR
            ' stays.
            If Math.Abs(intMaxHR - gvintMaxAgeHR) <= intDeviation Then
                gvintMaxHR = intMaxHR
            End If
            gvintATHR = gvintMaxHR * 0.9
        Else
            Dim Age As Long = DateDiff(DateInterval.Year, gvintUserDOB, Now)
            ' Full Conconi: the recorded maximum is raised by 10 under age 40, otherwise by 5,
            ' e.g. 185 at age 45 becomes 190 and ATHR becomes 171.
            If Age < 40 Then
                GvintMaxHR = intMaxHR + 10
            Else
                GvintMaxHR = intMaxHR + 5
            End If
            gvintATHR = gvintMaxHR * 0.9
        End If

    End Sub

    ''' <summary>
    ''' Also written as GvboolFullConconi; Visual Basic names are case-insensitive, so both refer to
    ''' this one public field.
    ''' </summary>
    Public gvboolFullConconi As Boolean = False

    Private Sub SetPaceCoefficients(ByVal TestDataset As DataSet, ByVal NumIntervals As Integer)
        Dim dblDiffCalcObs As Double
        Dim dblDeviation As Double
        Dim dblSumSquaredDeviations As Double
        Dim dblVariance As Double
        Dim i As Integer = 0
        Dim intHRSum As Integer
        Dim dblWattsSum As Double
        Dim dblProductWattsHRSum As Double
        Dim dblSumSquareWatts As Double
        Dim dblSumSquareHR As Double
        Dim intPointIgnored As Integer


        '/// Test is only valid if all intervals between 5 and 8 minutes
        '/// are accounted for and there are at least 5 within the test
        Dim rwcIntervals As DataRowCollection = TestDataset.Tables(0).Rows

        ' Invalid when fewer than three rows remain or more than two were removed, e.g. starting
        ' with 8 rows, 6 are still accepted but 5 are not.
        If (NumIntervals - 2 > rwcIntervals.Count) Or (rwcIntervals.Count < 3) Then
            gvdblSlope = -1
            gvdblIntercept = 0
            gvboolValidTest = False
            Exit Sub
        End If

        '/// Calculate Sum, SumSquare and SumProduct of Watts and HR
        For i = 0 To rwcIntervals.Count - 1
            intHRSum += rwcIntervals(i).Item("HR")
            dblWattsSum += rwcIntervals(i).Item("Watts")
            dblSumSquareWatts += rwcIntervals(i)("Watts") ^ 2
            dblProductWattsHRSum += rwcIntervals(i)("HR") * rwcIntervals(i)("Watts")
        Next

        ' Least-squares slope: (n·ΣWH − ΣH·ΣW) / (n·ΣW² − (ΣW)²); the intercept below is mean HR
        ' minus slope times mean watts.
        gvdblSlope = ((rwcIntervals.Count * dblProductWattsHRSum) - (intHRSum * dblWattsSum)) / ((rwcIntervals.Count * dblSumSquareWatts) - (dblWattsSum ^ 2))
        gvdblIntercept = (intHRSum / rwcIntervals.Count()) - (gvdblSlope * (dblWattsSum / rwcIntervals.Count))

        '/// Calculate R, find most miscalculated point and see if R is sufficient
        dblDeviation = 0

        '/// Get Sum of Squares and Estimated sum of squares
        '/// if R < threshhold then remove point with most difference
        '/// and retry function
        For i = 0 To rwcIntervals.Count - 1
            ' The residual is predicted HR minus observed HR; the row with the largest absolute
            ' residual is kept as the one to drop if the fit is poor.
            dblDiffCalcObs = ((rwcIntervals(i)("Watts") * gvdblSlope) + gvdblIntercept) - rwcIntervals(i)("HR")
            If Math.Abs(dblDiffCalcObs) > dblDeviation Then
                intPointIgnored = i
                dblDeviation = Math.Abs(dblDiffCalcObs)
            End If

            dblSumSquaredDeviations += dblDiffCalcObs ^ 2
            dblSumSquareHR += rwcIntervals(i)("HR") ^ 2
        Next

        ' Total sum of squares of HR about its mean; zero when every HR is equal, which leaves no
        ' spread to fit.
        dblVariance = dblSumSquareHR - (intHRSum ^ 2 / rwcIntervals.Count)

        If dblVariance = 0 Or Double.IsNaN(gvdblSlope) Or Double.IsInfinity(gvdblSlope) Then
            gvdblSlope = -1
            gvdblIntercept = 0
            gvboolValidTest = False
            Exit Sub
        End If

        ' The fit score is 1 minus the square root of residual over total sum of squares. Below
        ' 0.65 the worst row is deleted from the DataSet table itself and the fit repeats until it
        ' passes or the count check above rejects it.
        If 1 - (dblSumSquaredDeviations / dblVariance) ^ 0.5 < 0.65 Then
            rwcIntervals.RemoveAt(intPointIgnored)
            SetPaceCoefficients(TestDataset, NumIntervals)
        Else
            gvboolValidTest = True
        End If

    End Sub

    Default Public ReadOnly Property PercMaxAgeHR(ByVal intPercentage As Integer) As Integer
        Get
            ' The division gives a Double before the Integer result is rounded, e.g. 80 with an
            ' age-based 180 returns 144.
            Return gvintMaxAgeHR * (intPercentage / 100)
        End Get
    End Property

    Public Property AdvancedMaxHR() As Integer
        Get
            Return gvintAdvancedMaxHR
        End Get
        Set(ByVal Value As Integer)
            gvintAdvancedMaxHR = Value
            CalculateHRs()
        End Set
    End Property

    Public Property AdvancedATHR() As Integer
        Get
            Return gvintAdvancedATHR
        End Get
        Set(ByVal Value As Integer)
            gvintAdvancedATHR = Value
            CalculateHRs()
        End Set
    End Property

    Public ReadOnly Property MaxHR() As Integer
        Get
            Return gvintMaxHR
        End Get
    End Property

    Public ReadOnly Property ATHR() As Integer
        Get
            Return gvintATHR
        End Get
    End Property

    Public ReadOnly Property LowerHR(ByVal Band As String) As Integer
        Get
            ' Full Conconi bands are fixed offsets from ATHR, e.g. ATHR 162 gives AT 157–167.
            ' Otherwise they are fractions of MaxHR, e.g. AT at MaxHR 180 is 153–171. An unknown
            ' band returns 0, the Integer default.
            If gvboolFullConconi Then
                Select Case Band
                    Case "AN" '/// Anaerobic
                        Return gvintATHR + 5
                    Case "AT" '/// Anaerobic Threshhold
                        Return gvintATHR - 5
                    Case "UT"
                        Return gvintATHR - 10
                    Case "LS+"
                        Return gvintATHR - 20
                    Case "LS"
                        Return gvintATHR - 30
                    Case "AR" '/// Active Rest
                        Return gvintATHR - 50
                End Select
            Else
                Select Case Band
                    Case "AN"
                        Return gvintMaxHR * 0.95
                    Case "AT"
                        Return gvintMaxHR * 0.85
                    Case "UT"
                        Return gvintMaxHR * 0.75
                    Case "LS+"
                        Return gvintMaxHR * 0.65
                    Case "LS"
                        Return gvintMaxHR * 0.6
                    Case "AR"
                        Return gvintMaxHR * 0.5
                End Select
            End If
        End Get
    End Property

    Public ReadOnly Property UpperHR(ByVal Band As String) As Integer
        Get
            If GvboolFullConconi Then
                Select Case Band
                    Case "AN" '/// Anaerobic
                        Return gvintMaxHR
                    Case "AT" '/// Anaerobic Threshhold
                        Return gvintATHR + 5
                    Case "UT"
                        Return gvintATHR - 5
                    Case "LS+"
                        Return gvintATHR - 8
                    Case "LS"
                        Return gvintATHR - 10
                    Case "AR" '/// Active Rest
                        Return gvintATHR - 30
                End Select
            Else
                Select Case Band
                    Case "AN"
                        Return gvintMaxHR
                    Case "AT"
                        Return gvintMaxHR * 0.95
                    Case "UT"
                        Return gvintMaxHR * 0.85
                    Case "LS+"
                        Return gvintMaxHR * 0.8
                    Case "LS"
                        Return gvintMaxHR * 0.75
                    Case "AR"
                        Return gvintMaxHR * 0.6
                End Select
            End If
        End Get
    End Property

    Public ReadOnly Property LowerPace(ByVal Band As String) As Integer
        Get
            If gvintTestRowId = 0 Or gvdblSlope = -1 Or LowerWatts(Band) <= 0 Then Return 0
            ' Solves watts = 2.8 / (p / 500)^3 for p, e.g. 280 watts gives about 107.7, rounded to
            ' 108.
            Return (((2.8 / LowerWatts(Band)) ^ (1 / 3)) * 500)
        End Get
    End Property

    Public ReadOnly Property UpperPace(ByVal Band As String) As Integer
        Get
            If gvintTestRowId = 0 Or gvdblSlope = -1 Or UpperWatts(Band) <= 0 Then Return 0
            Return (((2.8 / UpperWatts(Band)) ^ (1 / 3)) * 500)
        End Get
    End Property

    Public ReadOnly Property LowerWatts(ByVal Band As String) As Integer
        Get
            If gvintTestRowId = 0 Or gvdblSlope = -1 Then Return 0
            ' Inverts HR = slope · watts + intercept, e.g. slope 0.25, intercept 100 and HR 153
            ' give 212 watts.
            Return (LowerHR(Band) - gvdblIntercept) / gvdblSlope
        End Get
    End Property

    Public ReadOnly Property UpperWatts(ByVal Band As String) As Integer
        Get
            If gvintTestRowId = 0 Or gvdblSlope = -1 Then Return 0
            Return (UpperHR(Band) - gvdblIntercept) / gvdblSlope
        End Get
    End Property

    Enum HROrigin
        Calculated = 1
        Manual = 2
        TestRow = 3
    End Enum
    Public Function GetHROrigin() As HROrigin
        ' Any non-zero test row id gives TestRow whatever the advanced values; Manual requires a
        ' positive advanced value and no test row.
        If gvintAdvancedMaxHR = 0 AndAlso gvintAdvancedATHR = 0 And gvintTestRowId = 0 Then
            Return HROrigin.Calculated
        ElseIf (gvintAdvancedMaxHR > 0 Or gvintAdvancedATHR > 0) And gvintTestRowId = 0 Then
            Return HROrigin.Manual
        Else
            Return HROrigin.TestRow
        End If
    End Function

    Public Function GetHROriginDescription() As String
        Select Case GetHROrigin()
            Case HROrigin.Calculated
                Return "Age Based Defaults"
            Case HROrigin.Manual
                Return "User Entered"
            Case HROrigin.TestRow
                Return "Conconi Test"
        End Select
    End Function

    Public Function GetDefaultMaxHR() As Integer
        ' Age-based maximum is 220 minus the age given by formula, and the default threshold is
        ' 90% of it, e.g. age 40 gives 180 and 162.
        Return 220 - formula.GetAge(gvintUserDOB)
    End Function

    Public Function GetDefaultATHR() As Integer
        Dim intMaxHR As Integer = 220 - formula.GetAge(gvintUserDOB)
        Return intMaxHR * 0.9
    End Function

    Private Sub CalculateHRs()
        Select Case GetHROrigin()
            Case HRBand.HROrigin.Calculated
                gvintMaxAgeHR = 220 - formula.GetAge(gvintUserDOB)
                gvintMaxHR = gvintMaxAgeHR
                gvintATHR = gvintMaxHR * 0.9
                GvboolFullConconi = False
            Case HRBand.HROrigin.Manual
                gvintMaxHR = gvintAdvancedMaxHR
                gvintATHR = gvintAdvancedATHR
                ' A zero advanced maximum with a threshold set switches the bands to the
                ' ATHR-offset mode.
                If gvintAdvancedMaxHR = 0 Then
                    'this is to allow a user to edit Threshold Heart Rates 
                    'on a completed conconi
                    GvboolFullConconi = True
                Else
                    GvboolFullConconi = False
                End If
            Case HRBand.HROrigin.TestRow
                'not yet supported functionality
        End Select
    End Sub

    Private gvintMaxAgeHR As Integer
    Dim formula As New clsFormula()

    Public Sub New()
        gvintTestRowId = 0
        ' With no test row, ValidTest starts True; choosing a test row resets it before fitting.
        gvboolValidTest = True
    End Sub
End Class
