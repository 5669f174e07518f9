' Holds the settings of one rowing session (user, row record, session definition, event type,
' duration, warm-up and warm-down) and moves them to and from the database through OleDb. It
' builds what the rowing engine plays: warm-up and warm-down SessionM objects, lane rower data, 3D
' or 2D graphics with a course and a camera director, pace boat splits, and segment targets. When
' a session is finished, SaveRow walks the played playlist and writes splits, split targets,
' strokes and row totals, and CleanUpRowingLog then removes an empty row along with any child
' records left without a row. Order matters: RowID must be set and the Row created before splits
' or strokes refer to it, EventType should be set before WarmUp or WarmDown because their setters
' validate against it, and the SessionType setter queries defaults for the current UserID. Several
' methods read or write through clsSession rather than Me, so part of the state they use belongs
' to that object, not to the instance running the method.
Option Strict Off
Option Explicit On

Imports System.Data
Imports RowPro.OleDb
Imports Rowpro.Database
Imports Rowpro.Realtime.Interop

Imports Atalasoft.ImgX6Net

''' <summary>
''' Marked Serializable, so binary serialization of an instance also walks every field, including
''' the clsField, SessionM and BoatDisplayList references; each of those types has to be
''' serializable as well, or serialization throws.
''' </summary>
<Serializable()> Public Class clsSessionA

#Region "Models"
    ''' <summary>
    ''' Values start at 1, so a field of this type that has never been assigned holds 0, which
    ''' matches no member.
    ''' </summary>
    Enum conStartType
        Workout = 1
        Choice = 2
        Race = 3
    End Enum
    ''' <summary>
    ''' Scheduled is the first member and has value 0, so it is both the enum default and the
    ''' explicit initial value of objSessionRaceType.
    ''' </summary>
    Enum RaceType
        Scheduled
        Quick
    End Enum

    ''' <summary>
    ''' The values are explicit and include negatives, so any code that stores or compares them
    ''' depends on these numbers and not on declaration order.
    ''' </summary>
    Enum LogType
        GuestLog = -2
        CompetitorLog = 0
        UserLog = 1
        RaceLog = -1
    End Enum
#End Region

#Region "Declarations"
    ''' <summary>
    ''' Written only through the UserID property in normal use, because that setter also pushes the
    ''' id to clsUser.
    ''' </summary>
    Private intUserID As Integer
    Private intRowID As Integer
    Private intSessionID As Integer
    Private intTrainingPlanSessionID As Integer
    ''' <summary>
    ''' Feeds the SessionOrigin lookup in OriginTitle, the SessionOriginID column written by
    ''' CreateRow, CreateRace and CreateRaceRow, and the choice of camera director in Get3DGraphic.
    ''' </summary>
    Private intOrigin As SessionOrigin
    ''' <summary>
    ''' Acts as a cache that OriginTitle overwrites on every read, so it never holds more than the
    ''' last query result.
    ''' </summary>
    Private strOriginTitle As String
    Private intSessionType As Integer
    Private intStartType As conStartType
    Private intSessionGraphic As Integer
    ''' <summary>
    ''' Compared against conEventType members throughout; the notes in the EventType getter list the
    ''' numeric meanings, and UpdateUserWarmUp and UpdateUserWarmDown test the raw values 1 and 2.
    ''' </summary>
    Private intEventType As Integer
    Private strEventUnit As String
    Private strFormat As String
    ''' <summary>
    ''' Scratch value shared by Get3DGraphic, Get2DGraphic and GetCoachingClinicGraphic; each call
    ''' overwrites it before building its texture path, so it has no meaning between calls.
    ''' </summary>
    Private strResText As String
    ''' <summary>
    ''' Refreshed from the SessionType table on every read of IntervalType and never read directly
    ''' elsewhere in the class.
    ''' </summary>
    Private intIntervalType As Integer
    Private intDuration As Integer
    Private intWarmUp As Integer
    Private intWarmDown As Integer
    ''' <summary>
    ''' Created once per instance; the read-only Field property hands out this same reference, so
    ''' callers change it in place rather than replacing it.
    ''' </summary>
    Private objField As New clsField
    Private blnIncludesStops As Boolean = False

    Private intTPSessionRowID As Integer
    ''' <summary>
    ''' Holds the session built by the last call to SetUpWarmUp or SetUpWarmDown; RunWarmUp and
    ''' RunWarmDown start whatever it holds, so a setup call must come first or they hit a Nothing
    ''' reference.
    ''' </summary>
    Private objWarmUpDownSession As SessionM
    Private intWarmUpDn As Integer

    Private objSessionRaceType As RaceType = RaceType.Scheduled
    ''' <summary>
    ''' Declared with Dim, which at class level makes it Private; the BoatDisplayList property can
    ''' swap it for another list.
    ''' </summary>
    Dim objBoatDisplayList As New BoatDisplayList
