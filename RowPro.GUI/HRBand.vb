' Derives a user's maximum and anaerobic-threshold heart rates, and from them the HR, watts and
' pace limits of the training bands AN, AT, UT, LS+, LS and AR. The rates come from one of three
' origins: age (220 minus age), manually entered values, or a stored test row whose splits are
' fitted with a heart-rate-versus-watts regression. Setting UserDOB or the advanced values reruns
' CalculateHRs. Setting TestRowId instead reads the database, adjusts MaxHR through SetMaxHR and
' fits the line in SetPaceCoefficients. The band properties then read the shared max, AT, slope
' and intercept fields, while InRowStrings is a separate mutex-guarded singleton serving fixed
' id/text pairs.
Imports System.Math
Imports RowPro.OleDb
Public Class HRBand
    'Defaults / Fallbacks
    Private gvintUserDOB As Date = #1/1/1950#
    Private gvintTestRowId As Integer = 0
    ''' <summary>
    ''' Zero means not entered. Any positive value makes GetHROrigin report Manual while no test row
    ''' is set.
    ''' </summary>
    Private gvintAdvancedMaxHR As Integer
    Private gvintAdvancedATHR As Integer
    ''' <summary>
    ''' These are the effective max and AT that every band property reads. AT is normally 90% of max
    ''' (180 gives 162), except in Manual origin, where both are copied from the advanced values.
    ''' </summary>
    Private gvintMaxHR As Integer
    Private gvintATHR As Integer

    'Regression Results
    Private gvdblSlope As Double = -1
    ''' <summary>
    ''' The fitted line is HR = slope × watts + intercept. A slope of -1, its initial value, marks
    ''' no usable fit and makes every watts and pace property return 0.
    ''' </summary>
    Private gvdblIntercept As Double

    Private gvintTestType As Integer
    ''' <summary>
    ''' Only the Calculated branch of CalculateHRs fills this, so it stays 0 until a setter runs
    ''' while the origin is Calculated. UserDOB should therefore be set before TestRowId, whose
    ''' tolerance checks and fallbacks read it.
    ''' </summary>
    Private gvintMaxAgeHR As Integer
    'True: Full Conconi
    'False: Only AT, Max

    Public gvboolFullConconi As Boolean = False
    ''' <summary>
    ''' The constructor sets this True. Each TestRowId assignment resets it, and only a regression
    ''' that passes the fit check sets it again.
    ''' </summary>
    Private gvboolValidTest As Boolean = False

    Private formula As New clsFormula

    Public WriteOnly Property UserDOB() As Date
        Set(ByVal Value As Date)
            gvintUserDOB = Value
            ' When the origin is TestRow, CalculateHRs does nothing, so a DOB change then leaves
            ' the rates as they are.
            CalculateHRs()
        End Set
    End Property

    Public Property TestRowId() As Integer
        Get
            Return gvintTestRowId
        End Get
        Set(ByVal Value As Integer)
            gvintTestRowId = Value
            gvboolValidTest = False
            ' With zero, age defaults are set first, and then CalculateHRs at the end may replace
            ' them with calculated or manual values.
            If Value = 0 Then
                'No valid row, using defaults
                gvboolFullConconi = False
                gvintMaxHR = gvintMaxAgeHR
                gvintATHR = CInt(gvintMaxHR * 0.9)
            Else
                Dim TestResultDS As New DataSet
                Dim conn As New RowPro.OleDb.OleDbConnection(db.DBConnectionString)
                Dim da As New OleDbDataAdapter

                ' This must run before the query is built, because the split cutoff uses the
                ' adjusted max. MaxHR 180 keeps only splits below 162, leaving splits at or above
                ' AT out of the fit.
                SetMaxHR()

                da.SelectCommand = New OleDbCommand("SELECT HR, Watts FROM Split WHERE RowId=@id and SplitTypeID=1 and HR < " & CInt(0.9 * gvintMaxHR), conn)
                da.SelectCommand.Parameters.Add("Id", OleDbType.Integer).Value = gvintTestRowId

                conn.Open()
                Try
                    da.Fill(TestResultDS)
                    da.SelectCommand.Parameters.Clear()
                Finally
                    conn.Close()
                    conn.Dispose()
                End Try

                ' Passes the starting row count as NumIntervals, so the recursive fit can tell how
                ' many splits it has dropped.
                SetPaceCoefficients(TestResultDS, TestResultDS.Tables(0).Rows.Count)

                ' A failed fit also discards the test's max HR and falls back to the age value.
                If gvboolValidTest = False Then
                    gvboolFullConconi = False
                    gvintMaxHR = gvintMaxAgeHR
                    gvintATHR = CInt(gvintMaxHR * 0.9)
                End If
            End If

            ' This only has effect when TestRowId is 0. With a row set the origin is TestRow, and
            ' CalculateHRs leaves the values above in place.
            CalculateHRs()
        End Set

    End Property

    Public ReadOnly Property ValidTest() As Boolean
        Get
            Return gvboolValidTest
        End Get
    End Property

    ''' <summary>
    ''' Reads the test's recorded max HR and whether the row's SessionTypeID is 7, which selects
    ''' full-Conconi handling, then sets MaxHR and AT from them.
    ''' </summary>
    Private Sub SetMaxHR()
        Dim conn As New RowPro.OleDb.OleDbConnection(db.DBConnectionString)
        Dim cmd As New RowPro.OleDb.OleDbCommand("SELECT MaxHR FROM RowTestResult Where RowID=@RowId", conn)
        Dim TestHR As Integer

        cmd.Parameters.Clear()
        cmd.Parameters.Add("@RowId", OleDb.OleDbType.Integer).Value = gvintTestRowId
        conn.Open()
        Try
            TestHR = cmd.ExecuteScalar
            cmd.CommandText = "SELECT Cbool(SessionTypeID=7) FROM Row Where RowID=@RowId"
            gvboolFullConconi = cmd.ExecuteScalar
        Finally
            conn.Close()
            conn.Dispose()
        End Try

        ' In a partial test, the test max replaces the age max only within an age-dependent
        ' tolerance. At age 30 with age max 190, a test max from 170 to 210 is accepted; otherwise
        ' gvintMaxHR keeps its previous value.
        If gvboolFullConconi = False Then
            ' DateDiff by year counts calendar-year boundaries crossed, not birthdays, so this age
            ' can be one more than the exact age.
            Dim age As Long = DateDiff(DateInterval.Year, gvintUserDOB, Now)

            Select Case age
                Case Is < 25
                    If Abs(TestHR - gvintMaxAgeHR) <= 25 Then
                        gvintMaxHR = TestHR
                    End If
                Case Is < 35
                    If Abs(TestHR - gvintMaxAgeHR) <= 20 Then
                        gvintMaxHR = TestHR
                    End If
                Case Is < 45
                    If Abs(TestHR - gvintMaxAgeHR) <= 17 Then
                        gvintMaxHR = TestHR
                    End If
                Case Is < 51
                    If Abs(TestHR - gvintMaxAgeHR) <= 15 Then
                        gvintMaxHR = TestHR
                    End If
                Case Else
                    If Abs(TestHR - gvintMaxAgeHR) <= 10 Then
                        gvintMaxHR = TestHR
                    End If
            End Select

            gvintATHR = CInt(gvintMaxHR * 0.9)
        Else
            ' In a full test the test max is raised by 10 below age 40 and by 5 from 40 on, e.g.
            ' 185 at age 45 gives 190 and AT 171.
            Dim age As Long = DateDiff(DateInterval.Year, gvintUserDOB, Now())

            Select Case age
                Case Is < 40
                    gvintMaxHR = TestHR + 10
                Case Else
                    gvintMaxHR = TestHR + 5
            End Select

            gvintATHR = CInt(gvintMaxHR * 0.9)
        End If

    End Sub

    ''' <summary>
    ''' Least-squares fit of HR against watts. It drops the worst-fitting split and refits until the
    ''' fit scores well enough or too few splits remain.
    ''' </summary>
    Private Sub SetPaceCoefficients(ByVal TestDataset As DataSet, ByVal NumIntervals As Integer)

        Dim i As Integer = 0
        Dim SP As Double
        Dim SSE As Double
        Dim SST As Double
        Dim SumWts As Double = 0
        Dim SumWtsSqr As Double
        Dim SumHR As Integer = 0
        Dim SumWtTimesHR As Double = 0
        Dim SumHRSquared As Double = 0
        Dim HighESPLoc As Integer
        Dim HighESP As Double = 0
        Dim ESP As Double
        Dim TestTable As DataRowCollection = TestDataset.Tables(0).Rows

        ' Gives up once more than two splits have been dropped or fewer than three remain.
        ' Starting with 6 splits, it stops when 3 are left.
        If (NumIntervals - 2) > TestTable.Count Or TestTable.Count < 3 Then 'Changed from 4 to 3 because we no longer get 4 stages
            gvdblSlope = -1
            gvdblIntercept = 0
            gvboolValidTest = False
        Else
            'Loop through and calculate SumX, SumXSquared, SumY, SumXTimesY
            For i = 0 To TestTable.Count - 1

                ' SumHR is an Integer, so the HR values are summed as whole numbers.
                SumHR += TestTable.Item(i)("HR")
                SumWts += TestTable.Item(i)("Watts")
                SumWtsSqr += TestTable.Item(i)("Watts") ^ 2
                SumWtTimesHR += TestTable.Item(i)("HR") * TestTable.Item(i)("Watts")
            Next

            'Calculate Linear Regression slope and intercept
            gvdblSlope = (TestTable.Count * SumWtTimesHR - SumHR * SumWts) / (TestTable.Count * SumWtsSqr - SumWts ^ 2)
            ' The slope above is (nΣHW − ΣHΣW)/(nΣW² − (ΣW)²), and the intercept is mean HR minus
            ' slope × mean watts.
            gvdblIntercept = SumHR / TestTable.Count - gvdblSlope * (SumWts / TestTable.Count)

            HighESP = 0
            'Calculate error sums
            For i = 0 To TestTable.Count - 1

                ' Each residual is predicted HR minus recorded HR. The split with the largest
                ' absolute residual is remembered for removal.
                ESP = (TestTable.Item(i)("Watts") * gvdblSlope + gvdblIntercept) - TestTable.Item(i)("HR")

                If Abs(ESP) > HighESP Then
                    HighESPLoc = i
                    HighESP = Abs(ESP)
                End If
                SSE += ESP ^ 2

                SumHRSquared += TestTable.Item(i)("HR") ^ 2
            Next

            ' Total sum of squares of HR about its mean, computed as ΣHR² − (ΣHR)²/n.
            SST = SumHRSquared - SumHR ^ 2 / (TestTable.Count)

            ' Splits that all share the same watts or the same heart rate give no usable fit.
            If SST = 0 Or Double.IsNaN(gvdblSlope) Or Double.IsInfinity(gvdblSlope) Then
                gvdblSlope = -1
                gvdblIntercept = 0
                gvboolValidTest = False
                Exit Sub
            End If

            ' The fit score is 1 − sqrt(SSE/SST). SSE 20 with SST 400 gives 0.776 and passes; SSE
            ' 200 gives 0.293 and triggers a removal.
            SP = 1 - (SSE / SST) ^ 0.5
            If SP < 0.65 Then
                'Test not up to par, remove highest error HR and recalculate
                TestTable.RemoveAt(HighESPLoc)
                ' The row is removed from the shared table and the fit is recalculated on one
                ' split fewer. The outer call keeps the inner call's results.
                SetPaceCoefficients(TestDataset, NumIntervals)
            Else
                gvboolValidTest = True
            End If

        End If

    End Sub

    Default Public ReadOnly Property PercMaxAgeHR(ByVal intPercentage As Integer) As Integer
        Get
            ' This is the default property, so indexing an instance with a percentage gives that
            ' share of the age max. For example, 85 with age max 170 gives 144.5, which CInt
            ' rounds to 144 (half to even).
            Return CInt(gvintMaxAgeHR * (intPercentage / 100))
        End Get
    End Property

    Public Property AdvancedMaxHR() As Integer
        Get
            Return gvintAdvancedMaxHR
        End Get
        Set(ByVal Value As Integer)
            gvintAdvancedMaxHR = Value
            ' Both advanced setters recompute, but they have no effect while a test row is set.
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

#Region "HR Band Ranges"
    '** Band properties: Lower and UpperHR
    Public Enum HROrigin
        Calculated = 1  '  None
        Manual = 2      '  User entered in preferences screen
        TestRow = 3     '  Calculated from last conconi test
    End Enum

    ''' <summary>
    ''' With a full Conconi test, bands are fixed offsets around AT; otherwise they are fractions of
    ''' MaxHR cut to Integer, so MaxHR 180 puts AT at 153 to 171. An unknown band name returns 0.
    ''' </summary>
    Public ReadOnly Property LowerHR(ByVal Band As String) As Integer
        Get
            If gvboolFullConconi = True Then
                Select Case Band
                    Case "AN" : Return gvintATHR + 5
                    Case "AT" : Return gvintATHR - 5
                    Case "UT" : Return gvintATHR - 10
                    Case "LS+" : Return gvintATHR - 20
                    Case "LS" : Return gvintATHR - 30
                    Case "AR" : Return gvintATHR - 50
                End Select
            Else
                Select Case Band
                    Case "AN" : Return gvintMaxHR * 0.95
                    Case "AT" : Return gvintMaxHR * 0.85
                    Case "UT" : Return gvintMaxHR * 0.75
                    Case "LS+" : Return gvintMaxHR * 0.65
                    Case "LS" : Return gvintMaxHR * 0.6
                    Case "AR" : Return gvintMaxHR * 0.5
                End Select
            End If
        End Get
    End Property

    ''' <summary>
    ''' Upper limits pair with LowerHR, and AN always ends at MaxHR. An unknown band name returns 0.
    ''' </summary>
    Public ReadOnly Property UpperHR(ByVal Band As String) As Integer
        Get
            If gvboolFullConconi = True Then
                Select Case Band
                    Case "AN" : Return gvintMaxHR
                    Case "AT" : Return gvintATHR + 5
                    Case "UT" : Return gvintATHR - 5
                    Case "LS+" : Return gvintATHR - 8
                    Case "LS" : Return gvintATHR - 10
                    Case "AR" : Return gvintATHR - 30

                End Select
            Else
                Select Case Band
                    Case "AN" : Return gvintMaxHR
                    Case "AT" : Return gvintMaxHR * 0.95
                    Case "UT" : Return gvintMaxHR * 0.85
                    Case "LS+" : Return gvintMaxHR * 0.8
                    Case "LS" : Return gvintMaxHR * 0.75
                    Case "AR" : Return gvintMaxHR * 0.6
                End Select
            End If
        End Get
    End Property
