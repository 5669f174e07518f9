' Holds the settings of one rowing session for a user and moves them between the database, the
' realtime session engine and the on-screen graphics. Plain properties carry identifiers, event
' type, duration and warm-up values, while several getters and Get methods read fresh values from
' OleDb queries each time they run. The setup methods build a SessionM with a graphic, a rower and
' a one-segment playlist, and keep that session so RunWarmUp or RunWarmDown can start it later.
' After a row, CreateRow, SaveRow and the Create methods write the row, its splits, targets,
' strokes and test result, all keyed by RowID, which must be set first, for example by
' GetNextRowID. Several steps go through clsSession, clsUser and db rather than Me, so their
' results depend on that shared state as well as on this instance.
Imports Rowpro.Realtime.Interop
Imports Atalasoft.ImgX6Net
Imports SessionServer

<Serializable()>
Public Class clsSessionA


    Private intUserID As Integer
    Private intRowID As Integer
    Private intSessionID As Integer
    Private intTrainingPlanSessionID As Integer
    Private intSessionOrigin As Integer
    ''' <summary>
    ''' Holds the last SessionOriginTitle lookup. The property refreshes it on every read, and
    ''' nothing else reads the field.
    ''' </summary>
    Private strSessionOriginTitle As String
    Private intSessionType As Integer
    Private intStartType As Integer
    Private intSessionGraphic As Integer
    Private intEventType As Integer
    Private strEventUnit As String
    Private strFormat As String
    ''' <summary>
    ''' Texture folder name. Get3DGraphic, Get2DGraphic and GetCoachingClinicGraphic set it as a
    ''' side effect, based on the configured resolution level.
    ''' </summary>
    Private strResText As String
    ''' <summary>
    ''' Overwritten by every read of IntervalType, which queries the database each time instead of
    ''' using this stored value.
    ''' </summary>
    Private intIntervalType As Integer
    Private intDuration As Integer
    Private intWarmUp As Integer
    Private intWarmDown As Integer
    ''' <summary>
    ''' Created together with the instance and exposed only through the read-only Field property.
    ''' Callers can change its contents but cannot replace it.
    ''' </summary>
    Private objField As New clsField
    Private blnIncludesStops As Boolean = False
    Private intTPSessionRowID As Integer

    ''' <summary>
    ''' The session built by the most recent SetUpWarmUp or SetUpWarmDown call. RunWarmUp and
    ''' RunWarmDown both start whatever this holds, so one of the setups must run first.
    ''' </summary>
    Private objWarmUpDownSession As SessionM
    Private intWarmUpDn As Integer

    Public Property UserID() As Integer
        Get
            Return Me.intUserID
        End Get
        Set(ByVal Value As Integer)
            ' Assigning a user also makes that ID current through clsUser.SetCurrentUser, so this
            ' setter has an effect outside this instance.
            Me.intUserID = Value
            clsUser.SetCurrentUser(Value)
        End Set
    End Property

    Public Property RowID() As Integer
        Get
            Return Me.intRowID
        End Get
        Set(ByVal Value As Integer)
            Me.intRowID = Value
        End Set
    End Property

    Public Property SessionID() As Integer
        Get
            Return Me.intSessionID
        End Get
        Set(ByVal Value As Integer)
            Me.intSessionID = Value
        End Set
    End Property

    Public Property TrainingPlanSessionID() As Integer
        Get
            Return Me.intTrainingPlanSessionID
        End Get
        Set(ByVal Value As Integer)
            Me.intTrainingPlanSessionID = Value
        End Set
    End Property

    Public Property SessionOrigin() As Integer
        Get
            Return Me.intSessionOrigin
        End Get
        Set(ByVal Value As Integer)
            Me.intSessionOrigin = Value
        End Set
    End Property

    Public ReadOnly Property SessionOriginTitle() As String
        Get
            ' Queries the title on every read by concatenating the origin into the SQL text.
            ' SessionOrigin is an Integer, so only digits are concatenated.
            strSessionOriginTitle = db.GetString("SELECT Title FROM SessionOrigin WHERE SessionOriginID = " & Me.SessionOrigin)
            Return strSessionOriginTitle
        End Get
    End Property

    Public Property SessionType() As Integer
        Get
            Return Me.intSessionType
        End Get
        Set(ByVal Value As Integer)
            ' Changing the session type reruns GetSplits, which queries UserSessionDefaults. Its
            ' return value is discarded here.
            Me.intSessionType = Value
            GetSplits()
        End Set
    End Property

    Public Property StartType() As Integer
        Get
            Return Me.intStartType
        End Get
        Set(ByVal Value As Integer)
            Me.intStartType = Value
        End Set
    End Property

    Public Property SessionGraphic() As Integer
        Get
            Return Me.intSessionGraphic
        End Get
        Set(ByVal Value As Integer)
            Me.intSessionGraphic = Value
        End Set
    End Property

    Public Property EventType() As Integer
        Get
            Return Me.intEventType
        End Get
        Set(ByVal Value As Integer)
            Me.intEventType = Value
        End Set
    End Property

    Public ReadOnly Property EventUnit() As String
        Get
            ' Type 1 and type 3 both display as meters and type 2 as minutes and seconds. Any
            ' other value, including the 0 that GetEventType sets when no session is found, gives
            ' an empty suffix.
            Select Case EventType
                Case 1, 3
                    Return "(meters)"
                Case 2
                    Return "(mm:ss)"
                Case Else
                    Return ""
            End Select
        End Get
    End Property

    Public Property Format() As String
        Get
            Return Me.strFormat
        End Get
        Set(ByVal Value As String)
            Me.strFormat = Value
        End Set
    End Property


    Public ReadOnly Property EventUnitName() As String
        Get
            ' Unlike EventUnit, type 3 has no unit name here and gives an empty string.
            Select Case EventType
                Case 1
                    Return "meter"
                Case 2
                    Return "minute"
                Case Else
                    Return ""
            End Select
        End Get
    End Property

    Public ReadOnly Property IntervalType() As Integer
        Get
            ' Reads the interval type of the current SessionType from the SessionType table on
            ' every access. CanRace tests the result for 1, and SaveRow tests clsSession's value
            ' for 2.
            Me.intIntervalType = db.GetInteger("SELECT IntervalTypeID FROM SessionType WHERE SessionTypeID = " & Me.SessionType)
            Return Me.intIntervalType
        End Get
    End Property

    Public Property Duration() As Integer
        Get
            Return Me.intDuration
        End Get
        Set(ByVal Value As Integer)
            Me.intDuration = Value
        End Set
    End Property

    Public Property WarmUp() As Integer
        Get
            Return Me.intWarmUp
        End Get
        Set(ByVal Value As Integer)
            ' intWarmUp is a field, so passing it ByRef lets ValidateWarmUpDn raise it in place.
            ' The check uses the current EventType, so set EventType before WarmUp or the old type
            ' decides the minimum.
            Me.intWarmUp = Value
            ValidateWarmUpDn(intWarmUp, EventType)

        End Set
    End Property

    Public Property WarmDown() As Integer
        Get
            Return Me.intWarmDown
        End Get
        Set(ByVal Value As Integer)
            ' Validated the same way as WarmUp, so a non-time warm-down of 1 to 99 becomes 100.
            Me.intWarmDown = Value
            ValidateWarmUpDn(intWarmDown, EventType)

        End Set
    End Property

    Public Property IncludesStops() As Boolean
        Get
            Return Me.blnIncludesStops
        End Get
        Set(ByVal Value As Boolean)
            Me.blnIncludesStops = Value
        End Set
    End Property


    Public Property TPSessionRowID() As Integer
        Get
            Return Me.intTPSessionRowID
        End Get
        Set(ByVal Value As Integer)
            Me.intTPSessionRowID = Value
        End Set
    End Property

    Public ReadOnly Property Field() As clsField
        Get
            Field = Me.objField
        End Get
    End Property

    Public Sub GetNextRowID()
        ' Asks db.GetNextID for a new RowID from the Row table's RowID column. CreateRow,
        ' CreateSplit, CreateSplitTarget, CreateRowTestResult and CreateTrainingPlanSessionRow all
        ' write under this value, so call this first.
        Me.RowID = db.GetNextID("Row", "RowID")
    End Sub

    ''' <summary>
    ''' Returns a split size from the user's stored defaults. With SplitType 0 and a distance or
    ''' time event, it divides Duration by SplitNo using integer division: 2000 \ 4 = 500 and 1999 \
    ''' 4 = 499. With SplitType 1 it returns the stored SplitDistance or SplitTime, unless
    ''' blnDefault asks for the SplitNo division instead. Any other split type, any other event
    ''' type, or a missing defaults row returns 0.
    ''' </summary>
    Public Function GetSplits(Optional ByVal blnDefault As Boolean = False) As Integer
        Dim cnDB As New OleDb.OleDbConnection(DBConnectionString)
        Dim daDB As New OleDb.OleDbDataAdapter
        Dim dsDB As New DataSet()

        ' The connection is opened only around Fill and disposed right after. The rest of the
        ' method works on the disconnected DataSet.
        daDB.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM UserSessionDefaults WHERE UserId = @UserID", cnDB)
        ' OleDb binds parameters by position, so this one parameter fills @UserID whatever name it
        ' is added under.
        daDB.SelectCommand.Parameters.Add("UserId", OleDb.OleDbType.Integer).Value = UserID
        cnDB.Open()
        daDB.Fill(dsDB, "UserSessionDefault")
        cnDB.Close()
        cnDB.Dispose()

        If dsDB.Tables("UserSessionDefault").Rows.Count > 0 Then
            ' Only the first defaults row for the user is used. If SplitType is neither 0 nor 1,
            ' no Return runs and the function returns its default of 0.
            Select Case dsDB.Tables("UserSessionDefault").Rows(0)("SplitType")
                Case 0
                    Select Case EventType
                        Case 1, 2
                            Return (Duration \ dsDB.Tables("UserSessionDefault").Rows(0)("SplitNo"))
                        Case Else
                            Return 0
                    End Select
                Case 1
                    Select Case EventType
                        Case 1
                            If blnDefault Then
                                Return (Duration \ dsDB.Tables("UserSessionDefault").Rows(0)("SplitNo"))
                            Else
                                ' The stored value is returned as is and converted to Integer on
                                ' the way out.
                                Return dsDB.Tables("UserSessionDefault").Rows(0)("SplitDistance")
                            End If
                        Case 2
                            If blnDefault Then
                                Return (Duration \ dsDB.Tables("UserSessionDefault").Rows(0)("SplitNo"))
                            Else
                                Return dsDB.Tables("UserSessionDefault").Rows(0)("SplitTime")
                            End If
                        Case Else
                            Return 0
                    End Select
            End Select
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Raises a split below one thirtieth of Duration up to that minimum. The division is floating
    ''' point and the Integer assignment rounds ties to even: Duration 2000 gives 66.67, stored as
    ''' 67, and Duration 1000 gives 33.33, stored as 33.
    ''' </summary>
    Public Sub ValidateSplit(ByRef Value As Integer)

        ' Both branches apply the same minimum, so the event type does not change the result.
        Select Case Me.EventType
            Case 2
                If Value < Duration / 30 Then
                    Value = Duration / 30
                End If
            Case Else
                If Value < Duration / 30 Then
                    Value = Duration / 30
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Time events (type 2) pass through unchanged. For any other type, a warm value from 1 to 99
    ''' is raised to 100, while 0 stays 0 and negative values pass through.
    ''' </summary>
    Public Sub ValidateWarmUpDn(ByRef Value As Integer, _
        ByVal EventType As Integer)

        Select Case EventType
            Case 2
            Case Else
                If Value > 0 And Value < 100 Then
                    Value = 100
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Loads the user's default warm-up and warm-down for the current EventType: distance columns
    ''' for type 1, time columns for type 2, and 0 for type 3 or for a user with no defaults row.
    ''' Assigning through the properties runs ValidateWarmUpDn, so a stored distance of 50 becomes
    ''' 100. Any other event type leaves both values unchanged.
    ''' </summary>
    Public Sub GetWarmUpDown()
        Dim cnDB As New OleDb.OleDbConnection(DBConnectionString)
        Dim daDB As New OleDb.OleDbDataAdapter
        Dim dsDB As New DataSet()

        daDB.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM UserSessionDefaults WHERE UserId = @UserID", cnDB)
        daDB.SelectCommand.Parameters.Add("UserId", OleDb.OleDbType.Integer).Value = UserID
        cnDB.Open()
        daDB.Fill(dsDB, "UserSessionDefault")
        cnDB.Close()
        cnDB.Dispose()

        If dsDB.Tables("UserSessionDefault").Rows.Count > 0 Then
            Select Case EventType
                Case 1 'Distance
                    Me.WarmUp = dsDB.Tables("UserSessionDefault").Rows(0)("WarmUpDistance")
                    Me.WarmDown = dsDB.Tables("UserSessionDefault").Rows(0)("WarmDownDistance")
                Case 2 'Time
                    Me.WarmUp = dsDB.Tables("UserSessionDefault").Rows(0)("WarmUpTime")
                    Me.WarmDown = dsDB.Tables("UserSessionDefault").Rows(0)("WarmDownTime")
                Case 3 'Custom
                    Me.WarmUp = 0
                    Me.WarmDown = 0
            End Select
        Else
            Me.WarmUp = 0
            Me.WarmDown = 0
        End If

    End Sub

    ''' <summary>
    ''' True only when IntervalType, read fresh from the database, is 1.
    ''' </summary>
    Public Function CanRace() As Boolean
        If Me.IntervalType = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Copies the session's UnitID into EventType, or sets 0 when SessionID matches no session.
    ''' EventUnit, GetSplits, GetWarmUpDown, the playlist builder and GetPaceBoatStructure all
    ''' branch on this value, so it must be loaded before they run.
    ''' </summary>
    Public Sub GetEventType()
        Dim cnDB As New OleDb.OleDbConnection(DBConnectionString)
        Dim daDB As New OleDb.OleDbDataAdapter
        Dim dsDB As New DataSet()

        daDB.SelectCommand = New OleDb.OleDbCommand("SELECT UnitID FROM [Session] WHERE SessionId = @SessionID", cnDB)
        daDB.SelectCommand.Parameters.Add("SessionID", OleDb.OleDbType.Integer).Value = Me.SessionID
        cnDB.Open()
        daDB.Fill(dsDB, "Session")
        cnDB.Close()
        cnDB.Dispose()

        If dsDB.Tables("Session").Rows.Count > 0 Then
            Me.EventType = dsDB.Tables("Session").Rows(0).Item("UnitID")
        Else
            Me.EventType = 0
        End If
    End Sub

    ''' <summary>
    ''' Returns the training plan that owns TrainingPlanSessionID, or 0 when no row matches.
    ''' </summary>
    Public Function GetTrainingPlanID() As Integer
        Dim cnDB As New OleDb.OleDbConnection(DBConnectionString)
        Dim daDB As New OleDb.OleDbDataAdapter
        Dim dsDB As New DataSet()

        daDB.SelectCommand = New OleDb.OleDbCommand("SELECT TrainingPlanID FROM [TrainingPlanSession] WHERE TrainingPlanSessionID = @TrainingPlanSessionID", cnDB)
        daDB.SelectCommand.Parameters.Add("TrainingPlanSessionID", OleDb.OleDbType.Integer).Value = Me.TrainingPlanSessionID
        cnDB.Open()
        daDB.Fill(dsDB, "TrainingPlan")
        cnDB.Close()
        cnDB.Dispose()

        If dsDB.Tables("TrainingPlan").Rows.Count > 0 Then
            Return dsDB.Tables("TrainingPlan").Rows(0).Item("TrainingPlanID")
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Returns the Day column of the training plan session, or 0 when no row matches.
    ''' </summary>
    Public Function GetTrainingPlanSessionDay() As Integer
        Dim cnDB As New OleDb.OleDbConnection(DBConnectionString)
        Dim daDB As New OleDb.OleDbDataAdapter
        Dim dsDB As New DataSet()

        daDB.SelectCommand = New OleDb.OleDbCommand("SELECT [Day] FROM [TrainingPlanSession] WHERE TrainingPlanSessionID = @TrainingPlanSessionID", cnDB)
        daDB.SelectCommand.Parameters.Add("TrainingPlanSessionID", OleDb.OleDbType.Integer).Value = Me.TrainingPlanSessionID
        cnDB.Open()
        daDB.Fill(dsDB, "TrainingPlan")
        cnDB.Close()
        cnDB.Dispose()

        If dsDB.Tables("TrainingPlan").Rows.Count > 0 Then
            Return dsDB.Tables("TrainingPlan").Rows(0).Item("Day")
        Else
            Return 0
        End If
    End Function

    Public Sub GetSessionType()
        ' The result is written to clsSession, not to Me, so this instance's SessionType changes
        ' only if both refer to the same object.
        clsSession.SessionType = db.GetInteger("SELECT TypeID FROM [Session] WHERE SessionId = " & Me.SessionID)
    End Sub

    ''' <summary>
    ''' Loads Duration for SessionID, or 0 when there is no such session. GetSplits, ValidateSplit
    ''' and the SplitNo division all read Duration, so load it before using them.
    ''' </summary>
    Public Sub GetDuration()
        Dim cnDB As New OleDb.OleDbConnection(DBConnectionString)
        Dim daDB As New OleDb.OleDbDataAdapter
        Dim dsDB As New DataSet()

        daDB.SelectCommand = New OleDb.OleDbCommand("SELECT Duration FROM [Session] WHERE SessionId = @SessionID", cnDB)
        daDB.SelectCommand.Parameters.Add("SessionID", OleDb.OleDbType.Integer).Value = Me.SessionID
        cnDB.Open()
        daDB.Fill(dsDB, "Session")
        cnDB.Close()
        cnDB.Dispose()

        If dsDB.Tables("Session").Rows.Count > 0 Then
            Me.Duration = dsDB.Tables("Session").Rows(0).Item("Duration")
        Else
            Me.Duration = 0
        End If
    End Sub

    ''' <summary>
    ''' Builds one distance segment per SessionInterval row, in the order the query returns them.
    ''' Each segment gets the row's Duration for both of its length arguments and a new, unfilled
    ''' target. The list then becomes the session's playlist, and no rows gives an empty playlist.
    ''' </summary>
    Public Sub RunCustom(ByRef objSession As SessionM)
        Dim cnDB As New OleDb.OleDbConnection(DBConnectionString)
        Dim daDB As New OleDb.OleDbDataAdapter
        Dim dsDB As New DataSet()
        Dim arlPlaylist As New ArrayList
        Dim objSegment As SegmentM
        Dim Section As Integer
        Dim objTarget As SegmentM.SegmentTarget

        daDB.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM [SessionInterval] WHERE SessionId = @SessionID", cnDB)
        daDB.SelectCommand.Parameters.Add("SessionID", OleDb.OleDbType.Integer).Value = Me.SessionID
        cnDB.Open()
        daDB.Fill(dsDB, "SessionIntervals")
        cnDB.Close()
        cnDB.Dispose()

        ' Fill creates only one table, so Tables(0) and Tables("SessionIntervals") refer to the
        ' same table.
        For Section = 0 To dsDB.Tables(0).Rows.Count - 1
            objTarget = New SegmentM.SegmentTarget
            objSegment = New DistanceWorkoutSegmentM(objSession, objTarget, dsDB.Tables("SessionIntervals").Rows(Section).Item("Duration"), dsDB.Tables("SessionIntervals").Rows(Section).Item("Duration"))
            arlPlaylist.Add(objSegment)
        Next
        objSession.SetPlaylist(arlPlaylist)

    End Sub

    ''' <summary>
    ''' Replaces the caller's session reference with a new SessionM whose end callback is the
    ''' warm-up handler on the given setup form. It then attaches a graphic and a single-segment
    ''' playlist of intWarmUpDown units.
    ''' </summary>
    Public Sub SetUpWarmUp(ByRef objSession As SessionM, _
            ByRef frmSessionSetup As frmSS, _
            ByVal intWarmUpDown As Integer, _
            ByVal strTitle As String)
        Dim arlRowers As New ArrayList

        objSession = New SessionM(New frmSS.clsWarmUpEnded(frmSessionSetup)) ' Callback for WarmUP

        ' Res2D uses the 2D graphic and every other resolution level builds the 3D one. Both
        ' graphics come from clsSession, not Me.
        If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Res2D Then
            Dim obj2DGraphic As C2DGraphicM = clsSession.Get2DGraphic(False)

            objSession.SetGraphic(obj2DGraphic)
            ' HRMType 0, 1 and 2 hide the heart rate, show it as a bar, or show it as a number.
            ' Any other value leaves the graphic's own default display mode.
            Select Case clsUser.SessionDefaults.HRMType
                Case 0
                    obj2DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.Hide)
                Case 1
                    obj2DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.Bar)
                Case 2
                    obj2DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.Number)
            End Select

            ' Adds the user's own rower (type 5, named "Me") in lane 4 with a new ErgM model.
            ' GetRowerData also sets that model's duty cycle from the user's defaults.
            arlRowers.Add(clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(5, 4, 0), clsUser.Visual.GetOarImage(5, 0), 5, 4, New ErgM))
            obj2DGraphic.SetField(arlRowers)

        Else 'assume 3D
            Dim obj3DGraphic As C3DGraphicM = clsSession.Get3DGraphic()
            objSession.SetGraphic(obj3DGraphic)
            Select Case clsUser.SessionDefaults.HRMType
                Case 0
                    obj3DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.Hide)
                Case 1
                    obj3DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.Bar)
                Case 2
                    obj3DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.Number)
            End Select

            arlRowers.Add(clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(5, 4, 0), clsUser.Visual.GetOarImage(5, 0), 5, 4, New ErgM))
            obj3DGraphic.SetField(arlRowers)
        End If

        With objSession
            .SetTitle(strTitle)
            .SetStartMessage(conStartMessage & strTitle)
            .SetFinishMessage("")
            ' The playlist is built last, and its segment is bound to this same objSession.
            .SetPlaylist(Me.CreateWarmUpDownPlayList(intWarmUpDown, objSession))
        End With
        ' Kept so RunWarmUp can start it later. A later SetUpWarmDown overwrites it.
        objWarmUpDownSession = objSession
    End Sub

    ''' <summary>
    ''' Starts the session kept by the last setup call. If no setup has run, the field is Nothing
    ''' and this throws a NullReferenceException.
    ''' </summary>
    Public Sub RunWarmUp()
        objWarmUpDownSession.Start()
    End Sub

    ''' <summary>
    ''' Builds the session exactly as SetUpWarmUp does, except that the end callback is the
    ''' warm-down handler. Keep the two methods in step when changing either.
    ''' </summary>
    Public Sub SetUpWarmDown(ByRef objSession As SessionM, _
        ByRef frmSessionSetup As frmSS, _
        ByVal intWarmUpDown As Integer, _
        ByVal strTitle As String)
        Dim arlRowers As New ArrayList

        objSession = New SessionM(New frmSS.clsWarmDownEnded(frmSessionSetup)) ' Callback for WarmDown

        If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Res2D Then
            Dim obj2DGraphic As C2DGraphicM = clsSession.Get2DGraphic(False)
            objSession.SetGraphic(obj2DGraphic)

            Select Case clsUser.SessionDefaults.HRMType
                Case 0
                    obj2DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.Hide)
                Case 1
                    obj2DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.Bar)
                Case 2
                    obj2DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.Number)
            End Select

            arlRowers.Add(clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(5, 4, 0), clsUser.Visual.GetOarImage(5, 0), 5, 4, New ErgM))
            obj2DGraphic.SetField(arlRowers)

        Else 'assume 3D
            Dim obj3DGraphic As C3DGraphicM = clsSession.Get3DGraphic()
            objSession.SetGraphic(obj3DGraphic)
            Select Case clsUser.SessionDefaults.HRMType
                Case 0
                    obj3DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.Hide)
                Case 1
                    obj3DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.Bar)
                Case 2
                    obj3DGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.Number)
            End Select

            arlRowers.Add(clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(5, 4, 0), clsUser.Visual.GetOarImage(5, 0), 5, 4, New ErgM))
            obj3DGraphic.SetField(arlRowers)
        End If

        With objSession
            .SetTitle(strTitle)
            .SetStartMessage(conStartMessage & strTitle)
            .SetFinishMessage("")
            .SetPlaylist(Me.CreateWarmUpDownPlayList(intWarmUpDown, objSession))
        End With
        objWarmUpDownSession = objSession
    End Sub

    ''' <summary>
    ''' Starts whichever warm session was set up last. That is the warm-down only if SetUpWarmDown
    ''' ran after SetUpWarmUp.
    ''' </summary>
    Public Sub RunWarmDown()
        objWarmUpDownSession.Start()
    End Sub

    ''' <summary>
    ''' Returns a one-entry playlist for a warm-up or warm-down of intWarmUpDown, as a distance for
    ''' event type 1 or a time for type 2. The trailing 0 argument is passed as given. For any other
    ''' event type, objSegment stays Nothing and the list holds that single Nothing entry.
    ''' </summary>
    Public Function CreateWarmUpDownPlayList(ByVal intWarmUpDown As Integer, _
                    ByVal objSession As SessionM) As ArrayList
        Dim arlPlaylist As New ArrayList


        ' Every heart rate, pace and stroke rate bound is zero and the label reads "No HR
        ' targets", so the warm segment carries no targets.
        Dim objTarget As New SegmentM.SegmentTarget
        With objTarget
            .HeartRateHi = 0
            .HeartRateLo = 0
            .HeartRateText = "No HR targets"
            .PaceHi = 0
            .PaceLo = 0
            .StrokeRateHi = 0
            .StrokeRateLo = 0
        End With


        Dim objSegment
        Select Case EventType
            Case 1 'Distance based
                objSegment = New DistanceWorkoutSegmentM(objSession, objTarget, intWarmUpDown, 0)
            Case 2 'Time based
                objSegment = New TimeWorkoutSegmentM(objSession, objTarget, intWarmUpDown, 0)
        End Select

        arlPlaylist.Add(objSegment)
        Return arlPlaylist
    End Function

    ''' <summary>
    ''' Returns the user's checklist flag converted to Boolean, or False when the user has no
    ''' defaults row.
    ''' </summary>
    Public Function GetUseCheckList() As Boolean
        Dim cnDB As New OleDb.OleDbConnection(DBConnectionString)
        Dim daDB As New OleDb.OleDbDataAdapter
        Dim dsDB As New DataSet()

        daDB.SelectCommand = New OleDb.OleDbCommand("SELECT UseChecklist FROM UserSessionDefaults WHERE UserId = @UserID", cnDB)
        daDB.SelectCommand.Parameters.Add("UserId", OleDb.OleDbType.Integer).Value = UserID
        cnDB.Open()
        daDB.Fill(dsDB, "UserSessionDefault")
        cnDB.Close()
        cnDB.Dispose()

        If dsDB.Tables("UserSessionDefault").Rows.Count > 0 Then
            ' The column is read as UseCheckList. DataTable column lookup falls back to a
            ' case-insensitive match, so this finds the UseChecklist column selected above.
            Return dsDB.Tables("UserSessionDefault").Rows(0)("UseCheckList")
        Else
            Return False
        End If
    End Function

    Public Function GetCheckList() As String
        Dim cnDB As New OleDb.OleDbConnection(DBConnectionString)
        Dim daDB As New OleDb.OleDbDataAdapter
        Dim dsDB As New DataSet()

        daDB.SelectCommand = New OleDb.OleDbCommand("SELECT CheckList FROM UserSessionDefaults WHERE UserId = @UserID", cnDB)
        daDB.SelectCommand.Parameters.Add("UserId", OleDb.OleDbType.Integer).Value = UserID
        cnDB.Open()
        daDB.Fill(dsDB, "UserSessionDefault")
        cnDB.Close()
        cnDB.Dispose()

        If dsDB.Tables("UserSessionDefault").Rows.Count > 0 Then
            ' A null checklist column is returned as an empty string.
            Return IIf(dsDB.Tables("UserSessionDefault").Rows(0)("CheckList") Is DBNull.Value, "", dsDB.Tables("UserSessionDefault").Rows(0)("CheckList"))
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Links the current RowID to TrainingPlanSessionID, then copies the plan session's
    ''' RowDescription into that row's Format. Both statements run in one transaction that commits
    ''' at the end. SaveRow calls this after its own commit whenever a training plan session is set.
    ''' </summary>
    Public Sub CreateTrainingPlanSessionRow()
        Dim cnDB As New OleDb.OleDbConnection(DBConnectionString)
        cnDB.Open()

        Dim trTransaction As OleDb.OleDbTransaction = cnDB.BeginTransaction(IsolationLevel.ReadCommitted)
        Dim cmdCommand As OleDb.OleDbCommand

        cmdCommand = New OleDb.OleDbCommand("INSERT INTO TrainingPlanSessionRow " & _
            "(TrainingPlanSessionID, RowID) " & _
            "VALUES(@TrainingPlanSessionID, @RowID) ", _
            cnDB)
        With cmdCommand
            .Transaction = trTransaction
            ' Bound by position: TrainingPlanSessionID fills the first placeholder and RowID the
            ' second.
            .Parameters.Add("TrainingPlanSessionID", TrainingPlanSessionID)
            .Parameters.Add("RowID", RowID)
            .ExecuteNonQuery()
            ' The parameters are cleared before the command is reused, so the insert's pair does
            ' not bind to the update's single placeholder.
            .Parameters.Clear()

            '--> When we set Duty Cycle at the TrainingPlanSession, the Format should follow this setting!
            .CommandText = "UPDATE TrainingPlanSession LEFT JOIN ([Row] RIGHT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID) ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID SET Row.Format = RowDescription WHERE Row.RowID = @RowID "
            .Parameters.Add("RowID", Me.RowID)
        End With
        ' The same command object, which still has the transaction set, runs the update, so it
        ' commits together with the insert.
        db.ExecuteNonQuery(cmdCommand)

        trTransaction.Commit()


        cnDB.Close()
        cnDB.Dispose()
    End Sub


    ''' <summary>
    ''' Inserts the Row record and the user-row link in one transaction. Nothing is written when
    ''' UserID is 0 or below.
    ''' </summary>
    Public Sub CreateRow()
        Dim cnDB As OleDb.OleDbConnection
        Dim cmdCommand As OleDb.OleDbCommand
        Dim trTransaction As System.Data.OleDb.OleDbTransaction

        If UserID > 0 Then
            cnDB = New OleDb.OleDbConnection(DBConnectionString)
            cnDB.Open()

            trTransaction = cnDB.BeginTransaction(IsolationLevel.ReadCommitted)

            ' db.sqlCreateRow's placeholders are bound by position, so the Add calls below must
            ' stay in that statement's order. Their names are only labels.
            cmdCommand = New OleDb.OleDbCommand(db.sqlCreateRow, cnDB)
            With cmdCommand
                .Transaction = trTransaction
                .Parameters.Clear()
                .Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = Me.RowID
                .Parameters.Add("@RowerTypeID", OleDb.OleDbType.Numeric).Value = 1 'Single explicitly for now
                .Parameters.Add("@SessionOriginID", OleDb.OleDbType.Numeric).Value = Me.SessionOrigin
                .Parameters.Add("@EventTypeID", OleDb.OleDbType.Numeric).Value = Me.EventType
                .Parameters.Add("@SessionTypeID", OleDb.OleDbType.Numeric).Value = Me.SessionType
                .Parameters.Add("@Format", OleDb.OleDbType.VarChar, 50).Value = IIf(IsDBNull(Me.Format), " ", Me.Format)

                'Save visual settings
                .Parameters.Add("@HairColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Hair
                .Parameters.Add("@SkinColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Skin
                .Parameters.Add("@ShirtColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Shirt
                .Parameters.Add("@ShortsColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Shorts
                .Parameters.Add("@BoatColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Boat
                .Parameters.Add("@OarImage", OleDb.OleDbType.VarChar, 50).Value = clsUser.Visual.OarEmblem
                .Parameters.Add("@UserID", OleDb.OleDbType.Numeric).Value = Me.UserID

                .ExecuteNonQuery()
                ' The second insert reuses the command and the transaction after the first
                ' statement's parameters are cleared.
                .CommandText = db.sqlCreateUserRow
                .Parameters.Clear()
                .Parameters.Add("@UserID", OleDb.OleDbType.Numeric).Value = Me.UserID
                .Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = Me.RowID
                .ExecuteNonQuery()

                ' The commit covers both inserts. If either insert throws, the exception leaves
                ' the method before this point.
                trTransaction.Commit()
            End With

            cmdCommand.Dispose()
            cnDB.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Writes one split for the current RowID on its own connection, with no transaction, so splits
    ''' written from SaveRow are not part of its transaction. Nothing is written when UserID is 0 or
    ''' below. The parameters follow db.sqlCreateSplit's positional order.
    ''' </summary>
    Public Sub CreateSplit(intSplitID As Integer, intSplitTypeID As Integer, lngTime As Long, dblDistance As Double, intStrokeRate As Integer, dblPace As Double, intHeartRate As Integer, dblCalories As Double, dblWatts As Double, intAverageHR As Integer)
        Dim cnDB As OleDb.OleDbConnection
        Dim cmdCommand As OleDb.OleDbCommand

        If UserID > 0 Then
            cnDB = New OleDb.OleDbConnection(DBConnectionString)
            cnDB.Open()
            cmdCommand = New OleDb.OleDbCommand(db.sqlCreateSplit, cnDB)

            With cmdCommand
                .Parameters.Clear()
                .Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = Me.RowID
                .Parameters.Add("@SplitID", OleDb.OleDbType.Numeric).Value = intSplitID
                .Parameters.Add("@SplitTypeID", OleDb.OleDbType.Numeric).Value = intSplitTypeID
                .Parameters.Add("@Time", OleDb.OleDbType.Numeric).Value = lngTime
                .Parameters.Add("@Distance", OleDb.OleDbType.Double).Value = dblDistance
                .Parameters.Add("@StrokeRate", OleDb.OleDbType.Numeric).Value = intStrokeRate
                .Parameters.Add("@Pace", OleDb.OleDbType.Double).Value = dblPace
                .Parameters.Add("@HR", OleDb.OleDbType.Double).Value = intHeartRate
                .Parameters.Add("@Calories", OleDb.OleDbType.Double).Value = dblCalories
                .Parameters.Add("@Watts", OleDb.OleDbType.Double).Value = dblWatts
                .Parameters.Add("@AverageHR", OleDb.OleDbType.Double).Value = intAverageHR

                db.ExecuteNonQuery(cmdCommand)
            End With

            cmdCommand.Dispose()
            cnDB.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Stores the stroke rate, heart rate and pace bands for one split, on its own connection and
    ''' only when UserID is above 0.
    ''' </summary>
    Public Sub CreateSplitTarget(ByVal intSplitID As Integer, ByVal sglSRUpper As Single, ByVal sglSRLower As Single, _
                                    ByVal sglHRUpper As Integer, ByVal sglHRLower As Integer, ByVal sglPaceUpper As Single, _
                                    ByVal sglPaceLower As Single)
        Dim cnDB As System.Data.OleDb.OleDbConnection
        Dim cmdCommand As System.Data.OleDb.OleDbCommand

        If Me.UserID > 0 Then
            cnDB = New OleDb.OleDbConnection(DBConnectionString)
            cnDB.Open()

            cmdCommand = New OleDb.OleDbCommand(db.sqlCreateSplitTarget, cnDB)
            With cmdCommand
                .Parameters.Clear()
                .Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = Me.RowID
                .Parameters.Add("@SplitID", OleDb.OleDbType.Numeric).Value = intSplitID
                .Parameters.Add("@SRUpper", OleDb.OleDbType.Single).Value = sglSRUpper
                .Parameters.Add("@SRLower", OleDb.OleDbType.Single).Value = sglSRLower
                .Parameters.Add("@HRUpper", OleDb.OleDbType.Single).Value = sglHRUpper
                .Parameters.Add("@HRLower", OleDb.OleDbType.Single).Value = sglHRLower
                ' Example: a pace of 0.243 becomes 121.5, and CInt rounds ties to even, so 122 is
                ' stored.
                .Parameters.Add("@PaceUpper", OleDb.OleDbType.Numeric).Value = CInt(sglPaceUpper * 500) ' Convert to seconds per 500m
                .Parameters.Add("@PaceLower", OleDb.OleDbType.Numeric).Value = CInt(sglPaceLower * 500) ' Convert to seconds per 500m
                db.ExecuteNonQuery(cmdCommand)
            End With

            cmdCommand.Dispose()
            cnDB.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Records the test's maximum heart rate against RowID. SaveRow passes either a segment's heart
    ''' rate or that value scaled by a perceived maximum.
    ''' </summary>
    Public Sub CreateRowTestResult(ByVal intMaxHR As Integer)
        Dim cnDB As System.Data.OleDb.OleDbConnection
        Dim cmdCommand As System.Data.OleDb.OleDbCommand

        If Me.UserID > 0 Then
            cnDB = New OleDb.OleDbConnection(DBConnectionString)
            cnDB.Open()

            cmdCommand = New OleDb.OleDbCommand(db.sqlCreateRowTestResult, cnDB)
            With cmdCommand
                .Parameters.Clear()
                .Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = Me.RowID
                .Parameters.Add("@MaxHR", OleDb.OleDbType.Numeric).Value = intMaxHR
                .ExecuteNonQuery()
            End With

            cmdCommand.Dispose()
            cnDB.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Returns one bound of the session's work level. Work types 0 and 1 give HR plus or minus
    ''' HRRange, 2 and 3 give Pace plus or minus PaceRange divided by 500, and 4 and 5 give SPM plus
    ''' or minus SPMRange. For example, Pace 120 with PaceRange 6 gives 126 / 500 = 0.252 for type 2
    ''' and 114 / 500 = 0.228 for type 3.
    ''' </summary>
    Public Function GetSessionWorkLevel(ByVal intWorkLevelID As Integer, _
                            ByVal intWorkType As Integer) As Decimal
        Dim cnDB As OleDb.OleDbConnection
        Dim daDB As OleDb.OleDbDataAdapter
        Dim dsDB As DataSet

        cnDB = New OleDb.OleDbConnection(DBConnectionString)
        daDB = New OleDb.OleDbDataAdapter
        dsDB = New DataSet()
        daDB.SelectCommand = New OleDb.OleDbCommand(db.sqlGetSessionWorkLevels, cnDB)
        ' Bound by position to db.sqlGetSessionWorkLevels: SessionId first, then WorkLevelId.
        daDB.SelectCommand.Parameters.Add("SessionId", OleDb.OleDbType.Integer).Value = Me.SessionID
        daDB.SelectCommand.Parameters.Add("WorkLevelId", OleDb.OleDbType.Integer).Value = intWorkLevelID

        cnDB.Open()
        daDB.Fill(dsDB, "WorkLevels")
        cnDB.Close()
        cnDB.Dispose()
        ' Presets the result so that an unset Use flag, or a work type outside 0 to 5, returns 0
        ' when no Return runs.
        GetSessionWorkLevel = 0

        If dsDB.Tables("WorkLevels").Rows.Count > 0 Then
            Select Case intWorkType
                Case 0
                    If dsDB.Tables("WorkLevels").Rows(0)("UseHR") Then
                        Return CInt(dsDB.Tables("WorkLevels").Rows(0)("HR")) + CInt(dsDB.Tables("WorkLevels").Rows(0)("HRRange"))
                    End If
                Case 1
                    If dsDB.Tables("WorkLevels").Rows(0)("UseHR") Then
                        Return CInt(dsDB.Tables("WorkLevels").Rows(0)("HR")) - CInt(dsDB.Tables("WorkLevels").Rows(0)("HRRange"))
                    End If
                Case 2
                    If dsDB.Tables("WorkLevels").Rows(0)("UsePace") Then
                        Return (CDec(dsDB.Tables("WorkLevels").Rows(0)("Pace")) + CDec(dsDB.Tables("WorkLevels").Rows(0)("PaceRange"))) / 500 ' Convert to seconds per metre
                    End If
                Case 3
                    If dsDB.Tables("WorkLevels").Rows(0)("UsePace") Then
                        Return (CDec(dsDB.Tables("WorkLevels").Rows(0)("Pace")) - CDec(dsDB.Tables("WorkLevels").Rows(0)("PaceRange"))) / 500 ' Convert to seconds per metre
                    End If
                Case 4
                    If dsDB.Tables("WorkLevels").Rows(0)("UseSPM") Then
                        Return CInt(dsDB.Tables("WorkLevels").Rows(0)("SPM")) + CInt(dsDB.Tables("WorkLevels").Rows(0)("SPMRange"))
                    End If
                Case 5
                    If dsDB.Tables("WorkLevels").Rows(0)("UseSPM") Then
                        Return CInt(dsDB.Tables("WorkLevels").Rows(0)("SPM")) - CInt(dsDB.Tables("WorkLevels").Rows(0)("SPMRange"))
                    End If
            End Select
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Always reads work level 1 of the session and returns the cube root of 2.8 divided by Pace
    ''' shifted by intModifier ranges. For example, Pace 200, PaceRange 10 and intModifier -1 give
    ''' 2.8 / 190 ≈ 0.01474, whose cube root is about 0.245. The Double result is converted to
    ''' Decimal.
    ''' </summary>
    Public Function GetTestWorkLevel(ByVal intWorkLevelID As Integer, _
            ByVal intModifier As Integer) As Decimal
        Dim cnDB As OleDb.OleDbConnection
        Dim daDB As OleDb.OleDbDataAdapter
        Dim dsDB As DataSet

        cnDB = New OleDb.OleDbConnection(DBConnectionString)
        daDB = New OleDb.OleDbDataAdapter
        dsDB = New DataSet()
        daDB.SelectCommand = New OleDb.OleDbCommand(db.sqlGetSessionWorkLevels, cnDB)
        daDB.SelectCommand.Parameters.Add("SessionId", OleDb.OleDbType.Integer).Value = Me.SessionID
        daDB.SelectCommand.Parameters.Add("WorkLevelId", OleDb.OleDbType.Integer).Value = 1

        cnDB.Open()
        daDB.Fill(dsDB, "WorkLevels")
        cnDB.Close()
        cnDB.Dispose()
        GetTestWorkLevel = 0

        If dsDB.Tables("WorkLevels").Rows.Count > 0 Then
            GetTestWorkLevel = ((((2.8) / (dsDB.Tables("WorkLevels").Rows(0)("Pace") + (dsDB.Tables("WorkLevels").Rows(0)("PaceRange") * intModifier))) ^ (1 / 3)))
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Returns one bound for the training plan session. For interval type 1, heart rate and pace
    ''' come from clsUser.Heartrates for the row's HRBand and stroke rate comes from the ActiveSR
    ''' columns, each giving 0 when the column is null. Any other interval type uses the band "LS"
    ''' and the RecoverySR columns. Work types follow GetSessionWorkLevel's order (0/1 heart rate,
    ''' 2/3 pace, 4/5 stroke rate, upper then lower), and any other work type returns 0.
    ''' </summary>
    Public Function GetTrainingPlanWorkLevel(ByVal intWorkType As Integer, _
                ByVal intIntervalType As Integer) As Decimal
        Dim cnDB As System.Data.OleDb.OleDbConnection
        Dim daDB As System.Data.OleDb.OleDbDataAdapter
        Dim dsDB As DataSet

        cnDB = New OleDb.OleDbConnection(DBConnectionString)
        daDB = New OleDb.OleDbDataAdapter
        dsDB = New DataSet()
        daDB.SelectCommand = New OleDb.OleDbCommand(db.sqlGetTrainingPlanWorkLevels, cnDB)
        ' The query has one parameter, so binding by position is unambiguous.
        daDB.SelectCommand.Parameters.Add("TrainingPlanSessionID", OleDb.OleDbType.Integer).Value = Me.TrainingPlanSessionID

        cnDB.Open()
        daDB.Fill(dsDB, "WorkLevels")
        cnDB.Close()
        cnDB.Dispose()
        GetTrainingPlanWorkLevel = 0

        If dsDB.Tables("WorkLevels").Rows.Count = 0 Then
            Return 0
        Else
            Select Case intWorkType
                Case 0
                    If intIntervalType = 1 Then
                        If dsDB.Tables("WorkLevels").Rows(0).Item("HRBand") Is DBNull.Value Then
                            Return 0
                        Else
                            Return clsUser.Heartrates.UpperHR(dsDB.Tables("WorkLevels").Rows(0).Item("HRBand"))
                        End If
                    Else
                        Return clsUser.Heartrates.UpperHR("LS")
                    End If
                Case 1
                    If intIntervalType = 1 Then
                        If dsDB.Tables("WorkLevels").Rows(0).Item("HRBand") Is DBNull.Value Then
                            Return 0
                        Else
                            Return clsUser.Heartrates.LowerHR(dsDB.Tables("WorkLevels").Rows(0).Item("HRBand"))
                        End If
                    Else
                        Return clsUser.Heartrates.LowerHR("LS")
                    End If
                Case 2
                    If intIntervalType = 1 Then
                        If dsDB.Tables("WorkLevels").Rows(0).Item("HRBand") Is DBNull.Value Then
                            Return 0
                        Else
                            Return clsUser.Heartrates.UpperPace(dsDB.Tables("WorkLevels").Rows(0).Item("HRBand"))
                        End If
                    Else
                        Return clsUser.Heartrates.UpperPace("LS")
                    End If
                Case 3
                    If intIntervalType = 1 Then
                        If dsDB.Tables("WorkLevels").Rows(0).Item("HRBand") Is DBNull.Value Then
                            Return 0
                        Else
                            Return clsUser.Heartrates.LowerPace(dsDB.Tables("WorkLevels").Rows(0).Item("HRBand"))
                        End If
                    Else
                        Return clsUser.Heartrates.LowerPace("LS")
                    End If
                Case 4
                    If intIntervalType = 1 Then
                        If dsDB.Tables("WorkLevels").Rows(0).Item("ActiveSRUpper") Is DBNull.Value Then
                            Return 0
                        Else
                            Return dsDB.Tables("WorkLevels").Rows(0).Item("ActiveSRUpper")
                        End If
                    Else
                        Return dsDB.Tables("WorkLevels").Rows(0).Item("RecoverySRUpper")
                    End If
                Case 5
                    If intIntervalType = 1 Then
                        If dsDB.Tables("WorkLevels").Rows(0).Item("ActiveSRLower") Is DBNull.Value Then
                            Return 0
                        Else
                            Return dsDB.Tables("WorkLevels").Rows(0).Item("ActiveSRLower")
                        End If
                    Else
                        Return dsDB.Tables("WorkLevels").Rows(0).Item("RecoverySRLower")
                    End If
            End Select
        End If
    End Function

    ''' <summary>
    ''' Returns the first cue for the training plan session, or an empty string when there is no row
    ''' or the cue is null.
    ''' </summary>
    Public Function GetHRCues() As String
        Dim cnDB As OleDb.OleDbConnection
        Dim daDB As OleDb.OleDbDataAdapter
        Dim dsDB As DataSet

        cnDB = New OleDb.OleDbConnection(DBConnectionString)
        daDB = New OleDb.OleDbDataAdapter
        dsDB = New DataSet()
        daDB.SelectCommand = New OleDb.OleDbCommand(db.sqlGetHRCues, cnDB)
        daDB.SelectCommand.Parameters.Add("TrainingPlanSessionID", OleDb.OleDbType.Integer).Value = Me.TrainingPlanSessionID
        cnDB.Open()
        daDB.Fill(dsDB, "HRCue")
        cnDB.Close()
        cnDB.Dispose()
        If dsDB.Tables("HRCue").Rows.Count = 0 Then
            Return ""
        Else
            Return IIf(dsDB.Tables("HRCue").Rows(0).Item("Cue") Is DBNull.Value, "", dsDB.Tables("HRCue").Rows(0).Item("Cue"))
        End If
    End Function

    ''' <summary>
    ''' Builds the display data for one rower in a lane. Type 5 is the user ("Me"). Types 6 and 7
    ''' use fixed pace names with the user's gender. Types 1 and 2 look up name and gender by intID,
    ''' type 3 looks up only the name, and type 4 uses a pace boat's name and gender. Anything else
    ''' becomes "Guest".
    ''' </summary>
    Public Function GetRowerData(ByVal objRowerImgX As ImgX, _
                ByVal objBoatImgX As ImgX, _
                ByVal objOarImgX As ImgX, _
                ByVal intType As Integer, _
                ByVal intLane As Integer, _
                ByRef objMovementModel As MovementModelM, _
                Optional ByVal intID As Integer = 0) As RowerDataM

        Dim Visual As New Visual

        ' Lane names follow one pattern: lane 4 gives "boat_lane_4", "oar_lane_4" and, for a male
        ' rower, "rower_male_lane_4".
        Dim strBL As String = "boat_lane_" & intLane
        Dim strInitials As String
        Dim strOL As String = "oar_lane_" & intLane
        Dim strRowerName As String
        Dim strRowerPrefix As String
        Dim strRowerType As String

        Select Case intType
            Case 5
                strRowerName = clsUser.Fullname
                strRowerPrefix = "rower_" & clsUser.GetGender
                strRowerType = "rower_" & clsUser.GetGender & "_lane_" & intLane
                strInitials = "Me"
            Case 6
                strRowerName = "Pacesetter"
                strRowerPrefix = "rower_" & clsUser.GetGender
                strRowerType = "rower_" & clsUser.GetGender & "_lane_" & intLane
                strInitials = "Pa"
            Case 7
                strRowerName = "Quick Pace Boat"
                strRowerPrefix = "rower_" & clsUser.GetGender
                strRowerType = "rower_" & clsUser.GetGender & "_lane_" & intLane
                strInitials = "QB"
            Case 1
                strRowerName = Visual.GetRowerName(intID)
                strRowerPrefix = "rower_" & Visual.GetRowGender(intID)
                strRowerType = "rower_" & Visual.GetRowGender(intID) & "_lane_" & intLane
                strInitials = "X" & intLane
            Case 2
                strRowerName = Visual.GetRowerName(intID)
                strRowerPrefix = "rower_" & Visual.GetRowGender(intID)
                strRowerType = "rower_" & Visual.GetRowGender(intID) & "_lane_" & intLane
                strInitials = "O" & intLane
            Case 3
                strRowerName = Visual.GetRowerName(intID)
                strRowerPrefix = "rower_" & clsUser.GetGender
                strRowerType = "rower_" & clsUser.GetGender & "_lane_" & intLane
                strInitials = "F" & intLane
            Case 4
                strRowerName = Visual.GetPaceBoatName(intID)
                strRowerPrefix = "rower_" & Visual.GetPaceBoatGender(intID)
                strRowerType = "rower_" & Visual.GetPaceBoatGender(intID) & "_lane_" & intLane
                strInitials = "P" & intLane
            Case Else
                strRowerName = "Guest"
                strRowerPrefix = "rower_" & clsUser.GetGender
                strRowerType = "rower_" & clsUser.GetGender & "_lane_" & intLane
                strInitials = "Me"
        End Select

        ' The three images are stored under intLane through clsUser.Visual before the rower data
        ' is built.
        clsUser.Visual.SaveRowerImage(objRowerImgX, intLane, False)
        clsUser.Visual.SaveBoatImage(objBoatImgX, intLane, False)
        clsUser.Visual.SaveOarImage(objOarImgX, intLane, False)

        ' The default duty cycle is a percentage and is applied to the passed model as a fraction:
        ' 35 becomes 0.35. The same value applies to every rower type.
        objMovementModel.SetDutyCycle(clsUser.SessionDefaults.DutyCycle / 100)
        GetRowerData = New RowerDataM(strRowerName, _
                            objMovementModel, _
                            strRowerPrefix, _
                            strRowerType, _
                            strBL, _
                            strOL, _
                            "oarlock")

    End Function


    ''' <summary>
    ''' Builds rower data for an internet racer. The name and gender come from InternetRower, and
    ''' the result also carries the boat name, boat number, player number and erg index. Unlike
    ''' GetRowerData, it leaves the movement model's duty cycle unchanged.
    ''' </summary>
    Public Function GetInternetRowerData(ByVal objRowerImgX As ImgX, _
                ByVal objBoatImgX As ImgX, _
                ByVal objOarImgX As ImgX, _
                ByVal intLane As Integer, _
                 ByRef objMovementModel As MovementModelM, ByVal InternetRower As InternetRower, _
                 ByVal InternetBoat As InternetBoat, ByVal ergIndex As Integer) As RowerDataM
        Dim Visual As New Visual
        Dim strBL As String = "boat_lane_" & intLane
        Dim strInitials As String

        Dim strOL As String = "oar_lane_" & intLane
        Dim strRowerType As String
        Dim strRowerPrefix As String

        ' Only MALE and FEMALE set the model names. Any other gender leaves both strings Nothing.
        Select Case InternetRower.Gender
            Case GenderEnum.MALE
                strRowerPrefix = "rower_male"
                strRowerType = "rower_male_lane_" & intLane
            Case GenderEnum.FEMALE
                strRowerPrefix = "rower_female"
                strRowerType = "rower_female_lane_" & intLane
        End Select

        strInitials = clsUser.Visual.GetInitials(InternetRower.Name, intLane)
        clsUser.Visual.SaveRowerImage(objRowerImgX, intLane, False)
        clsUser.Visual.SaveBoatImage(objBoatImgX, intLane, False)
        clsUser.Visual.SaveOarImage(objOarImgX, intLane, False)

        GetInternetRowerData = New RowerDataM(InternetRower.Name, _
                            objMovementModel, _
                            strRowerPrefix, _
                            strRowerType, _
                            strBL, _
                            strOL, _
                            "oarlock")
        ' The race identity is attached after construction, using the boat and rower objects
        ' passed in.
        GetInternetRowerData.SetInternetRaceData(InternetBoat.Name, InternetBoat.BoatNo, InternetRower.PlayerNo, ergIndex)

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Update user default warm up distance in database. This is so we don't have to ask the
    ''' user for this setting every time a Distance Session is setup.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub UpdateUserWarmUp()
        'First copy to global
        clsUser.SessionDefaults.WarmUpDistance = Me.WarmUp
        ' The in-memory default has already changed at this point, so it stays updated even if the
        ' database write below throws.
        Dim cnUpdate As New OleDb.OleDbConnection(DBConnectionString)
        Dim cmdUpdate As New OleDb.OleDbCommand("Update UserSessionDefaults Set WarmUpDistance = @Value " & _
            "Where UserId = @UserId", cnUpdate)

        'Then write to database
        cnUpdate.Open()
        ' Bound by position: the warm-up value fills @Value and the ID fills @UserId. The ID comes
        ' from clsSession, not Me.
        cmdUpdate.Parameters.Add("Value", Me.WarmUp)
        cmdUpdate.Parameters.Add("UserID", clsSession.UserID)
        cmdUpdate.ExecuteNonQuery()
        cmdUpdate.Parameters.Clear()
        cnUpdate.Close()
        cnUpdate.Dispose()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Update user default warm down distance in database. This is so we don't have to ask the
    ''' user for this setting every time a Distance Session is setup
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub UpdateUserWarmDown()
        'First copy to global
        clsUser.SessionDefaults.WarmDownDistance = Me.WarmDown
        Dim cnUpdate As New OleDb.OleDbConnection(DBConnectionString)
        Dim cmdUpdate As New OleDb.OleDbCommand("Update UserSessionDefaults Set WarmDownDistance = @Value " & _
            "Where UserId = @UserId", cnUpdate)

        'Then write to database
        cnUpdate.Open()
        ' Same positional binding as the warm-up update, with WarmDown as the value and
        ' clsSession's user ID.
        cmdUpdate.Parameters.Add("Value", Me.WarmDown)
        cmdUpdate.Parameters.Add("UserID", clsSession.UserID)
        cmdUpdate.ExecuteNonQuery()
        cmdUpdate.Parameters.Clear()
        cnUpdate.Close()
        cnUpdate.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the 3D scene: a texture folder from the resolution level, then a course, then a
    ''' camera director.
    ''' </summary>
    Public Function Get3DGraphic() As C3DGraphicM
        Dim Graphic As New C3DGraphicM
        Dim arlBlocks As New ArrayList

        Graphic.SetMediaPath(dirMedia & "\")
        ' High, Medium and Low map to hires, medres and lowres. Every other level, including
        ' WaterOnly, NoTrees, Aerial and Res2D, falls back to hires.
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

        Graphic.SetTexturePath(dirMedia & "\" & strResText)
        ' WaterOnly and NoTrees repeat one plain block twice. Other levels cycle four scenery
        ' blocks in the order 1, 3, 1, 2.
        Select Case Config.ResolutionLevel
            Case clsConfig.ResolutionLevelType.WaterOnly
                arlBlocks.Add("block_100m_water")
                arlBlocks.Add("block_100m_water")
            Case clsConfig.ResolutionLevelType.NoTrees
                arlBlocks.Add("block_100m_no_trees")
                arlBlocks.Add("block_100m_no_trees")
            Case Else
                arlBlocks.Add("block_100m_1")
                arlBlocks.Add("block_100m_3")
                arlBlocks.Add("block_100m_1")
                arlBlocks.Add("block_100m_2")
        End Select

        ' Aerial uses a MinimalCourseM and ignores the block list. Every other level lays the
        ' blocks at length 100, with a yellow buoy every 10 and a red one every 250.
        Select Case Config.ResolutionLevel
            Case clsConfig.ResolutionLevelType.Aerial
                Dim objCourse As New MinimalCourseM
                Graphic.SetCourse(objCourse)
            Case Else
                Dim objCourse As New BlockCourseM
                objCourse.SetBlockLength(100)
                objCourse.SetBlockNames(arlBlocks)
                objCourse.SetBuoyInterval(10)
                objCourse.SetNormalBuoyName("yellow_buoy_row")
                objCourse.SetSpecialBuoyInterval(250)
                objCourse.SetSpecialBuoyName("red_buoy_row")
                Graphic.SetCourse(objCourse)

        End Select

        ' The director depends on both the view and Me.SessionOrigin. Internet sessions get the
        ' internet directors, and all others get the aerial or oarsman director.
        Select Case Config.ResolutionLevel
            Case clsConfig.ResolutionLevelType.Aerial
                If Me.SessionOrigin = modInit.SessionOrigin.Internet Then
                    Graphic.SetDirector(New DirectorInternetAerialM)
                Else
                    Graphic.SetDirector(New DirectorAerialM)
                End If
            Case Else
                If Me.SessionOrigin = modInit.SessionOrigin.Internet Then
                    Graphic.SetDirector(New DirectorInternetM)
                Else
                    Graphic.SetDirector(New DirectorOarsmanM)
                End If
        End Select

        Return Graphic
    End Function


    ''' <summary>
    ''' Builds the 2D graphic with the same media and texture paths as Get3DGraphic and passes
    ''' IsInternet to its constructor. It sets no course or director.
    ''' </summary>
    Public Function Get2DGraphic(IsInternet As Boolean) As C2DGraphicM
        Dim Graphic As New C2DGraphicM(IsInternet)
        Dim arlBlocks As New ArrayList

        Graphic.SetMediaPath(dirMedia & "\")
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

        Graphic.SetTexturePath(dirMedia & "\" & strResText)

        Select Case Config.ResolutionLevel
            Case clsConfig.ResolutionLevelType.WaterOnly
                arlBlocks.Add("block_100m_water")
                arlBlocks.Add("block_100m_water")
            Case clsConfig.ResolutionLevelType.NoTrees
                arlBlocks.Add("block_100m_no_trees")
                arlBlocks.Add("block_100m_no_trees")
            Case Else
                arlBlocks.Add("block_100m_1")
                arlBlocks.Add("block_100m_3")
                arlBlocks.Add("block_100m_1")
                arlBlocks.Add("block_100m_2")
        End Select


        Return Graphic
    End Function


    ''' <summary>
    ''' Uses the same texture selection as Get3DGraphic, but always a CoachCourseM and a
    ''' DirectorCoachM, whatever the resolution level or origin.
    ''' </summary>
    Public Function GetCoachingClinicGraphic() As C3DGraphicM
        Dim Graphic As New C3DGraphicM
        Dim arlBlocks As New ArrayList

        Graphic.SetMediaPath(dirMedia & "\")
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
        Graphic.SetTexturePath(dirMedia & "\" & strResText)

        arlBlocks.Add("block_100m_water")
        arlBlocks.Add("block_100m_water")


        Dim objCourse As New CoachCourseM
        Graphic.SetCourse(objCourse)


        Graphic.SetDirector(New DirectorCoachM)

        Return Graphic
    End Function

    ''' <summary>
    ''' Converts a stored pace boat into the engine's split list, with indexes running from 1 to
    ''' SplitCount. Each split's length goes to distance for event type 1 or to time for type 2, and
    ''' to neither for other types. Duty cycle is divided by 100 and pace by 500, so 120 becomes
    ''' 0.24.
    ''' </summary>
    Public Function GetPaceBoatStructure(ByVal intPaceBoatID As Integer) As PaceBoatM
        Dim arlSplitArray As New ArrayList
        Dim objPaceBoat As New PaceBoat(intPaceBoatID)
        With objPaceBoat

            For intIndex As Integer = 1 To .SplitCount
                Dim Split As New PaceBoatM.PaceBoatSplitM
                Select Case Me.EventType
                    Case 1
                        Split.distance = .SplitDuration(intIndex)
                    Case 2
                        Split.time = .SplitDuration(intIndex)
                End Select
                Split.dutyCycle = .SplitDutyCycle(intIndex) / 100
                Split.pace = .SplitPace(intIndex) / 500 ' Convert to seconds per metre
                Split.strokeRate = .SplitSPM(intIndex)
                arlSplitArray.Add(Split)

            Next

            Return New PaceBoatM(arlSplitArray)
        End With

    End Function

    ''' <summary>
    ''' Loads the stroke log of intRowID into a StrokeM, in query order, copying only distance,
    ''' time, duty cycle and stroke rate. arrParameters starts as Nothing, and AddParameterToArray
    ''' returns the array that holds the RowId parameter. The returned DataSet is expected to
    ''' contain a table named Stroke.
    ''' </summary>
    Public Function GetStrokes(ByVal intRowID As Integer) As StrokeM
        Dim arrParameters() As typParameters
        Dim arlStrokeArray As New ArrayList
        Dim dsDB As New DataSet
        Dim Stroke As Integer

        arrParameters = db.AddParameterToArray(arrParameters, "RowId", intRowID, OleDb.OleDbType.Integer)
        dsDB = db.GetDataSet(dsDB, db.sqlGetStrokes, arrParameters)
        For Stroke = 0 To dsDB.Tables("Stroke").Rows.Count - 1
            Dim NewStroke As New StrokeM.SingleStrokeM
            NewStroke.distance = dsDB.Tables("Stroke").Rows(Stroke).Item("StrokeDistance")
            NewStroke.time = dsDB.Tables("Stroke").Rows(Stroke).Item("StrokeTime")
            NewStroke.dutyCycle = dsDB.Tables("Stroke").Rows(Stroke).Item("DutyCycle")
            NewStroke.strokeRate = dsDB.Tables("Stroke").Rows(Stroke).Item("StrokeRate")
            arlStrokeArray.Add(NewStroke)
        Next Stroke

        Return New StrokeM(arlStrokeArray)
    End Function

    ''' <summary>
    ''' Writes the finished session's results when CanAddToLog is set: splits and targets per
    ''' segment, optional strokes, the row totals, then the plan link and test result. Strokes and
    ''' totals share one transaction on cnDB, while splits and targets go through clsSession on
    ''' separate connections. Any exception is reported by DisplayError and not rethrown, so callers
    ''' are not told of a failure.
    ''' </summary>
    Public Sub SaveRow(ByVal CanAddToLog As Boolean, ByVal SaveStrokes As Boolean, ByVal Session As SessionM)

        Dim intID As Integer
        Dim dtmDate As Date
        Dim cmd As OleDb.OleDbCommand
        Dim decPace As Decimal = 0
        Dim intSplitNumber As Integer
        Dim lngTotalTime As Long
        Dim intTotalDistance As Integer
        Dim decTotalCalories As Decimal = 0
        Dim decFromDistance As Decimal = 0
        Dim intAverageHR As Integer
        Dim intFinalHR As Integer
        Dim arlPlaylist As ArrayList
        Dim objSegment As SegmentM
        Dim trTransaction As OleDb.OleDbTransaction
        Dim cnDB As OleDb.OleDbConnection
        Dim objResults As SegmentM.SegmentResults
        Dim objSplit As SegmentM.SegmentSplit
        Dim objStroke As SegmentM.SegmentStroke
        Dim objEnumerator As IEnumerator
        Dim intIndx As Integer
        Dim intStrokeNumber As Integer
        Dim intStrokeListCount As Integer

        Try
            If CanAddToLog Then

                cnDB = New OleDb.OleDbConnection(DBConnectionString)
                cnDB.Open()
                trTransaction = cnDB.BeginTransaction(IsolationLevel.ReadCommitted)

                ' The initial SQL is never executed. cmd only carries the transaction and receives
                ' the stroke insert or the statistics update before each use.
                cmd = New OleDb.OleDbCommand(db.sqlCreateRow, cnDB)
                cmd.Transaction = trTransaction

                arlPlaylist = Session.GetPlaylist
                Dim arlPlaylistEnum As IEnumerator = arlPlaylist.GetEnumerator
                intSplitNumber = 0
                ' Segments are processed in playlist order. In the non-interval branch, split IDs
                ' and stroke IDs restart at 1 for each segment.
                While arlPlaylistEnum.MoveNext
                    intIndx = 0
                    intStrokeNumber = 1
                    intStrokeListCount = 0
                    Dim strokeCount As Integer = 1

                    objSegment = arlPlaylistEnum.Current

                    Try
                        ' Time, distance and calories add up across segments. intFinalHR ends as
                        ' the heart rate of the last segment or split handled.
                        objResults = objSegment.GetResults
                        lngTotalTime += objResults.Time
                        intTotalDistance += objResults.Distance
                        decTotalCalories += objResults.Calories
                        intFinalHR = objResults.HeartRate

                        ' Averages the segment's strokes with distances from 0 up to the running
                        ' total distance. Only the last segment's value survives to the totals.
                        intAverageHR = Me.GetAverageHR(objResults.StrokeList.GetEnumerator, 0, intTotalDistance)

                        ' The row date is the first segment's start time, read as a Windows file
                        ' time.
                        If intSplitNumber = 0 Then
                            dtmDate = System.DateTime.FromFileTime(objResults.StartTime)
                        End If

                        ' With clsSession's interval type 2, each segment is stored as one split
                        ' numbered from 1, with a heart rate average over its strokes up to the
                        ' segment's distance.
                        If clsSession.IntervalType = 2 Then
                            clsSession.CreateSplit(intSplitNumber + 1, _
                                    objSegment.GetUserData, _
                                    objResults.Time, _
                                    objResults.Distance, _
                                    objResults.StrokeRate, _
                                    objResults.Pace, _
                                    objResults.HeartRate, _
                                    objResults.Calories, _
                                    objResults.Watts, _
                                    Me.GetAverageHR(objResults.StrokeList.GetEnumerator, 0, objResults.Distance))

                            'This is where we save the targets for warm-up and cool-down
                            If clsSession.SessionOrigin = modInit.SessionOrigin.TrainingPlan Or clsSession.SessionOrigin = modInit.SessionOrigin.Custom Then
                                ' Targets are stored only for training plan and custom origins,
                                ' under the same split number as the split.
                                With objSegment.GetTarget
                                    clsSession.CreateSplitTarget(intSplitNumber + 1, _
                                    .StrokeRateHi, _
                                    .StrokeRateLo, _
                                    .HeartRateHi, _
                                    .HeartRateLo, _
                                    .PaceHi, _
                                    .PaceLo)
                                End With
                            End If

                            'This is for the ergometer test. It needs to set the HR max in RowTestResult
                            If clsSession.SessionOrigin = modInit.SessionOrigin.Test Then
                                ' For a test, the heart rate of the last segment processed here is
                                ' kept for CreateRowTestResult.
                                intID = objResults.HeartRate
                            End If

                        Else
                            ' Otherwise, pace is summed for the average below and every split the
                            ' segment recorded is saved.
                            decPace += objResults.Pace

                            objEnumerator = objResults.SplitList.GetEnumerator
                            While objEnumerator.MoveNext
                                objSplit = CType(objEnumerator.Current, SegmentM.SegmentSplit)
                                ' decFromDistance is passed ByRef to GetAverageHR, which sets it
                                ' to the split's distance, so each split averages the strokes from
                                ' the previous split's distance to its own. The converted value is
                                ' copied back into the Decimal after each call, and it is not
                                ' reset between segments.
                                clsSession.CreateSplit(intStrokeNumber, _
                                    objSegment.GetUserData, _
                                    objSplit.Time, _
                                    objSplit.Distance, _
                                    objSplit.StrokeRate, _
                                    objSplit.Pace, _
                                    objSplit.HeartRate, _
                                    objSplit.Calories, _
                                    objSplit.Watts, _
                                    Me.GetAverageHR(objResults.StrokeList.GetEnumerator, decFromDistance, objSplit.Distance))
                                intFinalHR = objSplit.HeartRate

                                intStrokeNumber += 1
                            End While
                            ' Strokes are written only when SaveStrokes is set, while the loading
                            ' form shows progress.
                            If SaveStrokes Then
                                Application.DoEvents()
                                frmLoading.ShowForm(frmLoading.conLoadingImage.SavingStrokes)
                                frmLoading.pgbProgress.Value = 0
                                objEnumerator = objResults.StrokeList.GetEnumerator
                                intStrokeListCount = 0
                                ' The first pass only counts strokes so the bar can show a
                                ' percentage. Reset then rewinds the enumerator for the insert
                                ' pass, and stroke 50 of 200 sets the bar to 25.
                                While objEnumerator.MoveNext
                                    intStrokeListCount += 1
                                End While
                                objEnumerator.Reset()

                                While objEnumerator.MoveNext
                                    objStroke = CType(objEnumerator.Current, SegmentM.SegmentStroke)
                                    Application.DoEvents()
                                    frmLoading.pgbProgress.Value = (strokeCount / intStrokeListCount) * 100
                                    frmLoading.pgbProgress.Refresh()
                                    ' Each stroke reuses cmd inside the transaction. Parameters
                                    ' are cleared and re-added in db.sqlCreateStroke's positional
                                    ' order, and strokeCount serves as the StrokeID.
                                    cmd.CommandText = db.sqlCreateStroke
                                    cmd.Parameters.Clear()
                                    cmd.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = clsSession.RowID
                                    cmd.Parameters.Add("@StrokeID", OleDb.OleDbType.Numeric).Value = strokeCount
                                    cmd.Parameters.Add("@StrokeTime", OleDb.OleDbType.Numeric).Value = objStroke.Time
                                    cmd.Parameters.Add("@StrokeDistance", OleDb.OleDbType.Double).Value = objStroke.Distance
                                    cmd.Parameters.Add("@DutyCycle", OleDb.OleDbType.Double).Value = objStroke.DutyCycle
                                    cmd.Parameters.Add("@StrokeRate", OleDb.OleDbType.Double).Value = objStroke.StrokeRate
                                    cmd.Parameters.Add("@Pace", OleDb.OleDbType.Double).Value = objStroke.Pace
                                    cmd.Parameters.Add("@HR", OleDb.OleDbType.Double).Value = objStroke.HeartRate
                                    cmd.Parameters.Add("@Calories", OleDb.OleDbType.Double).Value = objStroke.Calories
                                    cmd.Parameters.Add("@Watts", OleDb.OleDbType.Double).Value = objStroke.Watts

                                    db.ExecuteNonQuery(cmd)
                                    strokeCount += 1
                                End While
                            End If
                            ' The loading form is hidden after every non-interval segment, whether
                            ' or not strokes were saved.
                            frmLoading.Hide()
                        End If

                        ' Counted only when the segment finished without a NullReferenceException.
                        ' The count numbers the interval splits and is the divisor for the average
                        ' pace.
                        intSplitNumber += 1
                    Catch objException As NullReferenceException
                        'Do nothing for now - This is a hack so we can avoid starting the stroke count at -1
                    Finally
                    End Try
                End While

                ' The totals are written in one statement at the end, in db.sqlUpdateRowStats's
                ' positional order.
                cmd.CommandText = db.sqlUpdateRowStats
                cmd.Parameters.Clear()
                cmd.Parameters.Add("@RowDate", OleDb.OleDbType.Date).Value = dtmDate
                cmd.Parameters.Add("@TotalTime", OleDb.OleDbType.Numeric).Value = lngTotalTime
                cmd.Parameters.Add("@TotalDistance", OleDb.OleDbType.Double).Value = intTotalDistance
                ' For IntervalType 2 the average pace is total milliseconds / 1000 / total
                ' metres, e.g. 480000 ms over 2000 m gives 0.24 s/m. Otherwise it is the sum
                ' of each segment's pace divided by the number of segments. IIf evaluates both
                ' branches, but the floating division by zero only yields Infinity or NaN and
                ' does not throw.
                If intSplitNumber > 0 Then decPace = decPace / intSplitNumber
                cmd.Parameters.Add("@AveragePace", OleDb.OleDbType.Double).Value = IIf(clsSession.IntervalType <> 2 Or intTotalDistance = 0, decPace, (lngTotalTime / 1000 / intTotalDistance))
                ' Calories are rounded to a whole number with ties to even, so 312.5 becomes 312.
                cmd.Parameters.Add("@TotalCalories", OleDb.OleDbType.Double).Value = CType(decTotalCalories, Integer)
                ' This is the value from the last segment's calculation, not a mean of per-segment
                ' averages.
                cmd.Parameters.Add("@AverageHR", OleDb.OleDbType.Double).Value = intAverageHR
                cmd.Parameters.Add("@LastHR", OleDb.OleDbType.Double).Value = intFinalHR
                cmd.Parameters.Add("@DutyCycle", OleDb.OleDbType.Numeric).Value = clsUser.SessionDefaults.DutyCycle
                cmd.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = clsSession.RowID
                db.ExecuteNonQuery(cmd)
                ' The plan link and test result below run after this commit, each on its own
                ' connection.
                trTransaction.Commit()
                cmd.Dispose()
                If clsSession.TrainingPlanSessionID > 0 Then
                    'Training plan session row
                    clsSession.CreateTrainingPlanSessionRow()
                End If
                If clsSession.SessionOrigin = modInit.SessionOrigin.Test Then
                    If clsSession.SessionID = 14 Or clsSession.SessionID = 15 Then
                        'This is a perceived ergo test. Get maxhr from user
                        Dim frmMaxHR As New frmPerceivedMaxHR
                        ' Shown modally over frmDisplayMediator, which then takes focus back.
                        frmMaxHR.ShowDialog(frmDisplayMediator)
                        frmDisplayMediator.TakeFocus()
                        Application.DoEvents()
                        ' Scales the kept heart rate as a percentage of the perceived maximum: 85
                        ' and 190 give 0.85 × 190 = 161.5, which is stored as 162 because ties
                        ' round to even.
                        intID = (intID / 100) * frmMaxHR.GetPerceivedMaxHR
                        frmMaxHR.Dispose()
                    End If
                    clsSession.CreateRowTestResult(intID)
                End If
            End If
        Catch objException As Exception
            ' Errors from any step, including those after the commit, are reported here and
            ' swallowed.
            DisplayError("SessionSetup:SavingSession", objException, False)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Calculates average heart rate based on two stroke distances and an enumerated
    ''' stroke list
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Function GetAverageHR(ByVal StrokeEnumerator As IEnumerator, _
                            ByRef FromDistance As Double, _
                            ByVal ToDistance As Double) As Integer

        ' Rescans the stroke list from its start on every call. Strokes with distance between
        ' FromDistance and ToDistance, inclusive, are counted, and the scan stops at the first
        ' stroke past ToDistance, so it relies on strokes being in rising distance order. For
        ' example, strokes at 10, 20 and 30 with heart rates 140, 150 and 151 over the range 10 to
        ' 30 give 441 / 3 = 147.
        Dim intSumHR As Integer = 0
        Dim intSampleSize As Integer = 0
        intSumHR = 0
        intSampleSize = 0

        'Reset the enumerator
        StrokeEnumerator.Reset()
        'Look for the stroke distance that is greater than the stroke number
        While StrokeEnumerator.MoveNext
            ' Current is typed Object, so Distance and HeartRate are resolved at run time.
            If StrokeEnumerator.Current.Distance >= FromDistance And StrokeEnumerator.Current.Distance <= ToDistance Then
                intSampleSize += 1
                intSumHR += StrokeEnumerator.Current.HeartRate
            ElseIf StrokeEnumerator.Current.Distance > ToDistance Then
                Exit While
            End If
            ' Lets the UI process messages once per stroke scanned.
            Application.DoEvents()
        End While
        ' Moves the window forward, so the next ByRef call starts where this one ended.
        FromDistance = ToDistance

        ' No matching strokes give 0 instead of a division by zero. Otherwise the Integer result
        ' rounds ties to even, so 150 and 151 average 150.5 and return 150.
        If intSampleSize > 0 Then
            Return (intSumHR / intSampleSize)
        Else
            Return 0
        End If

    End Function

End Class