#End Region
#Region "Properties"
    ''' <summary>
    ''' Reading is a plain field read, but assigning also calls clsUser.SetCurrentUser, so setting a
    ''' user here changes that shared user state as well.
    ''' </summary>
    Public Property UserID() As Integer
        Get
            Return intUserID
        End Get
        Set(ByVal Value As Integer)
            intUserID = Value
            clsUser.SetCurrentUser(Value)
        End Set
    End Property
    Public Property RowID() As Integer
        Get
            Return intRowID

        End Get
        Set(ByVal Value As Integer)
            intRowID = Value
        End Set
    End Property
    Public Property SessionID() As Integer
        Get
            Return intSessionID
        End Get
        Set(ByVal Value As Integer)
            intSessionID = Value
        End Set
    End Property
    Public Property TrainingPlanSessionID() As Integer
        Get
            Return intTrainingPlanSessionID

        End Get
        Set(ByVal Value As Integer)
            intTrainingPlanSessionID = Value
        End Set
    End Property
    ''' <summary>
    ''' Friend, so only code in the same assembly can set the origin, although its numeric value
    ''' ends up in SQL text and in database columns.
    ''' </summary>
    Friend Property Origin() As SessionOrigin
        Get
            Return intOrigin

        End Get
        Set(ByVal Value As SessionOrigin)
            intOrigin = Value
        End Set
    End Property
    Public Property SessionRaceType As RaceType
        Get
            Return objSessionRaceType
        End Get
        Set(ByVal Value As RaceType)
            objSessionRaceType = Value
        End Set
    End Property
    ''' <summary>
    ''' Runs a query each time it is read, building the SQL by joining the numeric Origin value onto
    ''' the text, and keeps the last result in strOriginTitle.
    ''' </summary>
    Public ReadOnly Property OriginTitle() As String
        Get
            strOriginTitle = db.GetString("SELECT Title FROM SessionOrigin WHERE SessionOriginID = " & Origin)
            Return strOriginTitle
        End Get
    End Property
    ''' <summary>
    ''' Setting a session type also calls GetSplits, which opens a database connection and queries
    ''' UserSessionDefaults for the current UserID; the split count it returns is thrown away, so
    ''' the assignment needs the database to be reachable.
    ''' </summary>
    Public Property SessionType() As Integer
        Get
            Return intSessionType
        End Get
        Set(ByVal Value As Integer)
            intSessionType = Value
            GetSplits()
        End Set
    End Property
    Public Property StartType() As clsSessionA.conStartType
        Get
            Return intStartType
        End Get
        Set(ByVal Value As clsSessionA.conStartType)
            intStartType = Value
        End Set
    End Property
    Public Property SessionGraphic() As Integer
        Get
            Return intSessionGraphic
        End Get
        Set(ByVal Value As Integer)
            intSessionGraphic = Value
        End Set

    End Property
    Public Property EventType() As Integer
        Get
            Return intEventType
            '3 = km session
            '2 = time based workout
            '1 = distance based workout
        End Get
        Set(ByVal Value As Integer)
            intEventType = Value
        End Set
    End Property
    ''' <summary>
    ''' Distance and JustRow both report meters and Time reports minutes and seconds; any other
    ''' event type, including 0 from GetEventType when no session row is found, gives an empty
    ''' string.
    ''' </summary>
    Public ReadOnly Property EventUnit() As String
        Get
            Select Case EventType
                Case conEventType.Distance, conEventType.JustRow
                    Return "(meters)"
                Case conEventType.Time
                    Return "(mm:ss)"
                Case Else
                    Return ""
            End Select
        End Get
    End Property
    Public Property Format() As String
        Get
            Return strFormat
        End Get
        Set(ByVal Value As String)
            strFormat = Value
        End Set
    End Property
    ''' <summary>
    ''' Unlike EventUnit, JustRow falls into the Case Else branch here and yields an empty string.
    ''' </summary>
    Public ReadOnly Property EventUnitName() As String
        Get
            Select Case EventType
                Case conEventType.Distance
                    'distance workout
                    Return "meter"
                Case conEventType.Time
                    'time workout
                    Return "minute"
                Case Else
                    Return ""
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Each read runs a query against SessionType for the current SessionType value, so callers
    ''' that test it inside a loop, as SaveRow does for every segment, pay for one query per read.
    ''' </summary>
    Public ReadOnly Property IntervalType() As Integer
        Get
            intIntervalType = db.GetInteger("SELECT IntervalTypeID FROM SessionType WHERE SessionTypeID = " & SessionType)
            Return intIntervalType

        End Get
    End Property
    Public Property Duration() As Integer
        Get
            Return intDuration

        End Get
        Set(ByVal Value As Integer)
            intDuration = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter passes the field itself ByRef to ValidateWarmUpDn, so the stored value can be
    ''' raised after assignment: with a distance event, assigning 40 leaves 100 in the field.
    ''' </summary>
    Public Property WarmUp() As Integer
        Get
            Return intWarmUp
        End Get
        Set(ByVal Value As Integer)
            intWarmUp = Value
            ' Validation uses the EventType in place at the moment of assignment, so setting
            ' WarmUp before EventType checks it against the previous event type.
            ValidateWarmUpDn(intWarmUp, EventType)
        End Set
    End Property
    Public Property WarmDown() As Integer
        Get
            Return intWarmDown

        End Get
        Set(ByVal Value As Integer)
            intWarmDown = Value
            ' Same rule as WarmUp: for a non-time event a value from 1 to 99 becomes 100, while 0
            ' and values of 100 or more are kept.
            ValidateWarmUpDn(intWarmDown, EventType)
        End Set
    End Property
    Public Property IncludesStops() As Boolean
        Get
            Return blnIncludesStops
        End Get
        Set(ByVal Value As Boolean)
            blnIncludesStops = Value
        End Set

    End Property
    Public Property TPSessionRowID() As Integer
        Get
            Return intTPSessionRowID

        End Get
        Set(ByVal Value As Integer)
            intTPSessionRowID = Value
        End Set
    End Property
    Public ReadOnly Property Field() As clsField
        Get
            Return objField
        End Get
    End Property

    Public Property BoatDisplayList() As BoatDisplayList
        Get
            Return objBoatDisplayList
        End Get
        Set(ByVal Value As BoatDisplayList)
            objBoatDisplayList = Value
        End Set
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' Only reads the next free key from the Row table through db.GetNextID and keeps it in RowID;
    ''' nothing is inserted here, and CreateRow and SaveRow later use this value as the row key.
    ''' </summary>
    Public Sub GetNextRowID()
        RowID = db.GetNextID("Row", "RowID")
    End Sub
    ''' <summary>
    ''' Reads the first UserSessionDefaults row for UserID and derives a number from its SplitType.
    ''' With SplitType 0, distance and time events give Duration \ SplitNo. With SplitType 1,
    ''' blnDefault chooses that same division, and otherwise the raw SplitDistance or SplitTime
    ''' column. Any other SplitType, any other event type or a missing row gives 0. Example:
    ''' Duration 2000 and SplitNo 3 give 666, because \ truncates.
    ''' </summary>
    Public Function GetSplits(Optional ByVal blnDefault As Boolean = False) As Integer
        Dim conUserSessionDefaults As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim daoUserSessionDefaults As New OleDb.OleDbDataAdapter
        Dim dstExists As New DataSet
        Dim TotalSplits As Integer

        ' The SQL placeholder is @UserID while the parameter is added as UserId; OleDb binds
        ' parameters by position, so only the order of Add calls relative to the placeholders
        ' matters.
        daoUserSessionDefaults.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM UserSessionDefaults WHERE UserId = @UserID", conUserSessionDefaults)
        daoUserSessionDefaults.SelectCommand.Parameters.Add("UserId", OleDb.OleDbType.Integer).Value = UserID
        ' The connection is opened just for the Fill and disposed straight after; the DataSet is
        ' disconnected, so the code below reads it with no open connection.
        conUserSessionDefaults.Open()
        daoUserSessionDefaults.Fill(dstExists, "UserSessionDefault")
        conUserSessionDefaults.Close()
        conUserSessionDefaults.Dispose()

        If dstExists.Tables("UserSessionDefault").Rows.Count > 0 Then
            ' With Option Strict Off the column value is compared late-bound against the integer
            ' cases, so a SplitType stored as another numeric type still matches 0 or 1.
            Select Case dstExists.Tables("UserSessionDefault").Rows(0).Item("SplitType")
                Case 0
                    Select Case EventType
                        Case conEventType.Distance, conEventType.Time
                            ' Integer division by SplitNo: a SplitNo of 0 makes the \ operator
                            ' throw DivideByZeroException, and a null SplitNo fails its
                            ' conversion.
                            TotalSplits = Duration \ dstExists.Tables("UserSessionDefault").Rows(0).Item("SplitNo")
                        Case Else
                            TotalSplits = 0
                    End Select

                ' In this branch blnDefault is the only thing that separates the computed figure
                ' from the stored SplitDistance or SplitTime value.
                Case 1
                    Select Case EventType
                        Case conEventType.Distance
                            If blnDefault Then
                                TotalSplits = Duration \ dstExists.Tables("UserSessionDefault").Rows(0).Item("SplitNo")
                            Else
                                TotalSplits = dstExists.Tables("UserSessionDefault").Rows(0).Item("SplitDistance")
                            End If

                        Case conEventType.Time
                            If blnDefault Then
                                TotalSplits = Duration \ dstExists.Tables("UserSessionDefault").Rows(0).Item("SplitNo")
                            Else
                                TotalSplits = dstExists.Tables("UserSessionDefault").Rows(0).Item("SplitTime")
                            End If
                        Case Else
                            TotalSplits = 0
                    End Select
            End Select
        Else
            ' No defaults row for the user means 0, so callers see the same result as for an
            ' unsupported split type.
            TotalSplits = 0
        End If

        Return TotalSplits

    End Function
    ''' <summary>
    ''' Raises Value to at least CInt(Duration / 30) for every event type and leaves larger values
    ''' unchanged. Example: Duration 2000 gives 66.67, CInt rounds that to 67, so 50 becomes 67 and
    ''' 80 stays 80. CInt uses banker's rounding, so a bound of exactly x.5 goes to the nearest even
    ''' integer.
    ''' </summary>
    Public Sub ValidateSplit(ByRef Value As Integer)
        Select Case EventType
            Case conEventType.Time
                If Value < CInt(Duration / 30) Then
                    Value = CInt(Duration / 30)
                End If
            Case Else
                If Value < CInt(Duration / 30) Then
                    Value = CInt(Duration / 30)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The EventType parameter hides the property of the same name, so the caller decides which
    ''' event type governs the check.
    ''' </summary>
    Public Sub ValidateWarmUpDn(ByRef Value As Integer, ByVal EventType As Integer)
        Select Case EventType
            Case conEventType.Time

            Case Else
                ' Time events are left alone. For every other event type a value of 1 to 99 is
                ' raised to 100; 0 passes through, so zero still means no warm-up or warm-down,
                ' and negative values are not changed.
                If Value > 0 And Value < 100 Then
                    Value = 100
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Loads the user's defaults row and copies the distance or time warm-up and warm-down columns
    ''' into WarmUp and WarmDown, so both pass through ValidateWarmUpDn. JustRow and a missing row
    ''' both give 0; any other event type leaves the previous values untouched.
    ''' </summary>
    Public Sub GetWarmUpDown()
        Dim conUserSessionDefaults As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim daoUserSessionDefaults As New OleDb.OleDbDataAdapter
        Dim dstExists As New DataSet

        daoUserSessionDefaults.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM UserSessionDefaults WHERE UserId = @UserID", conUserSessionDefaults)
        daoUserSessionDefaults.SelectCommand.Parameters.Add("UserId", OleDb.OleDbType.Integer).Value = UserID
        conUserSessionDefaults.Open()
        daoUserSessionDefaults.Fill(dstExists, "UserSessionDefault")
        conUserSessionDefaults.Close()
        conUserSessionDefaults.Dispose()

        If dstExists.Tables("UserSessionDefault").Rows.Count > 0 Then
            Select Case EventType
                Case conEventType.Distance
                    WarmUp = dstExists.Tables("UserSessionDefault").Rows(0).Item("WarmUpDistance")
                    WarmDown = dstExists.Tables("UserSessionDefault").Rows(0).Item("WarmDownDistance")
                Case conEventType.Time
                    WarmUp = dstExists.Tables("UserSessionDefault").Rows(0).Item("WarmUpTime")
                    WarmDown = dstExists.Tables("UserSessionDefault").Rows(0).Item("WarmDownTime")
                Case conEventType.JustRow
                    WarmUp = 0
                    WarmDown = 0
            End Select
        Else

            WarmUp = 0
            WarmDown = 0
        End If

    End Sub
    ''' <summary>
    ''' True only when the SessionType table reports the continuous interval type for the current
    ''' SessionType; each call runs that query once through IntervalType.
    ''' </summary>
    Public Function CanRace() As Boolean
        If IntervalType = conIntervalType.Continuous Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Reads UnitID of the Session row into EventType, or 0 when SessionID matches no row.
    ''' </summary>
    Public Sub GetEventType()
        ' This local connection variable is named conEventType, so inside this method that name
        ' refers to the connection and hides the enum; any conEventType.Distance comparison added
        ' here would not compile against the enum.
        Dim conEventType As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim daoEventType As New OleDb.OleDbDataAdapter
        Dim dstEventType As New DataSet

        daoEventType.SelectCommand = New OleDb.OleDbCommand("SELECT UnitID FROM [Session] WHERE SessionId = @SessionID", conEventType)
        daoEventType.SelectCommand.Parameters.Add("SessionID", OleDb.OleDbType.Integer).Value = SessionID
        conEventType.Open()
        daoEventType.Fill(dstEventType, "Session")
        conEventType.Close()
        conEventType.Dispose()

        If dstEventType.Tables("Session").Rows.Count > 0 Then
            EventType = dstEventType.Tables("Session").Rows(0).Item("UnitID")

        Else
            EventType = 0

        End If
    End Sub
    ''' <summary>
    ''' Looks up the plan that owns TrainingPlanSessionID and returns 0 when no row matches,
    ''' including when TrainingPlanSessionID was never set.
    ''' </summary>
    Public Function GetTrainingPlanID() As Integer
        Dim conTrainingPlanID As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim daoTrainingPlanID As New OleDb.OleDbDataAdapter
        Dim dstTrainingPlanID As New DataSet
        Dim TrainingPlanID As Integer

        daoTrainingPlanID.SelectCommand = New OleDb.OleDbCommand("SELECT TrainingPlanID FROM [TrainingPlanSession] WHERE TrainingPlanSessionID = @TrainingPlanSessionID", conTrainingPlanID)
        daoTrainingPlanID.SelectCommand.Parameters.Add("TrainingPlanSessionID", OleDb.OleDbType.Integer).Value = TrainingPlanSessionID
        conTrainingPlanID.Open()
        daoTrainingPlanID.Fill(dstTrainingPlanID, "TrainingPlan")
        conTrainingPlanID.Close()
        conTrainingPlanID.Dispose()

        If dstTrainingPlanID.Tables("TrainingPlan").Rows.Count > 0 Then
            TrainingPlanID = dstTrainingPlanID.Tables("TrainingPlan").Rows(0).Item("TrainingPlanID")

        Else
            TrainingPlanID = 0

        End If

        GetTrainingPlanID = TrainingPlanID
    End Function
    ''' <summary>
    ''' The column is written as [Day] so the query parser reads it as a column name and not as a
    ''' keyword or function; the result is 0 when no row matches.
    ''' </summary>
    Public Function GetTrainingPlanSessionDay() As Integer
        Dim conDay As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim daoDay As New OleDb.OleDbDataAdapter
        Dim dstDay As New DataSet
        Dim Day As Integer

        daoDay.SelectCommand = New OleDb.OleDbCommand("SELECT [Day] FROM [TrainingPlanSession] WHERE TrainingPlanSessionID = @TrainingPlanSessionID", conDay)
        daoDay.SelectCommand.Parameters.Add("TrainingPlanSessionID", OleDb.OleDbType.Integer).Value = TrainingPlanSessionID
        conDay.Open()
        daoDay.Fill(dstDay, "TrainingPlan")
        conDay.Close()
        conDay.Dispose()

        If dstDay.Tables("TrainingPlan").Rows.Count > 0 Then
            Day = dstDay.Tables("TrainingPlan").Rows(0).Item("Day")

        Else
            Day = 0

        End If

        GetTrainingPlanSessionDay = Day
    End Function
    ''' <summary>
    ''' The TypeID read for this instance's SessionID is assigned to clsSession.SessionType and not
    ''' to this instance's own property, and the id is joined into the SQL text rather than bound as
    ''' a parameter.
    ''' </summary>
    Public Sub GetSessionType()
        clsSession.SessionType = db.GetInteger("SELECT TypeID FROM [Session] WHERE SessionId = " & SessionID)
    End Sub
    ''' <summary>
    ''' Copies the Duration column of the Session row into Duration, or 0 when no row matches.
    ''' </summary>
    Public Sub GetDuration()
        Dim conDuration As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim daoDuration As New OleDb.OleDbDataAdapter
        Dim dstDuration As New DataSet

        daoDuration.SelectCommand = New OleDb.OleDbCommand("SELECT Duration FROM [Session] WHERE SessionId = @SessionID", conDuration)
        daoDuration.SelectCommand.Parameters.Add("SessionID", OleDb.OleDbType.Integer).Value = SessionID
        conDuration.Open()
        daoDuration.Fill(dstDuration, "Session")
        conDuration.Close()
        conDuration.Dispose()

        If dstDuration.Tables("Session").Rows.Count > 0 Then
            Duration = dstDuration.Tables("Session").Rows(0).Item("Duration")

        Else
            Duration = 0

        End If
    End Sub

    ''' <summary>
    ''' Builds a playlist from every SessionInterval row for SessionID and hands it to objSession,
    ''' replacing whatever playlist it held. Each row becomes one DistanceWorkoutSegmentM with an
    ''' empty target, in the order the query returns rows; no rows gives an empty playlist.
    ''' </summary>
    Public Sub RunCustom(ByRef objSession As SessionM)
        Dim conCustom As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim daoCustom As New OleDb.OleDbDataAdapter
        Dim dstCustom As New DataSet
        Dim Section As Integer
        Dim arrPlayList As New ArrayList
        Dim objSegment As SegmentM
        Dim speTarget As SegmentM.SegmentTarget

        daoCustom.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM [SessionInterval] WHERE SessionId = @SessionID", conCustom)
        daoCustom.SelectCommand.Parameters.Add("SessionID", OleDb.OleDbType.Integer).Value = SessionID
        conCustom.Open()
        daoCustom.Fill(dstCustom, "SessionIntervals")
        conCustom.Close()
        conCustom.Dispose()
        ' Tables(0) is the SessionIntervals table filled above, since this DataSet holds only that
        ' one table.
        For Section = 0 To dstCustom.Tables(0).Rows.Count - 1
            speTarget = New SegmentM.SegmentTarget
            ' The row's Duration column is passed for both numeric constructor arguments.
            objSegment = New DistanceWorkoutSegmentM(objSession, speTarget, dstCustom.Tables("SessionIntervals").Rows(Section).Item("Duration"), dstCustom.Tables("SessionIntervals").Rows(Section).Item("Duration"))

            arrPlayList.Add(objSegment)

        Next
        objSession.SetPlaylist(arrPlayList)


    End Sub
    ''' <summary>
    ''' Creates a fresh SessionM whose end callback is frmSS.clsWarmUpEnded, gives it one user rower
    ''' in lane 4, titles it, and fills its playlist with one warm-up segment of intWarmUpDown.
    ''' objSession is ByRef, so the caller's variable receives the new session, and the same object
    ''' is kept in objWarmUpDownSession for RunWarmUp.
    ''' </summary>
    Public Sub SetUpWarmUp(ByRef objSession As SessionM, ByRef frmSessionSetup As frmSS, ByVal intWarmUpDown As Integer, ByVal strTitle As String)
        Dim arrRower As New ArrayList
        objSession = New SessionM(New frmSS.clsWarmUpEnded(frmSessionSetup))

        Dim obj2DGraphic As C2DGraphicM
        Dim obj3DGraphic As C3DGraphicM

        ' The graphic is attached to the session before the heart-rate mode and field are set on
        ' it; the 2D and 3D branches do the same steps on different graphic types.
        If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Res2D Then
            obj2DGraphic = clsSession.Get2DGraphic(False) 'Create the new 2D graphic object
            objSession.SetGraphic(obj2DGraphic)
            'Set to me mode
            Select Case clsUser.SessionDefaults.HRMType
                ' HRMType 0, 1 and 2 map to belt, watch and off; any other value leaves the
                ' graphic's own default display mode.
                Case 0
                    obj2DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.HR_BELT)
                Case 1
                    obj2DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.HR_WATCH)
                Case 2
                    obj2DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.HR_OFF)
            End Select

            ' GetRowerData is reached through clsSession, and it saves the rower, boat and oar
            ' images under lane 4 as a side effect before returning the rower data.
            arrRower.Add(clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(conLaneType.User, 4), clsUser.Visual.GetOarImage(conLaneType.User), conLaneType.User, 4, New ErgM))
            obj2DGraphic.SetField(arrRower)
        Else

            obj3DGraphic = clsSession.Get3DGraphic 'Create the new 3D graphic object
            objSession.SetGraphic(obj3DGraphic)

            'Set to me mode
            Select Case clsUser.SessionDefaults.HRMType
                Case 0
                    obj3DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.HR_BELT)
                Case 1
                    obj3DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.HR_WATCH)
                Case 2
                    obj3DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.HR_OFF)
            End Select

            arrRower.Add(clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(conLaneType.User, 4), clsUser.Visual.GetOarImage(conLaneType.User), conLaneType.User, 4, New ErgM))
            obj3DGraphic.SetField(arrRower)

        End If
        With objSession
            .SetTitle(strTitle)
            .SetStartMessage(GlobalStrings.GetInstance.StartMessage(strTitle))
            .SetFinishMessage("")

            ' The playlist is built after the graphic and passed the new session, so the warm-up
            ' segment is tied to this SessionM and not to the caller's previous one.
            .SetPlaylist(CreateWarmUpDownPlayList(intWarmUpDown, objSession))
        End With
        objWarmUpDownSession = objSession
    End Sub
    ''' <summary>
    ''' Starts the stored warm-up or warm-down session with session id 0. Both run methods share
    ''' objWarmUpDownSession, so this starts whichever of SetUpWarmUp or SetUpWarmDown ran last.
    ''' </summary>
    Public Sub RunWarmUp()
        objWarmUpDownSession.SetSessionID(0)
        objWarmUpDownSession.Start()
    End Sub
    ''' <summary>
    ''' Matches SetUpWarmUp step for step except for the end callback, which is
    ''' frmSS.clsWarmDownEnded; a change to one setup method should be mirrored in the other.
    ''' </summary>
    Public Sub SetUpWarmDown(ByRef objSession As SessionM, ByRef frmSessionSetup As frmSS, ByVal intWarmUpDown As Integer, ByVal strTitle As String)
        Dim arrRower As New ArrayList
        objSession = New SessionM(New frmSS.clsWarmDownEnded(frmSessionSetup))

        Dim obj2DGraphic As C2DGraphicM
        Dim obj3DGraphic As C3DGraphicM

        If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Res2D Then
            obj2DGraphic = clsSession.Get2DGraphic(False) 'Create the new 2D graphic object
            objSession.SetGraphic(obj2DGraphic)
            'Set to me mode
            Select Case clsUser.SessionDefaults.HRMType
                Case 0
                    obj2DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.HR_BELT)
                Case 1
                    obj2DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.HR_WATCH)
                Case 2
                    obj2DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.HR_OFF)
            End Select

            arrRower.Add(clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(conLaneType.User, 4), clsUser.Visual.GetOarImage(conLaneType.User), conLaneType.User, 4, New ErgM))
            obj2DGraphic.SetField(arrRower)
        Else

            obj3DGraphic = clsSession.Get3DGraphic 'Create the new 3D graphic object
            objSession.SetGraphic(obj3DGraphic)

            'Set to me mode
            Select Case clsUser.SessionDefaults.HRMType
                Case 0
                    obj3DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.HR_BELT)
                Case 1
                    obj3DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.HR_WATCH)
                Case 2
                    obj3DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.HR_OFF)
            End Select

            arrRower.Add(clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(conLaneType.User, 4), clsUser.Visual.GetOarImage(conLaneType.User), conLaneType.User, 4, New ErgM))
            obj3DGraphic.SetField(arrRower)

        End If
        With objSession
            .SetTitle(strTitle)
            .SetStartMessage(GlobalStrings.GetInstance.StartMessage(strTitle))
            .SetFinishMessage("")

            .SetPlaylist(CreateWarmUpDownPlayList(intWarmUpDown, objSession))

        End With
        objWarmUpDownSession = objSession
    End Sub
    ''' <summary>
    ''' Same behaviour as RunWarmUp: it starts whatever objWarmUpDownSession holds at the time of
    ''' the call.
    ''' </summary>
    Public Sub RunWarmDown()
        objWarmUpDownSession.SetSessionID(0)
        objWarmUpDownSession.Start()
    End Sub
    ''' <summary>
    ''' Returns a single-segment playlist of length intWarmUpDown for the session passed in. The
    ''' target has every heart-rate, pace and stroke-rate bound at 0 and carries the no-cue text.
    ''' </summary>
    Public Function CreateWarmUpDownPlayList(ByVal intWarmUpDown As Integer, ByVal objSession As SessionM) As ArrayList
        Dim arrPlayList As ArrayList
        Dim objSegment As SegmentM
        Dim speTarget As New SegmentM.SegmentTarget

        arrPlayList = New ArrayList
        With speTarget

            .HeartRateHi = 0
            .HeartRateLo = 0
            .HeartRateText = GlobalStrings.GetInstance.NoHRCue
            .PaceHi = 0
            .PaceLo = 0
            .StrokeRateHi = 0
            .StrokeRateLo = 0

        End With

        ' Distance events get a distance segment and time events a time segment, each with 0 as
        ' its second numeric argument.
        Select Case EventType
            Case conEventType.Distance
                objSegment = New DistanceWorkoutSegmentM(objSession, speTarget, intWarmUpDown, 0)
            Case conEventType.Time
                objSegment = New TimeWorkoutSegmentM(objSession, speTarget, intWarmUpDown, 0)
        End Select

        arrPlayList.Add(objSegment)

        CreateWarmUpDownPlayList = arrPlayList
    End Function
    ''' <summary>
    ''' Returns the UseChecklist flag from the user's defaults row, or False when the user has none.
    ''' </summary>
    Public Function GetUseCheckList() As Boolean
        Dim conUseCheckList As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim daoUseCheckList As New OleDb.OleDbDataAdapter
        Dim dstUseCheckList As New DataSet

        daoUseCheckList.SelectCommand = New OleDb.OleDbCommand("SELECT UseChecklist FROM UserSessionDefaults WHERE UserId = @UserID", conUseCheckList)
        daoUseCheckList.SelectCommand.Parameters.Add("UserId", OleDb.OleDbType.Integer).Value = UserID
        conUseCheckList.Open()
        daoUseCheckList.Fill(dstUseCheckList, "UserSessionDefault")
        conUseCheckList.Close()
        conUseCheckList.Dispose()

        If dstUseCheckList.Tables("UserSessionDefault").Rows.Count > 0 Then
            GetUseCheckList = dstUseCheckList.Tables("UserSessionDefault").Rows(0).Item("UseCheckList")
        Else

            GetUseCheckList = False
        End If
    End Function
    ''' <summary>
    ''' Returns the user's checklist text, with both a null column and a missing row mapped to an
    ''' empty string. IIf evaluates both branches, which here only means reading the column twice.
    ''' </summary>
    Public Function GetCheckList() As String
        Dim conCheckList As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim daoCheckList As New OleDb.OleDbDataAdapter
        Dim dstCheckList As New DataSet

        daoCheckList.SelectCommand = New OleDb.OleDbCommand("SELECT CheckList FROM UserSessionDefaults WHERE UserId = @UserID", conCheckList)
        daoCheckList.SelectCommand.Parameters.Add("UserId", OleDb.OleDbType.Integer).Value = UserID
        conCheckList.Open()
        daoCheckList.Fill(dstCheckList, "UserSessionDefault")
        conCheckList.Close()
        conCheckList.Dispose()

        If dstCheckList.Tables("UserSessionDefault").Rows.Count > 0 Then
            GetCheckList = IIf(dstCheckList.Tables("UserSessionDefault").Rows(0).Item("CheckList") Is DBNull.Value, "", dstCheckList.Tables("UserSessionDefault").Rows(0).Item("CheckList"))
        Else

            GetCheckList = ""
        End If
    End Function
    ''' <summary>
    ''' Links the current RowID to TrainingPlanSessionID and then copies that plan session's
    ''' RowDescription into Row.Format for the same row. Both statements share one connection and
    ''' one ReadCommitted transaction and are committed together.
    ''' </summary>
    Public Sub CreateTrainingPlanSessionRow()
        Dim conTrainingPlanSessionRow As OleDbConnection = New OleDbConnection(db.DBConnectionString)
        Dim cmdTrainingPlanSessionRow As OleDbCommand
        Dim tscTrainingPlanSessionRow As OleDbTransaction

        conTrainingPlanSessionRow.Open()
        tscTrainingPlanSessionRow = conTrainingPlanSessionRow.BeginTransaction(IsolationLevel.ReadCommitted)
        cmdTrainingPlanSessionRow = New OleDb.OleDbCommand("INSERT INTO TrainingPlanSessionRow (TrainingPlanSessionID, RowID) VALUES(@TrainingPlanSessionID, @RowID) ", conTrainingPlanSessionRow)

        With cmdTrainingPlanSessionRow
            .Transaction = tscTrainingPlanSessionRow
            ' Parameters are bound by position: the first Add fills the first placeholder whatever
            ' its name.
            .Parameters.Add("TrainingPlanSessionID", TrainingPlanSessionID)
            .Parameters.Add("RowID", RowID)
            .ExecuteNonQuery()
            ' Cleared so that the UPDATE below receives only RowID; leaving the INSERT's two
            ' parameters would shift the binding.
            .Parameters.Clear()
            .CommandText = "UPDATE TrainingPlanSession LEFT JOIN ([Row] RIGHT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID) ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID SET Row.Format = RowDescription WHERE Row.RowID = @RowID "
            .Parameters.Add("RowID", RowID)

        End With

        ' Runs through db.ExecuteNonQuery with the same command object, which still carries the
        ' transaction assigned above.
        db.ExecuteNonQuery(cmdTrainingPlanSessionRow)
        tscTrainingPlanSessionRow.Commit()
        conTrainingPlanSessionRow.Close()
        conTrainingPlanSessionRow.Dispose()

    End Sub
    ''' <summary>
    ''' Inserts the Row record for RowID and then the user-to-row link, in one transaction committed
    ''' together. The whole insert is skipped when UserID is 0 or less, so without a positive user
    ''' no Row exists for later splits to point at. RowID must already hold a new key, for example
    ''' from GetNextRowID.
    ''' </summary>
    Public Sub CreateRow()
        If UserID > 0 Then
            Dim conRow As New OleDb.OleDbConnection(db.DBConnectionString)
            Dim cmdRow As OleDb.OleDbCommand
            Dim tscRow As OleDbTransaction

            conRow.Open()
            tscRow = conRow.BeginTransaction(IsolationLevel.ReadCommitted)
            ' The placeholders in db.sqlCreateRow are filled by position, so the Add calls below
            ' must stay in the same order as the columns in that statement.
            cmdRow = New OleDb.OleDbCommand(db.sqlCreateRow, conRow)
            cmdRow.Transaction = tscRow
            cmdRow.Parameters.Clear()

            cmdRow.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = RowID
            cmdRow.Parameters.Add("@RowerTypeID", OleDb.OleDbType.Numeric).Value = 1 '1 = Human Rower
            cmdRow.Parameters.Add("@SessionOriginID", OleDb.OleDbType.Numeric).Value = Origin
            cmdRow.Parameters.Add("@EventTypeID", OleDb.OleDbType.Numeric).Value = EventType
            cmdRow.Parameters.Add("@SessionTypeID", OleDb.OleDbType.Numeric).Value = SessionType
            cmdRow.Parameters.Add("@Format", OleDb.OleDbType.VarChar, 50).Value = IIf(IsDBNull(Format), " ", Format)
            ' Weight is stored converted to kilograms through formula.WeightInKg from the user's
            ' weight and weight unit; the colours and oar emblem come from the current user's
            ' Visual settings.
            cmdRow.Parameters.Add("@Weight", OleDb.OleDbType.Double).Value = formula.WeightInKg(clsUser.Weight, clsUser.WeightUnit)
            cmdRow.Parameters.Add("@HairColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Hair
            cmdRow.Parameters.Add("@SkinColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Skin
            cmdRow.Parameters.Add("@ShirtColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Shirt
            cmdRow.Parameters.Add("@ShortsColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Shorts
            cmdRow.Parameters.Add("@BoatColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Boat
            cmdRow.Parameters.Add("@OarImage", OleDb.OleDbType.VarChar, 50).Value = clsUser.Visual.OarEmblem
            cmdRow.Parameters.Add("@UserID", OleDb.OleDbType.Numeric).Value = UserID
            cmdRow.ExecuteNonQuery()

            ' The same command and transaction are reused for the link insert; Parameters.Clear
            ' drops the fourteen Row values so that only UserID and RowID bind.
            cmdRow.CommandText = db.sqlCreateUserRow
            cmdRow.Parameters.Clear()
            cmdRow.Parameters.Add("@UserID", OleDb.OleDbType.Numeric).Value = UserID
            cmdRow.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = RowID
            cmdRow.ExecuteNonQuery()
            tscRow.Commit()

            cmdRow.Dispose()
            conRow.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Allocates a RaceID, inserts the race with the current local time as its date, and returns
    ''' the id. The Duration parameter hides the property, so the value written is the argument and
    ''' not this session's Duration.
    ''' </summary>
    Public Function CreateRace(ByVal RaceName As String, ByVal Duration As Integer) As Integer
        Dim RaceID As Integer = db.GetNextID("Race", "RaceID")
        Dim cmdRace As OleDbCommand
        Dim conRace As New OleDbConnection(db.DBConnectionString)
        Dim tscRace As OleDbTransaction

        conRace.Open()
        tscRace = conRace.BeginTransaction(IsolationLevel.ReadCommitted)
        cmdRace = New OleDbCommand(db.sqlCreateRace, conRace)

        cmdRace.Transaction = tscRace
        cmdRace.Parameters.Clear()

        cmdRace.Parameters.Add("@RaceID", OleDbType.Numeric).Value = RaceID
        cmdRace.Parameters.Add("@SessionOriginID", OleDbType.Numeric).Value = Origin
        ' Now is read when the insert is built, so the race date is the creation time rather than
        ' the start of any rowing.
        cmdRace.Parameters.Add("@RaceDate", OleDbType.Date).Value = Now
        cmdRace.Parameters.Add("@Description", OleDbType.VarChar, 50).Value = RaceName
        cmdRace.Parameters.Add("@EventTypeID", OleDbType.Numeric).Value = EventType
        cmdRace.Parameters.Add("@Duration", OleDbType.Numeric).Value = Duration

        cmdRace.ExecuteNonQuery()
        tscRace.Commit()
        cmdRace.Dispose()
        conRace.Dispose()

        CreateRace = RaceID
    End Function
    ''' <summary>
    ''' Inserts a Row for one race competitor and links it to RaceID under ParentID, both inside one
    ''' transaction. It draws a new key straight into intRowID, so after the call this instance's
    ''' RowID points at the competitor's row and no longer at the row it held before.
    ''' </summary>
    Public Overloads Sub CreateRaceRow(ByVal RaceID As Integer, _
                                                ByVal RowerName As String, ByVal Gender As String, _
                                                ByVal Visual As Visual, ByVal ParentID As Integer)

        Dim cmdRow As OleDbCommand
        Dim conRow As New OleDbConnection(db.DBConnectionString)
        Dim tscRow As OleDbTransaction

        intRowID = db.GetNextID("Row", "RowID")
        conRow.Open()
        tscRow = conRow.BeginTransaction(IsolationLevel.ReadCommitted)

        cmdRow = New OleDb.OleDbCommand(db.sqlCreateRowForRace, conRow)

        cmdRow.Transaction = tscRow
        cmdRow.Parameters.Clear()

        cmdRow.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = intRowID
        ' Rower type 4 is stored here, in place of the 1 that CreateRow uses for a human rower.
        cmdRow.Parameters.Add("@RowerTypeID", OleDb.OleDbType.Numeric).Value = 4
        cmdRow.Parameters.Add("@SessionOriginID", OleDb.OleDbType.Numeric).Value = Origin
        cmdRow.Parameters.Add("@EventTypeID", OleDb.OleDbType.Numeric).Value = EventType
        cmdRow.Parameters.Add("@SessionTypeID", OleDb.OleDbType.Numeric).Value = SessionType
        cmdRow.Parameters.Add("@Format", OleDb.OleDbType.VarChar, 50).Value = IIf(IsDBNull(Format), " ", Format)
        cmdRow.Parameters.Add("@Name", OleDb.OleDbType.VarChar, 40).Value = RowerName
        ' The gender parameter is declared one character long and the name forty, so longer values
        ' passed in are cut to those sizes or rejected, depending on the provider.
        cmdRow.Parameters.Add("@Gender", OleDb.OleDbType.VarChar, 1).Value = Gender
        cmdRow.Parameters.Add("@HairColour", OleDb.OleDbType.Numeric).Value = Visual.Hair
        cmdRow.Parameters.Add("@SkinColour", OleDb.OleDbType.Numeric).Value = Visual.Skin
        cmdRow.Parameters.Add("@ShirtColour", OleDb.OleDbType.Numeric).Value = Visual.Shirt
        cmdRow.Parameters.Add("@ShortsColour", OleDb.OleDbType.Numeric).Value = Visual.Shorts
        cmdRow.Parameters.Add("@BoatColour", OleDb.OleDbType.Numeric).Value = Visual.Boat
        cmdRow.Parameters.Add("@OarImage", OleDb.OleDbType.VarChar, 50).Value = Visual.OarEmblem
        cmdRow.ExecuteNonQuery()

        ' The second statement reuses the command and transaction; clearing the parameters leaves
        ' only RaceID, RowID and ParentID in that positional order.
        cmdRow.CommandText = db.sqlCreateRaceRow
        cmdRow.Parameters.Clear()
        cmdRow.Parameters.Add("@RaceID", OleDb.OleDbType.Numeric).Value = RaceID
        cmdRow.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = intRowID
        cmdRow.Parameters.Add("@ParentID", OleDb.OleDbType.Numeric).Value = ParentID
        cmdRow.ExecuteNonQuery()
        tscRow.Commit()

        cmdRow.Dispose()
        conRow.Dispose()

    End Sub
    ''' <summary>
    ''' Inserts one Split row for RowID on its own connection with no transaction, so it commits at
    ''' once and is not undone by a rollback in SaveRow. Nothing is written when UserID is 0 or
    ''' less.
    ''' </summary>
    Public Sub CreateSplit(ByVal intSplitID As Integer, ByVal intSplitTypeID As Integer, ByVal lngTime As Long, ByVal dblDistance As Double, ByVal intStrokeRate As Integer, ByVal dblPace As Double, ByVal intHeartRate As Integer, ByVal dblCalories As Double, ByVal dblWatts As Double, ByVal intAverageHR As Integer)
        ' Every exception inside is caught and discarded, so the caller gets no sign that a split
        ' was not written.
        Try
            If UserID > 0 Then
                Dim conSplit As OleDb.OleDbConnection = New OleDb.OleDbConnection(db.DBConnectionString)
                Dim cmdSplit As OleDbCommand
                conSplit.Open()
                ' The eleven parameters below are bound by position to db.sqlCreateSplit and must
                ' keep this order.
                cmdSplit = New OleDb.OleDbCommand(db.sqlCreateSplit, conSplit)

                cmdSplit.Parameters.Clear()
                cmdSplit.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = RowID
                cmdSplit.Parameters.Add("@SplitID", OleDb.OleDbType.Numeric).Value = intSplitID
                cmdSplit.Parameters.Add("@SplitTypeID", OleDb.OleDbType.Numeric).Value = intSplitTypeID
                cmdSplit.Parameters.Add("@Time", OleDb.OleDbType.Numeric).Value = lngTime
                cmdSplit.Parameters.Add("@Distance", OleDb.OleDbType.Double).Value = dblDistance
                cmdSplit.Parameters.Add("@StrokeRate", OleDb.OleDbType.Numeric).Value = intStrokeRate
                cmdSplit.Parameters.Add("@Pace", OleDb.OleDbType.Double).Value = dblPace
                cmdSplit.Parameters.Add("@HR", OleDb.OleDbType.Double).Value = intHeartRate
                cmdSplit.Parameters.Add("@Calories", OleDb.OleDbType.Double).Value = dblCalories
                cmdSplit.Parameters.Add("@Watts", OleDb.OleDbType.Double).Value = dblWatts
                cmdSplit.Parameters.Add("@AverageHR", OleDb.OleDbType.Double).Value = intAverageHR
                db.ExecuteNonQuery(cmdSplit)
                cmdSplit.Dispose()
                conSplit.Dispose()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Writes the stroke-rate, heart-rate and pace bounds of one split for RowID, again on its own
    ''' connection and only when UserID is above 0. It has no Try, so an error reaches the caller.
    ''' </summary>
    Public Sub CreateSplitTarget(ByVal intSplitID As Integer, ByVal sglSRUpper As Single, ByVal sglSRLower As Single, ByVal sglHRUpper As Integer, ByVal sglHRLower As Integer, ByVal sglPaceUpper As Single, ByVal sglPaceLower As Single)
        If UserID > 0 Then

            Dim conSplitTarget As OleDb.OleDbConnection = New OleDb.OleDbConnection(db.DBConnectionString)
            Dim cmdSplitTarget As OleDbCommand

            conSplitTarget.Open()
            cmdSplitTarget = New OleDb.OleDbCommand(db.sqlCreateSplitTarget, conSplitTarget)

            cmdSplitTarget.Parameters.Clear()
            cmdSplitTarget.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = RowID
            cmdSplitTarget.Parameters.Add("@SplitID", OleDb.OleDbType.Numeric).Value = intSplitID
            cmdSplitTarget.Parameters.Add("@SRUpper", OleDb.OleDbType.Single).Value = sglSRUpper
            cmdSplitTarget.Parameters.Add("@SRLower", OleDb.OleDbType.Single).Value = sglSRLower
            cmdSplitTarget.Parameters.Add("@HRUpper", OleDb.OleDbType.Single).Value = sglHRUpper
            cmdSplitTarget.Parameters.Add("@HRLower", OleDb.OleDbType.Single).Value = sglHRLower
            ' Pace bounds are multiplied by 500 and rounded with CInt, the reverse of the division
            ' by 500 in GetSessionWorkLevel: 0.24 becomes 120, and 0.2345 gives 117.25, which
            ' becomes 117.
            cmdSplitTarget.Parameters.Add("@PaceUpper", OleDb.OleDbType.Numeric).Value = CInt(sglPaceUpper * 500)
            cmdSplitTarget.Parameters.Add("@PaceLower", OleDb.OleDbType.Numeric).Value = CInt(sglPaceLower * 500)

            db.ExecuteNonQuery(cmdSplitTarget)
            cmdSplitTarget.Dispose()
            conSplitTarget.Dispose()

        End If
    End Sub
    ''' <summary>
    ''' Records the test's maximum heart rate against RowID, only when UserID is above 0; it runs
    ''' without a transaction after SaveRow has committed the row.
    ''' </summary>
    Public Sub CreateRowTestResult(ByVal intMaxHR As Integer)
        If UserID > 0 Then
            Dim conRowTestResult As OleDb.OleDbConnection = New OleDb.OleDbConnection(db.DBConnectionString)
            Dim cmdRowTestResult As OleDbCommand
            conRowTestResult.Open()
            cmdRowTestResult = New OleDb.OleDbCommand(db.sqlCreateRowTestResult, conRowTestResult)

            cmdRowTestResult.Parameters.Clear()
            cmdRowTestResult.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = RowID
            cmdRowTestResult.Parameters.Add("@MaxHR", OleDb.OleDbType.Numeric).Value = intMaxHR

            cmdRowTestResult.ExecuteNonQuery()
            cmdRowTestResult.Dispose()
            conRowTestResult.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Fills Target from the first work-level row found for SessionID and WorkLevelID. Each Use
    ''' flag turns on a band of centre plus or minus range, so flags that are false leave those
    ''' fields as the caller passed them. Target is ByRef so the caller's variable receives the
    ''' result.
    ''' </summary>
    Public Sub GetSessionWorkLevel(ByRef Target As SegmentM.SegmentTarget, ByVal WorkLevelID As Integer)
        Dim conSessionWorkLevel As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim daoSessionWorkLevel As New OleDb.OleDbDataAdapter
        Dim dstSessionWorkLevel As New DataSet

        ' SessionId and WorkLevelId are added in this order because db.sqlGetSessionWorkLevels
        ' binds them by position.
        daoSessionWorkLevel.SelectCommand = New OleDb.OleDbCommand(db.sqlGetSessionWorkLevels, conSessionWorkLevel)
        daoSessionWorkLevel.SelectCommand.Parameters.Add("SessionId", OleDb.OleDbType.Integer).Value = SessionID
        daoSessionWorkLevel.SelectCommand.Parameters.Add("WorkLevelId", OleDb.OleDbType.Integer).Value = WorkLevelID
        conSessionWorkLevel.Open()
        daoSessionWorkLevel.Fill(dstSessionWorkLevel, "WorkLevels")
        conSessionWorkLevel.Close()
        conSessionWorkLevel.Dispose()
        If dstSessionWorkLevel.Tables("WorkLevels").Rows.Count > 0 Then
            With dstSessionWorkLevel.Tables("WorkLevels")
                If CBool(.Rows(0).Item("UseHR")) = True Then
                    ' Example: HR 150 with HRRange 5 gives a heart-rate band from 145 to 155.
                    Target.HeartRateHi = CInt(.Rows(0).Item("HR")) + CInt(.Rows(0).Item("HRRange"))
                    Target.HeartRateLo = CInt(.Rows(0).Item("HR")) - CInt(.Rows(0).Item("HRRange"))
                End If

                If CBool(.Rows(0).Item("UsePace")) = True Then
                    ' Pace and range are added as Decimal and then divided by 500: Pace 120 and
                    ' PaceRange 5 give a high of 125 / 500 = 0.25 and a low of 115 / 500 = 0.23.
                    Target.PaceHi = (CDec(.Rows(0).Item("Pace")) + CDec(.Rows(0).Item("PaceRange"))) / 500
                    Target.PaceLo = (CDec(.Rows(0).Item("Pace")) - CDec(.Rows(0).Item("PaceRange"))) / 500
                End If

                If CBool(.Rows(0).Item("UseSPM")) = True Then
                    Target.StrokeRateHi = CInt(.Rows(0).Item("SPM")) + CInt(.Rows(0).Item("SPMRange"))
                    Target.StrokeRateLo = CInt(.Rows(0).Item("SPM")) - CInt(.Rows(0).Item("SPMRange"))
                End If
            End With
        End If
        ' The cue text is set even when no work-level row was found, and it comes from
        ' clsSession.GetHRCues, so it depends on that object's TrainingPlanSessionID.
        Target.HeartRateText = clsSession.GetHRCues

    End Sub
    ''' <summary>
    ''' Returns the cube root of 2.8 divided by (Pace + PaceRange × intModifier) from the first
    ''' matching work-level row, or 0 when there is none. Example: Pace 0.3, PaceRange 0.025 and
    ''' modifier 2 give 0.35; 2.8 / 0.35 = 8, and the cube root of 8 is 2.
    ''' </summary>
    Public Function GetTestWorkLevel(ByVal intWorkLevelID As Integer, ByVal intModifier As Integer) As Decimal
        Dim conSessionWorkLevel As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim daoSessionWorkLevel As New OleDb.OleDbDataAdapter
        Dim dstSessionWorkLevel As New DataSet

        daoSessionWorkLevel.SelectCommand = New OleDb.OleDbCommand(db.sqlGetSessionWorkLevels, conSessionWorkLevel)
        daoSessionWorkLevel.SelectCommand.Parameters.Add("SessionId", OleDb.OleDbType.Integer).Value = SessionID
        daoSessionWorkLevel.SelectCommand.Parameters.Add("WorkLevelId", OleDb.OleDbType.Integer).Value = 1 '1 = Mid Stroke
        conSessionWorkLevel.Open()
        daoSessionWorkLevel.Fill(dstSessionWorkLevel, "WorkLevels")
        conSessionWorkLevel.Close()
        conSessionWorkLevel.Dispose()
        ' Nothing for a Decimal return is 0, so this presets the same value that the no-row branch
        ' assigns.
        GetTestWorkLevel = Nothing
        If dstSessionWorkLevel.Tables("WorkLevels").Rows.Count > 0 Then
            With dstSessionWorkLevel.Tables("WorkLevels")
                ' With Option Strict Off the column values are combined late-bound; the ^ operator
                ' produces a Double, which is then converted to the Decimal return type.
                GetTestWorkLevel = (2.8 / (.Rows(0).Item("Pace") + (.Rows(0).Item("PaceRange") * intModifier))) ^ (1 / 3)
            End With
        Else
            GetTestWorkLevel = 0
        End If

    End Function
    ''' <summary>
    ''' Fills Target for a training-plan interval from the plan's work-level row and the user's
    ''' heart-rate bands. The IntervalType parameter hides the property of the same name; 1 marks an
    ''' active interval, and any other value takes the recovery path.
    ''' </summary>
    Public Sub GetTrainingPlanWorkLevel(ByRef Target As SegmentM.SegmentTarget, ByVal IntervalType As Integer)
        Dim conWorkLevel As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim daoWorkLevel As New OleDb.OleDbDataAdapter
        Dim dstWorkLevel As New DataSet

        daoWorkLevel.SelectCommand = New OleDb.OleDbCommand(db.sqlGetTrainingPlanWorkLevels, conWorkLevel)
        daoWorkLevel.SelectCommand.Parameters.Add("TrainingPlanSessionID", OleDb.OleDbType.Integer).Value = TrainingPlanSessionID
        conWorkLevel.Open()
        daoWorkLevel.Fill(dstWorkLevel, "WorkLevels")
        conWorkLevel.Close()
        conWorkLevel.Dispose()
        If dstWorkLevel.Tables("WorkLevels").Rows.Count > 0 Then
            With dstWorkLevel.Tables("WorkLevels")
                If IntervalType = 1 Then 'Active
                    'Get the HR
                    If .Rows(0).Item("HRBand") Is DBNull.Value = False Then
                        ' An active interval takes both its heart-rate and its pace bands from the
                        ' row's HRBand through clsUser.Heartrates; a null HRBand leaves both pairs
                        ' of target fields as passed in.
                        Target.HeartRateHi = clsUser.Heartrates.UpperHR(.Rows(0).Item("HRBand"))
                        Target.HeartRateLo = clsUser.Heartrates.LowerHR(.Rows(0).Item("HRBand"))
                    End If
                Else
                    ' Recovery intervals always use the band named LS, whatever HRBand holds.
                    Target.HeartRateHi = clsUser.Heartrates.UpperHR("LS")
                    Target.HeartRateLo = clsUser.Heartrates.LowerHR("LS")
                End If

                If IntervalType = 1 Then 'Active
                    'Get the Pace
                    If .Rows(0).Item("HRBand") Is DBNull.Value = False Then
                        Target.PaceHi = clsUser.Heartrates.UpperPace(.Rows(0).Item("HRBand"))
                        Target.PaceLo = clsUser.Heartrates.LowerPace(.Rows(0).Item("HRBand"))
                    End If
                Else
                    Target.PaceHi = clsUser.Heartrates.UpperPace("LS")
                    Target.PaceLo = clsUser.Heartrates.LowerPace("LS")
                End If

                If IntervalType = 1 Then 'Active
                    'Get the Stroke Rate
                    If .Rows(0).Item("ActiveSRUpper") Is DBNull.Value = False Then
                        ' Active stroke rates are copied only when ActiveSRUpper is not null, and
                        ' ActiveSRLower is read without a null check of its own.
                        Target.StrokeRateHi = .Rows(0).Item("ActiveSRUpper")
                        Target.StrokeRateLo = .Rows(0).Item("ActiveSRLower")
                    End If
                Else
                    ' Recovery stroke rates are copied with no null check, so a null column raises
                    ' a conversion error here under Option Strict Off.
                    Target.StrokeRateHi = .Rows(0).Item("RecoverySRUpper")
                    Target.StrokeRateLo = .Rows(0).Item("RecoverySRLower")
                End If

            End With
        End If
        ' Set even when the plan has no work-level row, just as in GetSessionWorkLevel.
        Target.HeartRateText = clsSession.GetHRCues
    End Sub
    ''' <summary>
    ''' Returns the first cue found for TrainingPlanSessionID, with both no row and a null Cue
    ''' mapped to an empty string.
    ''' </summary>
    Public Function GetHRCues() As String
        Dim conHRCue As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim daoHRCue As New OleDb.OleDbDataAdapter
        Dim dstHRCue As New DataSet

        daoHRCue.SelectCommand = New OleDb.OleDbCommand(db.sqlGetHRCues, conHRCue)
        daoHRCue.SelectCommand.Parameters.Add("TrainingPlanSessionID", OleDb.OleDbType.Integer).Value = TrainingPlanSessionID
        conHRCue.Open()
        daoHRCue.Fill(dstHRCue, "HRCue")
        conHRCue.Close()
        conHRCue.Dispose()
        If dstHRCue.Tables("HRCue").Rows.Count = 0 Then
            Return ""
        Else
            Return IIf(dstHRCue.Tables("HRCue").Rows(0).Item("Cue") Is DBNull.Value, "", dstHRCue.Tables("HRCue").Rows(0).Item("Cue"))
        End If
    End Function

    ''' <summary>
    ''' Builds the rower data for one lane. intType chooses the display name and which gender, the
    ''' current user's or a stored row's or pace boat's, forms the gender folder
    ''' rower_&lt;gender&gt; and the 3D object rower_&lt;gender&gt;_lane_&lt;n&gt;. Boat and oar
    ''' names come from the lane alone: lane 3 gives boat_lane_3 and oar_lane_3. The three images
    ''' are saved under the lane, and the movement model gets the user's duty cycle before the
    ''' RowerDataM is returned.
    ''' </summary>
    Public Function GetRowerData(ByVal objRowerImgX As ImgX, ByVal objBoatImgX As ImgX, ByVal objOarImgX As ImgX, ByVal intType As Integer, ByVal intLane As Integer, ByRef objMovementModel As MovementModelM, Optional ByVal intID As Integer = 0) As RowerDataM
        Dim objVisual As New Visual
        Dim strBoatName As String = "boat_lane_" & intLane
        Dim strShortName As String
        Dim strOarName As String = "oar_lane_" & intLane
        Dim strGender As String
        Dim strRowerName As String
        Dim strS3DObject As String
        ' Unlisted values fall to the guest case, which uses the current user's gender.
        Select Case intType
            Case 5 'Me Rower
                strRowerName = clsUser.Fullname
                strGender = "rower_" & clsUser.GetGender()
                strS3DObject = "rower_" & clsUser.GetGender() & "_lane_" & intLane
                strShortName = "Me"
            Case 6 'Pace Boat
                strRowerName = ml_string(589, "Pacesetter")
                strGender = "rower_" & clsUser.GetGender()
                strS3DObject = "rower_" & clsUser.GetGender() & "_lane_" & intLane
                strShortName = "Pa"
            Case 7 'Wifi Quick Pace
                strRowerName = ml_string(1326, "Quick Pace Boat")
                strGender = "rower_" & clsUser.GetGender()
                strS3DObject = "rower_" & clsUser.GetGender() & "_lane_" & intLane
                strShortName = "QB"
            Case 1 'Competitor Rower
                strRowerName = objVisual.GetRowerName(intID)
                strGender = "rower_" & objVisual.GetRowGender(intID)
                strS3DObject = "rower_" & objVisual.GetRowGender(intID) & "_lane_" & intLane
                ' Competitor, type 2 and type 3 labels join a letter to the lane number, so a
                ' competitor in lane 3 is labelled X3.
                strShortName = "X" & intLane
            Case 2
                strRowerName = objVisual.GetRowerName(intID)
                strGender = "rower_" & objVisual.GetRowGender(intID)
                strS3DObject = "rower_" & objVisual.GetRowGender(intID) & "_lane_" & intLane
                strShortName = "O" & intLane
            ' Type 3 takes its name from the stored row intID but its gender from the current
            ' user.
            Case 3
                strRowerName = objVisual.GetRowerName(intID)
                strGender = "rower_" & clsUser.GetGender()
                strS3DObject = "rower_" & clsUser.GetGender() & "_lane_" & intLane
                strShortName = "F" & intLane
            Case 4 'Pace Boats
                strRowerName = objVisual.GetPaceBoatName(intID)
                strGender = "rower_" & objVisual.GetPaceBoatGender(intID)
                strS3DObject = "rower_" & objVisual.GetPaceBoatGender(intID) & "_lane_" & intLane

                ' Only pace boats with ids 5, 8, 9 and 10 get fixed labels; any other id is
                ' labelled P plus the lane number.
                Select Case intID
                    Case 5 'ID = 5 => Me mode
                        strShortName = "XM"
                    Case 8
                        strShortName = "MH"
                    Case 9
                        strShortName = "RW"
                    Case 10
                        strShortName = "DP"
                    Case Else
                        strShortName = "P" & intLane
                End Select

            ' Named after the lane, with gender read from the pace boat whose id is intID.
            Case 8
                strRowerName = "Rowbics " & intLane
                strGender = "rower_" & objVisual.GetPaceBoatGender(intID)
                strS3DObject = "rower_" & objVisual.GetPaceBoatGender(intID) & "_lane_" & intLane
                strShortName = "R" & intLane
            Case Else 'Guest Rower
                strRowerName = ml_string(54, "Guest")
                strGender = "rower_" & clsUser.GetGender()
                strS3DObject = "rower_" & clsUser.GetGender() & "_lane_" & intLane
                strShortName = "Me"
        End Select

        ' Images are saved by lane index, so a later call for the same lane overwrites what an
        ' earlier call saved.
        clsUser.Visual.SaveRowerImage(objRowerImgX, intLane, False)
        clsUser.Visual.SaveBoatImage(objBoatImgX, intLane, False)
        clsUser.Visual.SaveOarImage(objOarImgX, intLane, False)

        ' The stored duty cycle is a percentage and the movement model takes a fraction: 35
        ' becomes 0.35.
        objMovementModel.SetDutyCycle(clsUser.SessionDefaults.DutyCycle / 100)
        ' The short label worked out above is not among the constructor arguments.
        Return New RowerDataM(strRowerName, objMovementModel, strGender, strS3DObject, strBoatName, strOarName, "oarlock", intLane)

    End Function
    ''' <summary>
    ''' Builds rower data for a rower in an internet race, with name and gender taken from the
    ''' InternetRower and images saved under the lane. Unlike GetRowerData and
    ''' GetVenueRaceRowerData, it does not set the movement model's duty cycle.
    ''' </summary>
    Public Function GetInternetRowerData(ByVal objRowerImgX As ImgX, ByVal objBoatImgX As ImgX, ByVal objOarImgX As ImgX, ByVal intLane As Integer, ByRef objMovementModel As MovementModelM, ByVal InternetRower As com_solvonixwww.InternetRower, ByVal InternetBoat As com_solvonixwww.InternetBoat, ByVal ergIndex As Integer) As RowerDataM
        Dim objVisual As New Visual
        Dim strBoatName As String = "boat_lane_" & intLane
        Dim strShortName As String
        Dim strOarName As String = "oar_lane_" & intLane
        Dim strGender As String
        Dim strS3DObject As String

        ' Only Male and Female are handled; any other value leaves the gender folder and 3D object
        ' name as Nothing.
        Select Case InternetRower.Gender
            Case com_solvonixwww.GenderEnum.Male
                strGender = "rower_male"
                strS3DObject = "rower_male_lane_" & intLane

            Case com_solvonixwww.GenderEnum.Female
                strGender = "rower_female"
                strS3DObject = "rower_female_lane_" & intLane

        End Select

        strShortName = clsUser.Visual.GetInitials(InternetRower.Name(), intLane)
        clsUser.Visual.SaveRowerImage(objRowerImgX, intLane, False)
        clsUser.Visual.SaveBoatImage(objBoatImgX, intLane, False)
        clsUser.Visual.SaveOarImage(objOarImgX, intLane, False)

        GetInternetRowerData = New RowerDataM(InternetRower.Name(), objMovementModel, strGender, strS3DObject, strBoatName, strOarName, "oarlock", intLane)
        ' The race link carries the boat's name, the boat's lane, the rower's player number and
        ' the erg index, on top of the lane-based rendering data.
        GetInternetRowerData.SetInternetRaceData(InternetBoat.Name, InternetBoat.Lane, InternetRower.PlayerNo, ergIndex)

    End Function

    ''' <summary>
    ''' Matches GetInternetRowerData for a venue race, taking name and gender as arguments; it also
    ''' sets the duty cycle from the user's defaults and attaches no race link data.
    ''' </summary>
    Public Function GetVenueRaceRowerData(ByVal objRowerImgX As ImgX, ByVal objBoatImgX As ImgX, ByVal objOarImgX As ImgX, ByVal intLane As Integer, ByRef objMovementModel As MovementModelM, ByVal Name As String, ByVal Gender As SessionServer.GenderEnum) As RowerDataM
        Dim objVisual As New Visual
        Dim strBoatName As String = "boat_lane_" & intLane
        Dim strShortName As String
        Dim strOarName As String = "oar_lane_" & intLane
        Dim strGenderFolder As String
        Dim strS3DObjectImage As String

        Select Case Gender
            Case SessionServer.GenderEnum.MALE
                strGenderFolder = "rower_male"
                strS3DObjectImage = "rower_male_lane_" & intLane

            Case SessionServer.GenderEnum.FEMALE
                strGenderFolder = "rower_female"
                strS3DObjectImage = "rower_female_lane_" & intLane
        End Select

        strShortName = clsUser.Visual.GetInitials(Name, intLane)
        clsUser.Visual.SaveRowerImage(objRowerImgX, intLane, False)
        clsUser.Visual.SaveBoatImage(objBoatImgX, intLane, False)
        clsUser.Visual.SaveOarImage(objOarImgX, intLane, False)
        ' Same percentage-to-fraction conversion as in GetRowerData: 40 becomes 0.4.
        objMovementModel.SetDutyCycle(clsUser.SessionDefaults.DutyCycle / 100)

        GetVenueRaceRowerData = New RowerDataM(Name, objMovementModel, strGenderFolder, strS3DObjectImage, strBoatName, strOarName, "oarlock", intLane)

    End Function

    ''' <summary>
    ''' Stores this instance's WarmUp as the user's default, both in clsUser.SessionDefaults and in
    ''' the UserSessionDefaults table. The column is picked by clsSession.EventType, 1 for distance
    ''' and 2 for time as in the EventType notes, and the user is clsSession.UserID.
    ''' </summary>
    Public Sub UpdateUserWarmUp()
        Dim conWarmUp As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim cmdWarmUp As New OleDb.OleDbCommand("", conWarmUp)

        Select Case clsSession.EventType
            Case 1
                clsUser.SessionDefaults.WarmUpDistance = WarmUp
                cmdWarmUp.CommandText = "Update UserSessionDefaults Set WarmUpDistance = @Value Where UserId = @UserId"

            Case 2
                ' The in-memory time default gets the seconds converted by formula.SecondstoDate,
                ' while the database parameter below receives the raw integer WarmUp.
                clsUser.SessionDefaults.WarmUpTime = formula.SecondstoDate(WarmUp)
                cmdWarmUp.CommandText = "Update UserSessionDefaults Set WarmUpTime = @Value Where UserId = @UserId"

        End Select

        conWarmUp.Open()
        ' Value and then UserID: the order matches the two placeholders, since OleDb binds by
        ' position.
        cmdWarmUp.Parameters.Add("Value", WarmUp)
        cmdWarmUp.Parameters.Add("UserID", clsSession.UserID)

        cmdWarmUp.ExecuteNonQuery()
        cmdWarmUp.Parameters.Clear()
        conWarmUp.Close()
        conWarmUp.Dispose()
    End Sub
    ''' <summary>
    ''' Mirrors UpdateUserWarmUp for the warm-down column, with the same event-type choice, the same
    ''' conversion for the in-memory time default and the same parameter order.
    ''' </summary>
    Public Sub UpdateUserWarmDown()
        Dim conWarmDown As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim cmdWarmDown As New OleDb.OleDbCommand("", conWarmDown)

        Select Case clsSession.EventType
            Case 1
                clsUser.SessionDefaults.WarmDownDistance = WarmDown
                cmdWarmDown.CommandText = "Update UserSessionDefaults Set WarmDownDistance = @Value Where UserId = @UserId"

            Case 2
                clsUser.SessionDefaults.WarmDownTime = formula.SecondstoDate(WarmDown)
                cmdWarmDown.CommandText = "Update UserSessionDefaults Set WarmDownTime = @Value Where UserId = @UserId"

        End Select

        conWarmDown.Open()
        cmdWarmDown.Parameters.Add("Value", WarmDown)
        cmdWarmDown.Parameters.Add("UserID", clsSession.UserID)
        cmdWarmDown.ExecuteNonQuery()
        cmdWarmDown.Parameters.Clear()
        conWarmDown.Close()
        conWarmDown.Dispose()
    End Sub
    ''' <summary>
    ''' Builds a 3D graphic with media and texture paths, a course and a camera director, all chosen
    ''' from Config.ResolutionLevel and Origin. The lane count is rounded up to a multiple of four
    ''' for the course, and IsInternet is passed on to whichever director is created.
    ''' </summary>
    Public Function Get3DGraphic(Optional ByVal Lanes As Integer = 4, Optional ByVal IsInternet As Boolean = False) As C3DGraphicM
        Dim obj3DGraphic As New C3DGraphicM
        Dim arrBlocks As New ArrayList
        Dim intEvenLanes As Integer
        Dim objCoursePoints As MinimalCourseM
        Dim objCoursePoints3D As BroadcastCourseM

        ' A zero lane count is treated as one, so the rounding below still gives a four-lane
        ' course.
        If Lanes = 0 Then
            Lanes = 1
        End If

        ' Rounds the lane count up to the next multiple of 4: 1 to 4 lanes give 4, 5 gives floor(4
        ' / 4) + 1 = 2 and so 8, and 9 gives 12.
        intEvenLanes = (Math.Floor((Lanes - 1) / 4) + 1) * 4
        obj3DGraphic.SetMediaPath(dirMedia & "\")

        ' Only High, Medium and Low choose a texture folder; every other level, such as WaterOnly,
        ' NoTrees or Aerial, falls to hires.
        Select Case Config.ResolutionLevel
            Case clsConfig.ResolutionLevelType.High
                strResText = "hires"
            Case clsConfig.ResolutionLevelType.Medium
                strResText = "medres"
            Case clsConfig.ResolutionLevelType.Low
                strResText = "lowres"
            Case Else
                strResText = "hires"
        End Select

        obj3DGraphic.SetTexturePath(dirMedia & "\" & strResText)

        ' Water-only and no-trees levels repeat one plain block twice, and every other level uses
        ' a four-block sequence; the list is used only by the broadcast course below.
        Select Case Config.ResolutionLevel
            Case clsConfig.ResolutionLevelType.WaterOnly
                arrBlocks.Add("block_100m_water")
                arrBlocks.Add("block_100m_water")
            Case clsConfig.ResolutionLevelType.NoTrees
                arrBlocks.Add("block_100m_no_trees")
                arrBlocks.Add("block_100m_no_trees")
            Case Else
                arrBlocks.Add("block_100m_1")
                arrBlocks.Add("block_100m_3")
                arrBlocks.Add("block_100m_1")
                arrBlocks.Add("block_100m_2")
        End Select

        ' Aerial uses a minimal course that takes only the lane count; every other level builds a
        ' broadcast course from 100-long blocks with buoys placed at the intervals given.
        Select Case Config.ResolutionLevel
            Case clsConfig.ResolutionLevelType.Aerial
                objCoursePoints = New MinimalCourseM

                'Add the number of lanes and set the course points values
                objCoursePoints.SetNumberOfLanes(intEvenLanes)
                obj3DGraphic.SetCourse(objCoursePoints)

            Case Else
                Dim blnBroadcast As Boolean = False

                'determine whether camera work style is broadcast or oarsman
                Select Case Origin
                    Case SessionOrigin.Demo
                        blnBroadcast = True
                    Case Else
                        blnBroadcast = blnUseBroadcastCameraWork
                End Select

                'Add the number of lanes
                objCoursePoints3D = New BroadcastCourseM
                objCoursePoints3D.SetBlockLength(100.0)
                objCoursePoints3D.SetBlockNames(arrBlocks)
                objCoursePoints3D.SetBuoyInterval(10)
                objCoursePoints3D.SetNormalBuoyName("yellow_buoy_row")
                objCoursePoints3D.SetNumberOfLanes(intEvenLanes)
                objCoursePoints3D.SetSpecialBuoyInterval(250)
                objCoursePoints3D.SetSpecialBuoyName("red_buoy_row")
                obj3DGraphic.SetCourse(objCoursePoints3D)
        End Select

        'Set the director
        Select Case Config.ResolutionLevel
            ' On the aerial level the internet aerial director is used only for internet sessions.
            ' On other levels internet, venue and demo sessions always get the broadcast director,
            ' and other origins depend on blnUseBroadcastCameraWork.
            Case clsConfig.ResolutionLevelType.Aerial
                If Origin = SessionOrigin.Internet Then
                    obj3DGraphic.SetDirector(New DirectorInternetAerialM(IsInternet))
                Else
                    obj3DGraphic.SetDirector(New DirectorAerialM(IsInternet))
                End If
            Case Else
                Select Case Origin
                    Case SessionOrigin.Internet
                        obj3DGraphic.SetDirector(New DirectorBroadcastM(IsInternet))
                    Case SessionOrigin.Venue
                        obj3DGraphic.SetDirector(New DirectorBroadcastM(IsInternet))
                    Case SessionOrigin.Demo
                        obj3DGraphic.SetDirector(New DirectorBroadcastM(IsInternet))
                    Case Else
                        If blnUseBroadcastCameraWork Then
                            obj3DGraphic.SetDirector(New DirectorBroadcastM(IsInternet))
                        Else
                            obj3DGraphic.SetDirector(New DirectorOarsmanM(IsInternet))
                        End If
                End Select
        End Select

        Return obj3DGraphic
    End Function
    ''' <summary>
    ''' Sets only the media and texture paths on a new 2D graphic; IsInternet goes to its
    ''' constructor, and the block list built below is not passed to the graphic.
    ''' </summary>
    Public Function Get2DGraphic(ByVal IsInternet As Boolean) As C2DGraphicM
        Dim obj2DGraphic As New C2DGraphicM(IsInternet)
        Dim arrBlocks As New ArrayList

        obj2DGraphic.SetMediaPath(dirMedia & "\")

        Select Case Config.ResolutionLevel
            Case clsConfig.ResolutionLevelType.High
                strResText = "hires"
            Case clsConfig.ResolutionLevelType.Medium
                strResText = "medres"
            Case clsConfig.ResolutionLevelType.Low
                strResText = "lowres"
            Case Else
                strResText = "hires"
        End Select

        obj2DGraphic.SetTexturePath(dirMedia & "\" & strResText)


        Select Case Config.ResolutionLevel
            Case clsConfig.ResolutionLevelType.WaterOnly
                arrBlocks.Add("block_100m_water")
                arrBlocks.Add("block_100m_water")
            Case clsConfig.ResolutionLevelType.NoTrees
                arrBlocks.Add("block_100m_no_trees")
                arrBlocks.Add("block_100m_no_trees")
            Case Else
                arrBlocks.Add("block_100m_1")
                arrBlocks.Add("block_100m_3")
                arrBlocks.Add("block_100m_1")
                arrBlocks.Add("block_100m_2")
        End Select

        Return obj2DGraphic
    End Function
    ''' <summary>
    ''' Builds the coaching-clinic 3D graphic: textures follow the resolution level as in
    ''' Get3DGraphic, but the course and director are fixed coach types whatever the Origin or
    ''' resolution level.
    ''' </summary>
    Public Function GetCoachingClinicGraphic() As C3DGraphicM
        Dim obj3DGraphic As New C3DGraphicM
        Dim arrBlocks As New ArrayList

        obj3DGraphic.SetMediaPath(dirMedia & "\")

        Select Case Config.ResolutionLevel
            Case clsConfig.ResolutionLevelType.High
                strResText = "hires"
            Case clsConfig.ResolutionLevelType.Medium
                strResText = "medres"
            Case clsConfig.ResolutionLevelType.Low
                strResText = "lowres"
            Case Else
                strResText = "hires"
        End Select

        obj3DGraphic.SetTexturePath(dirMedia & "\" & strResText)

        arrBlocks.Add("block_100m_water")
        arrBlocks.Add("block_100m_water")

        Dim objCoursePoints3D As New CoachCourseM
        obj3DGraphic.SetCourse(objCoursePoints3D)
        obj3DGraphic.SetDirector(New DirectorCoachM())

        Return obj3DGraphic
    End Function
    ''' <summary>
    ''' Turns a stored pace boat into a PaceBoatM, one split per entry, numbered from 1 to
    ''' SplitCount.
    ''' </summary>
    Public Function GetPaceBoatStructure(ByVal intPaceBoatID As Integer) As PaceBoatM
        'Returns the pace boat structure
        Dim arrPaceBoat As New ArrayList
        Dim objPacesetterBoatM As PaceBoat
        Dim Split As Integer
        Dim speSplit As PaceBoatM.PaceBoatSplitM

        objPacesetterBoatM = New PaceBoat(intPaceBoatID)

        For Split = 1 To objPacesetterBoatM.SplitCount
            speSplit = New PaceBoatM.PaceBoatSplitM
            ' Each split length goes into the distance for distance events or the time for time
            ' events; for any other event type both stay at their default.
            Select Case EventType
                Case conEventType.Distance
                    speSplit.distance = objPacesetterBoatM.SplitDuration(Split)
                Case conEventType.Time
                    speSplit.time = objPacesetterBoatM.SplitDuration(Split)
            End Select
            ' Duty cycle is stored as a percentage and pace as a value per 500: SplitDutyCycle 40
            ' gives 0.4 and SplitPace 110 gives 0.22.
            speSplit.dutyCycle = objPacesetterBoatM.SplitDutyCycle(Split) / 100
            speSplit.pace = objPacesetterBoatM.SplitPace(Split) / 500
            speSplit.strokeRate = objPacesetterBoatM.SplitSPM(Split)

            arrPaceBoat.Add(speSplit)
        Next Split

        Return New PaceBoatM(arrPaceBoat)
    End Function
    ''' <summary>
    ''' Loads every stored stroke for intRowID, in the order the query returns them, into a StrokeM.
    ''' </summary>
    Public Function GetStrokes(ByVal intRowID As Integer) As StrokeM
        Dim Parameters() As clsDatabase.typParameters
        Dim arrStrokes As New ArrayList
        Dim Stroke As Integer
        Dim dstStroke As New DataSet
        Dim speStroke As StrokeM.SingleStrokeM

        ' Parameters starts as Nothing; db.AddParameterToArray returns the array to use, which is
        ' why its result is assigned back.
        Parameters = db.AddParameterToArray(Parameters, "RowId", intRowID, OleDb.OleDbType.Integer)

        ' The DataSet returned is expected to hold a table named Stroke, which the loop reads.
        dstStroke = db.GetDataSet(dstStroke, db.sqlGetStrokes, Parameters)
        For Stroke = 0 To dstStroke.Tables("Stroke").Rows.Count - 1
            speStroke = New StrokeM.SingleStrokeM
            With speStroke
                .distance = dstStroke.Tables("Stroke").Rows(Stroke).Item("StrokeDistance")
                .time = dstStroke.Tables("Stroke").Rows(Stroke).Item("StrokeTime")
                .dutyCycle = dstStroke.Tables("Stroke").Rows(Stroke).Item("DutyCycle")
                .strokeRate = dstStroke.Tables("Stroke").Rows(Stroke).Item("StrokeRate")
            End With
            arrStrokes.Add(speStroke)
        Next Stroke

        Return New StrokeM(arrStrokes)
    End Function
    ''' <summary>
    ''' Adds up the distance each playlist segment reports for erg 0 and returns True once that
    ''' total is above zero, so any distance rowed at all counts.
    ''' </summary>
    Public Function HaveRowed(ByVal Session As SessionM) As Boolean
        Dim arrPlayList As ArrayList
        Dim Segment As SegmentM
        Dim speSegmantResults As SegmentM.SegmentResults

        Dim total_distance As Integer = 0
        Dim i As Integer
        Dim StrokeEnumerator As System.Collections.IEnumerator

        arrPlayList = Session.GetPlaylist
        StrokeEnumerator = arrPlayList.GetEnumerator
        i = 0

        Do While StrokeEnumerator.MoveNext
            Segment = CType(StrokeEnumerator.Current, SegmentM)
            speSegmantResults = Segment.GetResults(0)
            total_distance += speSegmantResults.Distance
        Loop

        If total_distance > 0 Then
            HaveRowed = True
        Else
            HaveRowed = False
        End If

    End Function

    ''' <summary>
    ''' Writes a finished session to the database. ErgNo and LaneNo choose whose results are read,
    ''' SaveStrokes and RowerName control stroke saving and its progress form, and Slide adds a
    ''' note. Splits go through CreateSplit on separate connections, while strokes and the row
    ''' totals share one transaction. Follow-up records (plan link, test result, stroke removal,
    ''' slide note) are written after the commit.
    ''' </summary>
    Public Sub SaveRow(ByVal Session As SessionM, ByVal ErgNo As Integer, ByVal LaneNo As Integer, ByVal SaveStrokes As Boolean, ByVal RowerName As String, ByVal Slide As Boolean)
        ' Declared outside the Try so that the final Catch can dispose it.
        Dim conRow As OleDb.OleDbConnection = New OleDb.OleDbConnection(db.DBConnectionString)
        Try


            Dim arrPlayList As ArrayList
            Dim Segment As SegmentM
            Dim speSegmantResults As SegmentM.SegmentResults

            Dim curr_seg As Integer
            Dim i As Integer
            Dim Stroke As Integer
            Dim SegmentEnumerator As System.Collections.IEnumerator
            Dim StrokeEnumerator As System.Collections.IEnumerator
            Dim cmdRow As OleDb.OleDbCommand
            Dim tscRow As OleDbTransaction
            Dim intMaxHR As Integer
            Dim intRowCalories As Decimal
            Dim intAverageHR As Integer
            Dim intLastHR As Integer
            Dim intTotalTime As Integer
            Dim intTotalDistance As Integer
            Dim curStartTime As Date
            Dim intPace As Decimal
            Dim decSplitFromDistance As Decimal
            Dim i_max As Integer
            Dim varID As Integer


            Dim speSegmentTarget As SegmentM.SegmentTarget
            Dim intSplit As Integer
            Dim intCount As Integer
            Dim blnStrokeError As Boolean = False
            Dim blnSplitError As Boolean = False


            conRow.Open()
            tscRow = conRow.BeginTransaction(IsolationLevel.ReadCommitted)
            ' The initial command text is replaced before each execution; the command exists to
            ' carry the transaction for the stroke inserts and the totals update.
            cmdRow = New OleDb.OleDbCommand(db.sqlCreateRow, conRow)
            cmdRow.Transaction = tscRow
            arrPlayList = Session.GetPlaylist
            SegmentEnumerator = arrPlayList.GetEnumerator
            i = 0

            ' Per-segment counters are reset on each pass, so split and stroke ids in the
            ' non-interval path count from 1 within each segment, while i and the running totals
            ' carry across segments.
            Do While SegmentEnumerator.MoveNext
                i_max = 0
                varID = 1
                intSplit = 1
                Stroke = 1  'Sequence within section
                intCount = 0
                curr_seg = 0


                Segment = CType(SegmentEnumerator.Current, SegmentM)

                Try
                    ' LaneNo 0 reads the results of erg ErgNo; any other value reads the results
                    ' of the boat in that lane.
                    If LaneNo = 0 Then
                        speSegmantResults = Segment.GetResults(ErgNo)
                    Else
                        speSegmantResults = Segment.GetBoatResults(LaneNo)
                    End If

                    ' Totals accumulate over segments; intLastHR ends with the last heart rate
                    ' read, which the split loop below may replace with a later value.
                    intTotalTime += speSegmantResults.Time
                    intTotalDistance += speSegmantResults.Distance
                    intRowCalories = intRowCalories + speSegmantResults.Calories
                    intLastHR = speSegmantResults.HeartRate

                    ' Recomputed for each segment over that segment's strokes, from distance 0 to
                    ' the running total distance, so the value saved is the last processed
                    ' segment's. The 0 literal is passed to a ByRef parameter, so the update
                    ' GetAverageHR makes to it is discarded.
                    intAverageHR = GetAverageHR(speSegmantResults.StrokeList.GetEnumerator, 0, intTotalDistance)

                    ' Only the first processed segment sets the row date; Date.FromFileTime throws
                    ' for an out-of-range file time, and then the current time is used instead.
                    If i = 0 Then
                        Try
                            curStartTime = Date.FromFileTime(speSegmantResults.StartTime)
                        Catch ex As Exception
                            curStartTime = Now
                        End Try
                    End If
                    ' Interval sessions store one split per segment, numbered i + 1, with the
                    ' segment's user data as the split type; any other session stores the
                    ' segment's own split list below.
                    If clsSession.IntervalType = conIntervalType.Interval Then
                        'Save the split for a free row
                        clsSession.CreateSplit(i + 1, _
                                        CInt(Segment.GetUserData), _
                                        ValidateNumber(speSegmantResults.Time, 0, 999999999999), _
                                        ValidateNumber(speSegmantResults.Distance, 0, 999999999999), _
                                        ValidateNumber(speSegmantResults.StrokeRate, 0, 999999999999), _
                                        ValidateNumber(speSegmantResults.Pace, 0, 999999999999), _
                                        ValidateNumber(speSegmantResults.HeartRate, 0, 999999999999), _
                                        ValidateNumber(speSegmantResults.Calories, 0, 999999999999), _
                                        ValidateNumber(speSegmantResults.Watts, 0, 999999999999), _
                                        GetAverageHR(speSegmantResults.StrokeList.GetEnumerator, 0, speSegmantResults.Distance))
                        ' Split targets are kept only for training-plan and custom origins; a test
                        ' origin keeps the latest segment heart rate as the candidate maximum.
                        If clsSession.Origin = SessionOrigin.TrainingPlan Or clsSession.Origin = SessionOrigin.Custom Then
                            speSegmentTarget = Segment.GetTarget
                            clsSession.CreateSplitTarget(i + 1, speSegmentTarget.StrokeRateHi, speSegmentTarget.StrokeRateLo, speSegmentTarget.HeartRateHi, speSegmentTarget.HeartRateLo, speSegmentTarget.PaceHi, speSegmentTarget.PaceLo)
                        End If


                        If clsSession.Origin = SessionOrigin.Test Then
                            intMaxHR = speSegmantResults.HeartRate
                        End If

                    Else
                        ' Segment paces are summed here. For interval types other than 2, this sum
                        ' divided by the number of segments is what gets stored as AveragePace.
                        intPace = intPace + speSegmantResults.Pace
                        ' Each split's average heart rate covers strokes from the end distance of
                        ' the previous split to this one. Example: splits ending at 500 and 1000
                        ' average strokes at 0–500 and then 500–1000, both ends inclusive.
                        ' decSplitFromDistance is a Decimal passed ByRef to a Double parameter; VB
                        ' copies it in and back out, which moves it forward. It is not reset
                        ' between segments.
                        StrokeEnumerator = speSegmantResults.SplitList.GetEnumerator
                        Do While StrokeEnumerator.MoveNext
                            'Save the split
                            clsSession.CreateSplit(intSplit, _
                                                    CInt(Segment.GetUserData), _
                                                    ValidateNumber(CType(StrokeEnumerator.Current, SegmentM.SegmentSplit).Time, 0, 999999999999), _
                                                    ValidateNumber(CType(StrokeEnumerator.Current, SegmentM.SegmentSplit).Distance, 0, 999999999999), _
                                                    ValidateNumber(CType(StrokeEnumerator.Current, SegmentM.SegmentSplit).StrokeRate, 0, 999999999999), _
                                                    ValidateNumber(CType(StrokeEnumerator.Current, SegmentM.SegmentSplit).Pace, 0, 999999999999), _
                                                    ValidateNumber(CType(StrokeEnumerator.Current, SegmentM.SegmentSplit).HeartRate, 0, 999999999999), _
                                                    ValidateNumber(CType(StrokeEnumerator.Current, SegmentM.SegmentSplit).Calories, 0, 999999999999), _
                                                    ValidateNumber(CType(StrokeEnumerator.Current, SegmentM.SegmentSplit).Watts, 0, 999999999999), _
                                                    GetAverageHR(speSegmantResults.StrokeList.GetEnumerator, decSplitFromDistance, CType(StrokeEnumerator.Current, SegmentM.SegmentSplit).Distance))

                            intLastHR = CType(StrokeEnumerator.Current, SegmentM.SegmentSplit).HeartRate

                            intSplit += 1
                        Loop

                        ' Strokes are counted in a first pass so that progress can be shown as a
                        ' percentage; Reset then rewinds the enumerator for the insert pass.
                        If SaveStrokes Then
                            Try
                                Application.DoEvents()
                                frmLoading.ShowForm(frmLoading.conLoadingImage.SavingStrokes, RowerName)

                                frmLoading.pgbProgress.Value = 0

                                StrokeEnumerator = speSegmantResults.StrokeList.GetEnumerator
                                intCount = 0

                                Do While StrokeEnumerator.MoveNext
                                    intCount = intCount + 1
                                Loop
                                StrokeEnumerator.Reset()

                                Do While StrokeEnumerator.MoveNext
                                    Application.DoEvents()
                                    ' Progress uses the 1-based stroke number: four strokes show
                                    ' 25, 50, 75 and 100. With no strokes the loop does not run,
                                    ' so there is no division by zero.
                                    frmLoading.pgbProgress.Value = (Stroke / intCount) * 100
                                    frmLoading.pgbProgress.Refresh()

                                    'Save the stroke
                                    cmdRow.CommandText = db.sqlCreateStroke
                                    ' Parameters are cleared before each stroke and re-added in
                                    ' the positional order of db.sqlCreateStroke.
                                    cmdRow.Parameters.Clear()
                                    cmdRow.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = clsSession.RowID
                                    cmdRow.Parameters.Add("@StrokeID", OleDb.OleDbType.Numeric).Value = Stroke
                                    cmdRow.Parameters.Add("@StrokeTime", OleDb.OleDbType.Numeric).Value = ValidateNumber(CType(StrokeEnumerator.Current, SegmentM.SegmentStroke).Time, 0, 999999999999)
                                    cmdRow.Parameters.Add("@StrokeDistance", OleDb.OleDbType.Double).Value = ValidateNumber(CType(StrokeEnumerator.Current, SegmentM.SegmentStroke).Distance, 0, 999999999999)
                                    cmdRow.Parameters.Add("@DutyCycle", OleDb.OleDbType.Double).Value = ValidateNumber(CType(StrokeEnumerator.Current, SegmentM.SegmentStroke).DutyCycle, 0, 999999999999)
                                    cmdRow.Parameters.Add("@StrokeRate", OleDb.OleDbType.Double).Value = ValidateNumber(CType(StrokeEnumerator.Current, SegmentM.SegmentStroke).StrokeRate, 0, 999999999999)
                                    cmdRow.Parameters.Add("@Pace", OleDb.OleDbType.Double).Value = ValidateNumber(CType(StrokeEnumerator.Current, SegmentM.SegmentStroke).Pace, 0, 999999999999)
                                    cmdRow.Parameters.Add("@HR", OleDb.OleDbType.Double).Value = ValidateNumber(CType(StrokeEnumerator.Current, SegmentM.SegmentStroke).HeartRate, 0, 999999999999)
                                    cmdRow.Parameters.Add("@Calories", OleDb.OleDbType.Double).Value = ValidateNumber(CType(StrokeEnumerator.Current, SegmentM.SegmentStroke).Calories, 0, 999999999999)
                                    cmdRow.Parameters.Add("@Watts", OleDb.OleDbType.Double).Value = ValidateNumber(CType(StrokeEnumerator.Current, SegmentM.SegmentStroke).Watts, 0, 999999999999)

                                    ' Stroke inserts run on cmdRow and so belong to the row
                                    ' transaction, unlike the splits.
                                    db.ExecuteNonQuery(cmdRow)
                                    Stroke += 1

                                Loop
                            Catch ex As Exception
                                Dim frmErrorPrompt As New frmResPrompt

                                With frmErrorPrompt
                                    .HelpTopic = "Electrical_Interference"
                                    .btnSettings.Visible = False
                                    .btnHelp.Visible = True
                                    .btnOK.Top = .Height - .btnOK.Height - 40
                                    .btnOK.Left = .Width - .btnOK.Width - 24
                                    .btnHelp.Top = .btnOK.Top
                                    .btnHelp.Left = .btnOK.Left - .btnHelp.Width - 24
                                    .rtbPrompt.Visible = False
                                    .chkShowAgain.Top = .Height - .btnOK.Height - 28
                                    .chkShowAgain.Visible = False
                                    .TopMost = False
                                    .Text = ml_string(866, "Strokes not Saved")
                                    .lblPrompt.Text = ml_string(867, "There is a problem with the stroke data from this row.  The splits and " & _
                                                                       "totals have been saved but the stroke data has not been saved.  This problem " & _
                                                                       "may have resulted from electrical interference picked up on the PM2+ serial cable.  " & _
                                                                       "Please click Help for advice on resolving electrical interference issues.")
                                    Beep()
                                    .ShowDialog()
                                    .Dispose()
                                    ' Marks the strokes for removal after the commit; the splits
                                    ' and totals are still saved, and the loop goes on to later
                                    ' segments.
                                    blnStrokeError = True
                                End With

                            End Try
                        End If
                        ' Hidden after each non-interval segment, whether or not the form was
                        ' shown.
                        frmLoading.HideForm()
                    End If
                    ' Counts only segments that completed; a segment that throws
                    ' NullReferenceException is skipped without incrementing i, so it does not
                    ' count toward the pace average or the interval split numbers.
                    i = i + 1
                Catch enx As NullReferenceException
                    'Skip this segment
                Catch eix As System.InvalidCastException
                    ' A bad cast in the split data is treated as fatal for the whole row: the user
                    ' is told, and the flag below makes the code after the loop abandon the save.
                    Dim frmErrorPrompt As New frmResPrompt

                    With frmErrorPrompt
                        .HelpTopic = "Electrical_Interference"
                        .btnSettings.Visible = False
                        .btnHelp.Visible = True
                        .btnOK.Top = .Height - .btnOK.Height - 40
                        .btnOK.Left = .Width - .btnOK.Width - 24
                        .btnHelp.Top = .btnOK.Top
                        .btnHelp.Left = .btnOK.Left - .btnHelp.Width - 24
                        .rtbPrompt.Visible = False
                        .chkShowAgain.Top = .Height - .btnOK.Height - 28
                        .chkShowAgain.Visible = False
                        .TopMost = False
                        .Text = ml_string(868, "Row not Saved")
                        .lblPrompt.Text = ml_string(869, "There was a critical problem with the split data from this row.  Therefore," & _
                                                            " the row can not be saved.  This problem may have resulted from electrical interference picked up on the PM2+ serial cable.  " & _
                                                            "Please click Help for advice on resolving electrical interference issues.")
                        Beep()
                        .ShowDialog()
                        .Dispose()
                        blnSplitError = True
                    End With
                Finally

                End Try
            Loop
            ' Rolls back the strokes and closes the transaction's connection, then deletes the Row
            ' itself on a new connection. Splits already committed through CreateSplit are left
            ' pointing at a missing row, the case that CleanUpRowingLog's orphan deletes remove.
            If blnSplitError Then
                tscRow.Rollback()
                cmdRow.Dispose()
                conRow.Dispose()
                Dim conDeleteRow As New OleDb.OleDbConnection(db.DBConnectionString)
                Dim cmdDeleteRow As New OleDb.OleDbCommand("DELETE FROM [Row] WHERE RowId = @RowId", conDeleteRow)

                cmdDeleteRow.Parameters.Add("RowID", OleDb.OleDbType.Integer).Value = clsSession.RowID
                conDeleteRow.Open()
                cmdDeleteRow.ExecuteNonQuery()
                cmdDeleteRow.Dispose()
                conDeleteRow.Dispose()
                Exit Sub
            End If
            ' Updates the row totals inside the still-open transaction; RowID is added last to
            ' match its position in db.sqlUpdateRowStats.
            cmdRow.CommandText = db.sqlUpdateRowStats
            cmdRow.Parameters.Clear()
            cmdRow.Parameters.Add("@RowDate", OleDb.OleDbType.Date).Value = curStartTime
            cmdRow.Parameters.Add("@TotalTime", OleDb.OleDbType.Numeric).Value = intTotalTime
            cmdRow.Parameters.Add("@TotalDistance", OleDb.OleDbType.Double).Value = intTotalDistance
            ' Turns the summed segment paces into a mean: paces 0.2 and 0.22 over two segments
            ' give 0.21.
            If i > 0 Then intPace = intPace / i
            ' Interval type 2 with a non-zero distance computes pace from the totals as (time /
            ' 1000) / distance: 420000 and 2000 give 0.21; any other case stores the averaged
            ' segment pace.
            cmdRow.Parameters.Add("@AveragePace", OleDb.OleDbType.Double).Value = IIf(clsSession.IntervalType <> 2 Or intTotalDistance = 0, intPace, (intTotalTime / 1000) / intTotalDistance)
            ' Calories are summed as Decimal and rounded to a whole number by the Integer
            ' conversion before storage.
            cmdRow.Parameters.Add("@TotalCalories", OleDb.OleDbType.Double).Value = CType(intRowCalories, Integer)
            cmdRow.Parameters.Add("@AverageHR", OleDb.OleDbType.Double).Value = intAverageHR
            cmdRow.Parameters.Add("@LastHR", OleDb.OleDbType.Double).Value = intLastHR
            ' The duty cycle saved is the user's configured default, not one measured from the
            ' strokes.
            cmdRow.Parameters.Add("@DutyCycle", OleDb.OleDbType.Numeric).Value = clsUser.SessionDefaults.DutyCycle

            cmdRow.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = clsSession.RowID

            db.ExecuteNonQuery(cmdRow)

            tscRow.Commit()
            cmdRow.Dispose()
            conRow.Close()
            conRow.Dispose()

            ' Runs after the commit and opens its own transaction, so a failure here leaves the
            ' committed row in place.
            If clsSession.TrainingPlanSessionID > 0 Then
                clsSession.CreateTrainingPlanSessionRow()
            End If

            ' Test sessions 14 and 15 scale the recorded maximum by the perceived value entered in
            ' the form: 180 / 100 × 95 = 171.
            If clsSession.Origin = SessionOrigin.Test Then
                If clsSession.SessionID = 14 Or _
                   clsSession.SessionID = 15 Then
                    Dim frmPerceivedMaxHR As New frmPerceivedMaxHR
                    frmPerceivedMaxHR.ShowDialog()
                    intMaxHR = CInt(intMaxHR / 100 * frmPerceivedMaxHR.GetPerceivedMaxHR)
                    frmPerceivedMaxHR.Dispose()
                End If

                clsSession.CreateRowTestResult(intMaxHR)
            End If

            ' Deletes every stroke stored for the row, including those committed before the error,
            ' so the row keeps splits and totals but no strokes.
            If blnStrokeError Then
                Dim conDeleteStroke As New OleDb.OleDbConnection(db.DBConnectionString)
                Dim cmdDeleteStroke As New OleDb.OleDbCommand("DELETE FROM Stroke WHERE RowId = @RowId", conDeleteStroke)

                cmdDeleteStroke.Parameters.Add("RowID", OleDb.OleDbType.Integer).Value = clsSession.RowID
                conDeleteStroke.Open()
                cmdDeleteStroke.ExecuteNonQuery()
                cmdDeleteStroke.Dispose()
                conDeleteStroke.Dispose()
            End If

            ' The note is written only when Slide is True, so its Value column holds the text
            ' True.
            If Slide Then
                Dim conNote As New OleDbConnection(db.DBConnectionString)
                Dim cmdNote As New OleDb.OleDbCommand("INSERT INTO RowNote (RowID, TypeID, [Value]) VALUES (@RowID, 4, @Value)", conNote)

                cmdNote.Parameters.Add("@RowID", OleDb.OleDbType.Integer).Value = clsSession.RowID
                cmdNote.Parameters.Add("@Value", OleDb.OleDbType.VarChar).Value = Slide.ToString

                conNote.Open()

                cmdNote.ExecuteNonQuery()
                cmdNote.Dispose()
                conNote.Dispose()
            End If

        Catch ex As Exception
            ' Disposing the connection closes it and discards an uncommitted transaction; the
            ' error is then shown to the user instead of being rethrown.
            conRow.Dispose()
            DisplayError("SessionSetup:SavingSession", ex, False)
        End Try
    End Sub
    Public Sub CleanUpRowingLog()
        ' Only runs when clsSession holds a row id above 0, and every id used below comes from
        ' clsSession rather than this instance.
        If clsSession.RowID > 0 Then
            Dim conRow As New OleDbConnection(db.DBConnectionString)
            Dim cmdRow As OleDbCommand

            ' Deletes the current row only if its total distance is 0 and it either has a type 2
            ' split with zero distance or has no split at all, found through the left join with a
            ' null SplitID.
            Dim strCleanUp As String = "DELETE FROM Row WHERE Row.RowID IN (SELECT Row.RowID FROM Row LEFT JOIN Split ON Row.RowID = Split.RowID WHERE (Split.SplitTypeID = 2 AND Split.Distance = 0 AND Row.TotalDistance = 0) OR (IsNull(Split.SplitID) AND Row.TotalDistance = 0)) AND Row.RowID =  @RowId"

            cmdRow = New OleDb.OleDbCommand(strCleanUp, conRow)
            cmdRow.Parameters.Add("RowID", OleDb.OleDbType.Integer).Value = clsSession.RowID

            conRow.Open()
            cmdRow.ExecuteNonQuery()
            ' The orphan deletes that follow match on a missing Row for every RowID in each child
            ' table, not only the current one, and they run after the row delete so that its
            ' children are included.
            cmdRow.CommandText = "DELETE Split.* FROM Row RIGHT JOIN Split ON Row.RowID = Split.RowID WHERE Row.RowID Is Null "
            cmdRow.ExecuteNonQuery()
            cmdRow.CommandText = "DELETE SplitTarget.* FROM Row RIGHT JOIN SplitTarget ON Row.RowID = SplitTarget.RowID WHERE Row.RowID Is Null "
            cmdRow.ExecuteNonQuery()
            cmdRow.CommandText = "DELETE Stroke.* FROM Row RIGHT JOIN Stroke ON Row.RowID = Stroke.RowID WHERE Row.RowID Is Null "
            cmdRow.ExecuteNonQuery()
            cmdRow.CommandText = "DELETE SessionRow.* FROM Row RIGHT JOIN SessionRow ON Row.RowID = SessionRow.RowID WHERE Row.RowID Is Null "
            cmdRow.ExecuteNonQuery()
            cmdRow.CommandText = "DELETE RowTestResult.* FROM Row RIGHT JOIN RowTestResult ON Row.RowID = RowTestResult.RowID WHERE Row.RowID Is Null "
            cmdRow.ExecuteNonQuery()
            cmdRow.CommandText = "DELETE TrainingPlanSessionRow.* FROM Row RIGHT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID WHERE Row.RowID Is Null "
            cmdRow.ExecuteNonQuery()
            cmdRow.CommandText = "DELETE RowNote.* FROM Row RIGHT JOIN RowNote ON Row.RowID = RowNote.RowID WHERE Row.RowID Is Null "
            cmdRow.ExecuteNonQuery()

            conRow.Close()
            conRow.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Averages the heart rate of strokes whose distance lies from FromDistance to ToDistance
    ''' inclusive, and then moves FromDistance up to ToDistance so that the next call carries on
    ''' from there. With no stroke in range the result is 0.
    ''' </summary>
    Public Function GetAverageHR(ByVal StrokeEnumerator As System.Collections.IEnumerator, ByRef FromDistance As Double, ByVal ToDistance As Double) As Integer
        Dim StrokeCount As Integer
        Dim CumulHR As Integer
        StrokeCount = 0
        CumulHR = 0

        StrokeCount = 0
        CumulHR = 0

        ' The enumerator is rewound first, so callers can pass the same stroke list enumerator for
        ' every split.
        StrokeEnumerator.Reset()
        Do While StrokeEnumerator.MoveNext
            If CType(StrokeEnumerator.Current, SegmentM.SegmentStroke).Distance >= FromDistance And CType(StrokeEnumerator.Current, SegmentM.SegmentStroke).Distance <= ToDistance Then
                StrokeCount += 1
                CumulHR += CType(StrokeEnumerator.Current, SegmentM.SegmentStroke).HeartRate
            ElseIf CType(StrokeEnumerator.Current, SegmentM.SegmentStroke).Distance > ToDistance Then
                ' Stops at the first stroke past ToDistance, which assumes strokes are in
                ' ascending distance order; a stroke placed out of order after that point is never
                ' counted.
                Exit Do
            End If
            Application.DoEvents()
        Loop
        ' Written back to the caller only when it passed a variable; the literal 0 used for the
        ' segment-wide average leaves nothing to update.
        FromDistance = ToDistance

        If StrokeCount > 0 Then
            ' The quotient is converted to Integer with banker's rounding: heart rates 150 and 151
            ' average 150.5 and give 150, while 151 and 152 average 151.5 and give 152.
            GetAverageHR = CumulHR / StrokeCount
        Else
            GetAverageHR = 0
        End If
    End Function

#End Region

End Class