#End Region

#Region "Pace/Watts Ranges"

    ''' <summary>
    ''' Converts the band's watts to seconds per 500 m using watts = 2.8 / (seconds per metre)³. For
    ''' example, 200 W gives about 120 s, and lower watts give a larger, slower value.
    ''' </summary>
    Public ReadOnly Property LowerPace(ByVal Band As String) As Integer
        Get
            If gvintTestRowId = 0 Or gvdblSlope = -1 Then
                Return 0
            Else
                Dim intWatts As Integer = LowerWatts(Band)
                ' Zero or negative watts, as when the band's HR is below the intercept with a
                ' positive slope, return 0 instead of a pace.
                If intWatts <= 0 Then Return 0
                Return (2.8 / intWatts) ^ (1 / 3) * 500
            End If
        End Get
    End Property

    Public ReadOnly Property UpperPace(ByVal Band As String) As Integer
        Get
            If gvintTestRowId = 0 Or gvdblSlope = -1 Then
                Return 0
            Else
                ' The higher watts of a band give the smaller, faster pace number.
                Dim intWatts As Integer = UpperWatts(Band)
                If intWatts <= 0 Then Return 0
                Return (2.8 / intWatts) ^ (1 / 3) * 500
            End If
        End Get
    End Property

    Public ReadOnly Property LowerWatts(ByVal Band As String) As Integer
        Get
            If gvintTestRowId = 0 Or gvdblSlope = -1 Then
                Return 0
            Else
                ' Inverts the fitted line to watts = (HR − intercept) / slope. Slope 0.25,
                ' intercept 100 and HR 150 give 200 W.
                Return (LowerHR(Band) - gvdblIntercept) / gvdblSlope
            End If
        End Get
    End Property

    Public ReadOnly Property UpperWatts(ByVal Band As String) As Integer
        Get
            If gvintTestRowId = 0 Or gvdblSlope = -1 Then
                Return 0
            Else
                Return (UpperHR(Band) - gvdblIntercept) / gvdblSlope
            End If
        End Get
    End Property
#End Region

    ''' <summary>
    ''' A set test row outranks manual values. Manual needs a positive advanced value and no test
    ''' row; with neither, the origin is Calculated.
    ''' </summary>
    Public Function GetHROrigin() As HROrigin
        If gvintAdvancedMaxHR = 0 And gvintAdvancedATHR = 0 Then
            If gvintTestRowId = 0 Then
                Return HROrigin.Calculated
            End If
        End If

        If (gvintAdvancedMaxHR > 0 Or gvintAdvancedATHR > 0) And gvintTestRowId = 0 Then
            Return HROrigin.Manual
        End If

        Return HROrigin.TestRow
    End Function

    Public Function GetHROriginDescription() As String
        Select Case GetHROrigin()
            Case HROrigin.Calculated : Return ml_string(15, "Age Based Defaults") '  None
            Case HROrigin.Manual : Return ml_string(985, "User Entered") '  User entered in preferences screen
            Case HROrigin.TestRow : Return ml_string(986, "Conconi Test") '  Calculated from last conconi test
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Uses the same 220-minus-age rule as CalculateHRs, whatever the current origin.
    ''' </summary>
    Public Function GetDefaultMaxHR() As Integer
        Dim iMaxHR As Integer = (220 - formula.GetAge(gvintUserDOB))

        Return iMaxHR
    End Function

    Public Function GetDefaultATHR() As Integer
        Dim iMaxHR As Integer = (220 - formula.GetAge(gvintUserDOB))
        Dim iATHR As Integer = CInt(iMaxHR * 0.9)

        Return iATHR
    End Function

    ''' <summary>
    ''' Calculated recomputes the age max and a 90% AT. Manual copies the entered values and treats
    ''' a missing max (0) as full Conconi, so bands use AT offsets. TestRow keeps what TestRowId
    ''' set.
    ''' </summary>
    Private Sub CalculateHRs()
        Select Case GetHROrigin()
            Case HROrigin.Calculated
                gvintMaxAgeHR = (220 - formula.GetAge(gvintUserDOB))
                gvintMaxHR = gvintMaxAgeHR
                gvintATHR = CInt(gvintMaxHR * 0.9)
                gvboolFullConconi = False

            Case HROrigin.Manual
                gvintMaxHR = gvintAdvancedMaxHR
                gvintATHR = gvintAdvancedATHR
                gvboolFullConconi = (gvintAdvancedMaxHR = 0)

            Case HROrigin.TestRow
                'Do nothing, setting the testrow handles everything
        End Select


    End Sub

    Public Sub New()
        gvintTestRowId = 0
        ' ValidTest reports True until a test row is assigned.
        gvboolValidTest = True


    End Sub
End Class

Public Class InRowStrings
    Private Shared _inrowstrings As InRowStrings
    Private Shared _mu As New Threading.Mutex

    ''' <summary>
    ''' Shared by all callers. A Collection returned earlier is this same object and is cleared and
    ''' refilled by every later GetStringPairs call.
    ''' </summary>
    Private Shared colStringPair As New Collection

    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As InRowStrings

        ' The mutex makes the lazy creation happen once even when threads call at the same time.
        _mu.WaitOne()
        Try
            If _inrowstrings Is Nothing Then
                _inrowstrings = New InRowStrings
            End If
        Finally
            _mu.ReleaseMutex()
        End Try
        Return _inrowstrings
    End Function

    ''' <summary>
    ''' Each call clears the shared collection and fills it with the five pairs.
    ''' </summary>
    Public Function GetStringPairs() As Collection
        colStringPair.Clear()
        AddStringPair(1, "Here is some text")
        AddStringPair(2, "Here is some more text")
        AddStringPair(3, "Here is some small text")
        AddStringPair(4, "Here is some large text")
        AddStringPair(5, "Here is some")
        Return colStringPair
    End Function

    Public Structure StringPair
        Dim ID As Integer
        Dim Value As String
    End Structure

    Private Sub AddStringPair(ByVal ID As Integer, ByVal Value As String)
        Dim sp As New StringPair
        sp.ID = ID
        sp.Value = Value
        ' Added without a key, so pairs are read by position from 1. Being a structure, each pair
        ' is stored as a boxed copy.
        colStringPair.Add(sp)
    End Sub

End Class
