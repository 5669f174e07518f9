' Builds the text of the Jet SQL statements the database wrapper uses and stores each one in its
' own string field when an instance is constructed; nothing here opens a connection or runs a
' query. The statements read and write users, pace boats with their visuals and splits, and custom
' sessions with their intervals and work levels. They also cover training plan sessions and
' recorded rows with their splits, strokes and targets. Values are supplied through @-prefixed
' markers, which the OLE DB provider binds by position, so parameters must be added in the order
' they appear in each string. Several strings end in an open "order by " or contain a
' <UserCriteria> marker, so they only form a complete statement after the caller finishes that
' text.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports RowPro.RK
Imports System.Guid
Imports RowProEngine.clsRtf

Partial Friend Class clsDatabase
	
	' This class wraps database calls.

Public Sub New()
    ' The base constructor runs first, then each statement is assigned exactly once, so every new
    ' instance starts with these exact strings. The Jet functions used throughout behave in set
    ' ways. str() gives positive numbers a leading space, which is why it is always wrapped in
    ' trim(). + propagates Null, while & treats Null as an empty string. In the UNION queries, the
    ' distance halves (UnitId 1) print Duration as a plain number plus the unit description. The
    ' time halves (UnitId 2) print it as minutes and two-digit seconds.
    MyBase.New()
    ' Initialise SQL statements

#Region "SQL Initialisation"

    ' BoatTypes methods
    
    sqlGetBoatTypes = "SELECT BoatTypeId, Name, Title, Description " & _
                        "FROM BoatType " & _
                        "ORDER BY BoatTypeId "
                        
    ' SessionTypes methods
    
    sqlGetSessionTypes = "SELECT SessionTypeId, Name, Title, Description " & _
                        "FROM SessionType " & _
                        "ORDER BY SessionTypeId "
                        
    ' Returns every session type except 5, 7 and 8 as ID and Description, sorted by Description.
    ' The second SELECT ends its WHERE with the text of CStr(False), which is "False". Its
    ' condition can therefore never be true and it adds no rows, so the UNION only removes
    ' duplicates from the first half. Types 5 and 7 therefore never come back through this
    ' statement, whatever the parenthesised test on SessionTypeID says. Changing that literal to
    ' the text of CStr(True) would add types 5 and 7 back, while 8 would stay excluded.
    sqlGetRowTypes = "SELECT SessionTypeID as ID, Title as Description FROM SessionType WHERE SessionTypeID <> 5 AND SessionTypeID <> 7 AND SessionTypeID <> 8 " & _
                         " UNION SELECT SessionTypeID as ID, Title as Description FROM SessionType WHERE ((SessionTypeID = 5 OR  SessionTypeID = 7) AND " & CStr(False) & _
                              ") ORDER BY Description"
    ' Set Piece Durations
    
   
    sqlGetDurations = "(SELECT DISTINCT trim(str(Duration)) + ' ' + Unit.Description as Description, [Session].UnitId, [Session].Duration, trim(str( [Session].UnitId)) +'-'+ trim(str([Session].Duration)) as DurationValue FROM [Session] INNER JOIN Unit on [Session].UnitId = Unit.UnitId WHERE [Session].UnitId = 1 and TypeId in (0,6)) UNION " & _
                        "(SELECT DISTINCT trim(str(Duration \ 60)) + ':' + mid( '0'+trim(str(Duration mod 60)),len(trim(str(Duration mod 60))),2) + ' ' + Unit.Description, [Session].UnitId, [Session].Duration, trim(str( [Session].UnitId)) +'-'+ trim(str([Session].Duration)) as DurationValue FROM [Session] INNER JOIN Unit on [Session].UnitId = Unit.UnitId WHERE [Session].UnitId = 2 and TypeId in (0,6)) " & _
                        "ORDER BY UnitId, Duration"
    
    ' Get Custom Sessions
    
    sqlGetDuration = "SELECT Duration, UnitID AS Type , Intervals AS Split " & _
                        "FROM [Session] " & _
                        "WHERE SessionID = @DurationID"
                                                
    ' Pace Boats methods
    
    sqlGetPaceBoats = "(SELECT Boat.BoatId, [User].FirstNames + ' ' + [User].Surname as UserName, Boat.Name, BoatType.Name as Type, trim(str(Boat.Duration)) + ' ' + Unit.Description as Duration , " & _
                        "Format(Boat.Modified, ""d Mmm yyyy"") as Modified, Boat.VisualId " & _
                        "FROM ((Boat INNER JOIN Unit ON Boat.UnitId = Unit.UnitId) " & _
                        "INNER JOIN [User] on Boat.Userid = [User].UserId)" & _
                        "INNER JOIN BoatType ON Boat.Type = BoatType.BoatTypeId " & _
                        "WHERE BoatID <> 1 and Boat.UnitId = 1 <UserCriteria>) " & _
                        "Union " & _
                        "(SELECT Boat.BoatId, [User].FirstNames + ' ' + [User].Surname as UserName, Boat.Name, BoatType.Name as Type, " & _
                        "trim(str(Boat.Duration \ 60)) + ':' + mid( '0'+trim(str(Boat.Duration mod 60)),len(trim(str(Boat.Duration mod 60))),2) + ' ' + Unit.Description as Duration , " & _
                        "Format(Boat.Modified, ""d Mmm yyyy"") as Modified, Boat.VisualId " & _
                        "FROM ((Boat INNER JOIN Unit ON Boat.UnitId = Unit.UnitId) " & _
                        "INNER JOIN [User] on Boat.Userid = [User].UserId)" & _
                        "INNER JOIN BoatType ON Boat.Type = BoatType.BoatTypeId " & _
                        "WHERE BoatID <> 1 and Boat.UnitId = 2 <UserCriteria>) " & _
                        "order by "
    
    ' Get all Boats for a particular duration/type for listing in the users own tab
    
    sqlGetPaceBoatsByDuration = "SELECT Boat.BoatID AS ID, [FirstNames] & '  ' & [Surname] AS UserName, Boat.Name, BoatType.Name AS [Type] " & _
                                "FROM (Boat INNER JOIN [User] ON Boat.UserId = User.UserID) INNER JOIN BoatType ON Boat.Type = BoatType.BoatTypeId " & _
                                "WHERE  Boat.BoatID <> 1 AND Boat.Duration = @Duration AND Boat.UnitId = @SessionType " & _
                                "ORDER BY [FirstNames] & '  ' & [Surname], Boat.Name"
   
    ' Lists the given user's rows whose total distance equals @Distance or whose total time equals
    ' @Time, so a match on either field is enough. Rows with no recorded strokes are dropped by
    ' the Count(*) subquery. Name falls back to the raw RowDate when the row has no RowNote of
    ' type 5; otherwise it is the short date, a space and that note's value. Each note subquery
    ' must return at most one value per row, or Jet rejects the scalar subquery. The RIGHT JOINs
    ' make UserRow the driving table, and the inner join to [User] limits results to @UserID.
    ' Parameters bind in the order @UserID, @Distance, @Time.
    sqlGetUserRowsByDuration = "SELECT AveragePace, Row.RowID AS ID, [FirstNames] & '  ' & [Surname] AS UserName, Format(Row.RowDate,'Short Date') " & _
                                "AS FormattedDate, " & _
                                "IIF(ISNULL((SELECT [Value] FROM RowNote WHERE RowNote.RowID = Row.RowID AND RowNote.TypeID = 5)), Row.RowDate, FORMAT(Row.RowDate, 'Short Date') + ' ' + " & _
                                "(SELECT [Value] FROM RowNote WHERE RowNote.RowID = Row.RowID AND RowNote.TypeID = 5)) AS Name, " & _
                                "SessionOrigin.Description AS Detail " & _
                                "FROM [User] INNER JOIN (SessionOrigin RIGHT JOIN (Row RIGHT JOIN UserRow ON Row.RowID = UserRow.RowID) " & _
                                "ON SessionOrigin.SessionOriginID = Row.SessionOriginID) ON User.UserID = UserRow.UserID " & _
                                "WHERE User.UserID = @UserID AND (SELECT Count(*) FROM Stroke WHERE Stroke.RowID = Row.RowID) > 0 AND " & _
                                "(TotalDistance = @Distance OR TotalTime = @Time)"

    ' Mirrors the user query above but returns rows belonging to every user other than @UserID,
    ' with the same stroke and distance-or-time filters and the same parameter order. Detail joins
    ' the row name and its origin with &, which treats Null as empty. A row whose SessionOriginID
    ' has no SessionOrigin match therefore still yields text: the name followed by " ()". No ORDER
    ' BY is given, so this statement does not fix the order of the returned rows.
    sqlGetOthersRowsByDuration = "SELECT AveragePace, Row.RowID AS ID, Format(Row.RowDate,'Short Date') AS FormattedDate, Row.Name & ' (' & SessionOrigin.Description & ')' " & _
                                    "AS Detail " & _
                                    "FROM [User] INNER JOIN (SessionOrigin RIGHT JOIN (Row RIGHT JOIN UserRow ON Row.RowID = UserRow.RowID) ON SessionOrigin.SessionOriginID = Row.SessionOriginID) ON User.UserID = UserRow.UserID " & _
                                    "WHERE User.UserID <> @UserID AND (SELECT Count(*) FROM Stroke WHERE Stroke.RowID = Row.RowID) > 0 AND " & _
                                    "(TotalDistance = @Distance OR TotalTime = @Time)"
    

    ' Custom Sessions methods
    
    sqlGetSessions = "(SELECT [Session].SessionId, [User].FirstNames + ' ' + [User].Surname as UserName, [Session].Name, SessionType.Name as Type, " & _
                        "trim(str([Session].Duration)) + ' ' + Unit.Description as Duration , " & _
                        "Format([Session].Modified,""d Mmm yyyy"") as Modified " & _
                        "FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId) " & _
                             "INNER JOIN [User] on [Session].UserId = [User].UserId )" & _
                             "INNER JOIN SessionType ON [Session].TypeId = SessionType.SessionTypeId " & _
                        "WHERE [Session].SessionID <> 1 and [Session].TypeID <= 4 and [Session].UnitId = 1 <UserCriteria>) " & _
                        "Union " & _
                        "(SELECT [Session].SessionId, [User].FirstNames + ' ' + [User].Surname as UserName, [Session].Name, " & _
                        "SessionType.Name as Type, trim(str([Session].Duration \ 60)) + ':' + mid( '0'+trim(str([Session].Duration mod 60)),len(trim(str([Session].Duration mod 60))),2) + ' ' + Unit.Description , " & _
                        "Format([Session].Modified,""d Mmm yyyy"") as Modified  " & _
                        "FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId) " & _
                             "INNER JOIN [User] on [Session].UserId = [User].UserId )" & _
                             "INNER JOIN SessionType ON [Session].TypeId = SessionType.SessionTypeId " & _
                        "WHERE [Session].SessionID <> 1 and [Session].TypeID <= 4 and [Session].UnitId = 2 <UserCriteria>) " & _
                        "ORDER BY "

    ' Get work levels for a custom Session - only those used in the session are returned
    
    sqlGetCustomSessionWorkLevels = "(SELECT WorkLevelId, Pace, HR, SPM " & _
                        "FROM SessionWorkLevel " & _
                        "WHERE SessionId = @SessionId AND WorkLevelID <> 0) " & _
                        "UNION " & _
                        "(SELECT WorkLevelId, Pace, HR, SPM " & _
                        "FROM SessionWorkLevel " & _
                        "WHERE SessionId = 1 and WorkLevelId > -1 and WorkLevelId not in (SELECT WorkLevelId FROM SessionWorkLevel WHERE SessionId = @SessionId)) " & _
                        "ORDER BY WorkLevelId ASC;"
                        
    ' Get Work levels.

    sqlGetWorkLevels = "(SELECT WorkLevelId, Description, Color " & _
                       "FROM WorkLevel WHERE WorkLevelId > -1 and UserID = @UserId) " & _
                        "UNION " & _
                        "(SELECT WorkLevelId, Description, Color " & _
                        "FROM WorkLevel WHERE WorkLevelId > -1 and UserID = 0 and WorkLevelId not in (SELECT WorkLevelId FROM WorkLevel WHERE UserID = @UserId)) " & _
                        "ORDER BY WorkLevelId DESC;"

    ' Select Boat to pace
    
    sqlGetPaceBoat = "SELECT  BoatId, Name, Type, Duration, UnitId, VisualId, iif(isnull(Split),Duration,Split) as Split, Gender " & _
                        "FROM Boat " & _
                        "WHERE BoatID = @BoatID"
                        
    ' Select Session to edit (custom sessions only)
    
    sqlGetCustomSession = "SELECT  SessionID, Name, TypeId, Duration, UnitId, Pace, HR, SPM, ChallengeMode, PaceTypeId, Intervals " & _
                        "FROM [Session] " & _
                        "WHERE SessionID = @SessionID"
                        
    ' Get the Boat Splits for a Boat
    
    sqlGetPaceBoatSplits = "SELECT top 20 BoatSplit.Pace, BoatSplit.SPM, BoatSplit.DutyCycle " & _
                        "FROM BoatSplit " & _
                        "WHERE BoatID = @BoatID or boatid = 1 " & _
                        "ORDER BY BoatId Desc, SplitNo asc"
       
    ' Get Active / Recovery Interval pairs for a session.
    
    sqlGetCustomSessionIntervals = "SELECT Active.IntervalNo, Active.Duration as ActiveDuration, Active.Level as ActiveLevel, " & _
                        "Recovery.Duration as RecoveryDuration, Recovery.Level as RecoveryLevel " & _
                        "FROM SessionInterval Active left outer join SessionInterval Recovery on Active.SessionId = Recovery.SessionId and Active.IntervalNo = Recovery.IntervalNo and Active.IntervalType <> Recovery.IntervalType " & _
                        "WHERE Active.SessionID = @SessionID and Active.IntervalType = 1 " & _
                        "ORDER BY Active.IntervalNo asc"

    ' Get the intervals for a custom session.
    
    sqlGetCustomIntervals = "(SELECT SessionInterval.*, IIF(SessionInterval.IntervalType = 0, -131146, WorkLevel.Color) AS Color " & _
                        "FROM SessionInterval LEFT OUTER JOIN WorkLevel ON WorkLevel.WorkLevelId = SessionInterval.Level " & _
                        "WHERE SessionInterval.SessionID = @SessionID AND WorkLevel.WorkLevelId > -1 AND WorkLevel.UserId = @UserID) UNION " & _
                        "(SELECT SessionInterval.*, IIF(SessionInterval.IntervalType = 0, -131146, WorkLevel.Color) AS Color " & _
                        "FROM SessionInterval LEFT OUTER JOIN WorkLevel ON WorkLevel.WorkLevelId = SessionInterval.Level " & _
                        "WHERE SessionInterval.SessionID = @SessionID AND WorkLevel.WorkLevelId > -1 AND WorkLevel.UserId = 0 AND WorkLevel.WorkLevelId NOT IN (SELECT WorkLevelId FROM WorkLevel WHERE UserID = @UserId)) " & _
                        "ORDER BY IntervalNo ASC, IntervalType DESC"



    ' Get the work levels for a session
    
    sqlGetSessionWorkLevels = "SELECT SWL1.SessionId, SWL1.WorkLevelId, [Session].Pace AS UsePace, [Session].HR AS UseHR, [Session].SPM AS UseSPM, " & _
                        "SWL1.Pace, SWL1.HR, SWL1.SPM, " & _
                        "SWL2.Pace AS PaceRange, SWL2.HR AS HRRange, SWL2.SPM AS SPMRange " & _
                        "FROM (SessionWorkLevel AS SWL1 INNER JOIN SessionWorkLevel AS SWL2 ON SWL1.SessionId = SWL2.SessionId) INNER JOIN [Session] ON SWL1.SessionId = [Session].SessionId " & _
                        "WHERE (((SWL1.SessionId)=[@SessionID]) AND ((SWL1.WorkLevelId)=[@WorkLevelID]) AND ((SWL2.WorkLevelId)=-1))"
                        
    ' Get the work levels for a training plan session
    
    sqlGetTrainingPlanWorkLevels = "SELECT TrainingPlanSession.TrainingPlanSessionID, TrainingPlan.TrainingFocusID, TrainingType.HRBand, " & _
                        "TrainingType.SRBand, (SELECT SRUpper FROM SRBand WHERE SRBand.SRBand = TrainingType.SRBand AND SRBand.TrainingFocusID = TrainingPlan.TrainingFocusID) AS ActiveSRUpper, " & _
                        "(SELECT SRLower FROM SRBand WHERE SRBand.SRBand = TrainingType.SRBand AND SRBand.TrainingFocusID = TrainingPlan.TrainingFocusID) AS ActiveSRLower, " & _
                        "(SELECT SRUpper FROM SRBand WHERE SRBand.SRBand = 'M' AND SRBand.TrainingFocusID = TrainingPlan.TrainingFocusID) AS RecoverySRUpper, " & _
                        "(SELECT SRLower FROM SRBand WHERE SRBand.SRBand = 'M' AND SRBand.TrainingFocusID = TrainingPlan.TrainingFocusID) AS RecoverySRLower " & _
                        "FROM TrainingPlan LEFT JOIN (TrainingType RIGHT JOIN TrainingPlanSession ON TrainingType.TrainingType = TrainingPlanSession.TrainingType) ON TrainingPlan.TrainingPlanID = TrainingPlanSession.TrainingPlanID " & _
                        "WHERE TrainingPlanSession.TrainingPlanSessionID = [@TrainingPlanSessionID]"
    
    ' Pace Pace Types methods
    
    sqlGetPaceTypes = "SELECT PaceTypeId, Description " & _
                        "FROM PaceType " & _
                        "ORDER BY PaceTypeId"
                        
    ' Get Pace Boat Visuals.
    
    sqlGetPaceBoatVisuals = "SELECT Visual.VisualId, Visual.Hair, Visual.Skin, Visual.Shirt, Visual.Shorts, Visual.Boat, Visual.Oar " & _
                        "FROM Visual INNER JOIN Boat ON Visual.VisualId = Boat.VisualId " & _
                        "WHERE BoatID = @BoatID"
    
    ' Check for duplicate names
    
    sqlDuplicateBoatCheck = "SELECT BoatId FROM Boat " & _
                        "WHERE UserID = @UserID and Name = @Name and BoatID <> 1"

    ' A non-empty result means the user already has a session with that name. Session 1 is left
    ' out of the check, just as boat 1 is left out of the boat check above. In the deletes that
    ' follow, sqlDeleteBoatVisual finds its VisualId through the Boat row, so it has to run while
    ' that boat still exists. After sqlDeleteBoat the subquery matches nothing and the visual is
    ' left behind. The interval and work level deletes are keyed on SessionID alone and do not
    ' depend on the session row still being present.
    sqlDuplicateSessionCheck = "SELECT SessionId FROM [Session] " & _
                        "WHERE UserID = @UserID and Name = @Name and SessionID <> 1"
                        
    ' Delete the visual associated with a boat
    
    sqlDeleteBoatVisual = "DELETE FROM Visual " & _
                        "WHERE VisualId = (SELECT VisualId FROM Boat WHERE BoatID = @BoatID); "
                        
    ' Delete the splits associated with a boat
    
    sqlDeleteBoatSplits = "DELETE FROM BoatSplit " & _
                        "WHERE BoatID = @BoatID; "

    ' Delete the boat
    
    sqlDeleteBoat = "DELETE FROM Boat " & _
                        "WHERE BoatID = @BoatID; "
                        
    ' Delete the intervals associated with a session.
    
    sqlDeleteSessionIntervals = "DELETE FROM SessionInterval " & _
                        "WHERE SessionID = @SessionID; "
                        
    ' Delete the work levels associated with a session.
    
    sqlDeleteSessionWorkLevels = "DELETE FROM SessionWorkLevel " & _
                        "WHERE SessionID = @SessionID; "
                        
    ' Delete the session.
    
    sqlDeleteSession = "DELETE FROM [Session] " & _
                        "WHERE SessionID = @SessionID; "

    ' Delete a user work level description. This is called before the insert or update
    
    sqlUserWorkLevelDescriptionDelete = "DELETE FROM WorkLevel " & _
                        "WHERE WorkLevelID = @WorkLevelID and UserID = @UserID; "

    ' Create a user work level description
    
    sqlUserWorkLevelDescriptionInsert = "INSERT INTO WorkLevel( WorkLevelId, UserId, Description, Color ) " & _
                        "VALUES(@WorkLevelId, @UserId, @Description, @Color ); "
                        
    ' Insert a new visual
    
    sqlInsertVisual = "INSERT INTO Visual(Hair, Skin, Shirt, Shorts, Boat, Oar ) " & _
                        "VALUES(@Hair, @Skin, @Shirt, @Shorts, @Boat, @Oar ); "

    ' Get the visual Id back once the insert has been made.
    
    sqlVisualId = "SELECT Max(VisualId) FROM Visual"
    
    ' Insert a new Boat
    
    sqlInsertBoat = "INSERT INTO Boat( UserId, Name, [Type], Duration, UnitId, VisualId, Split, Gender ) " & _
                        "VALUES( @UserId, @Name, @Type, @Duration, @UnitId, @VisualId, @Split, @Gender); "
                        
    ' Insert a new Boat split
    
    sqlInsertBoatSplit = "INSERT INTO BoatSplit( BoatId, SplitNo, Pace, SPM, DutyCycle ) " & _
                        "VALUES(@BoatId, @SplitNo, @Pace, @SPM, @DutyCycle ); "
    
    ' Insert a new custom Session
    
    sqlInsertSession = "INSERT INTO [Session]( UserId, Name, TypeId, Duration, UnitId, Pace, HR, SPM, ChallengeMode, PaceTypeId, Intervals ) " & _
                        "Values(@UserId, @Name, @Type, @Duration, @UnitId, @Pace, @HR, @SPM, @ChallengeMode, @PaceTypeId, @Intervals); "
        
    ' Insert a session interval.
    
    sqlInsertSessionInterval = "INSERT INTO SessionInterval( SessionId, IntervalNo, IntervalType, Duration, [Level] ) " & _
                        "VALUES(@SessionId, @IntervalNo, @IntervalType, @Duration, @Level ); "

    ' Insert a session work level.
    
    sqlInsertSessionWorkLevel = "INSERT INTO SessionWorkLevel( SessionId, WorkLevelId, Pace, HR, SPM ) " & _
                        "VALUES(@SessionId, @WorkLevelId, @Pace, @HR, @SPM ); "
        
    ' Delete a user
    
    sqlDeleteUser = "DELETE FROM [User] WHERE UserID = @UserID "
    
    ' Delete user rows
    
    sqlDeleteUserRows = "DELETE DistinctRow [Row].* FROM [Row] INNER JOIN UserRow ON UserRow.RowID = [Row].RowID " & _
                        "WHERE UserRow.UserID = @UserID "
    
    ' Check if a login name already exists (used for duplicate check when creating a user or logging on a simulator user)
    
    sqlLoginDuplicateCheck = "SELECT UserID FROM [User] WHERE Firstnames + ' ' + Surname = @Login "

    ' Check if a login to RowPro already exists) (used for login name confimation)
    
    sqlRowProLoginDuplicateCheck = "SELECT UserID FROM [User] WHERE Firstnames + ' ' + Surname = @Login AND [Origin] = 0 "
    
    ' Check a login name and password.
    
    sqlLoginCheck = "SELECT COUNT(*) FROM [User] WHERE UserID = @Login AND Password = @Password "

    ' Returns every column of the [User] record whose UserID matches; User is bracketed because it
    ' is a reserved word in Jet SQL. The login statements above compare @Login in different ways.
    ' sqlLoginCheck matches it against UserID together with the password and returns a count, so 0
    ' means no match. The duplicate checks match it against FirstNames and Surname joined by one
    ' space, so "A B" matches first names "A" with surname "B". The RowPro variant further limits
    ' matches to Origin 0.
    sqlGetUserDetails = "SELECT * FROM [User] WHERE UserID = @UserID "
    
    ' Builds one line per rowing log entry for @UserID. Passing -1 for @SessionTypeId turns the
    ' filter into Row.SessionTypeId = Row.SessionTypeId, which keeps every row whose SessionTypeId
    ' is not Null; any other value keeps only that type. TotTime is TotalTime divided by 1000,
    ' UploadStatusID shows '' for status 0 and 'C2' otherwise, and Stroke shows 'SD' when stroke
    ' data exists. WarmUp and WarmDown take the whole-number distance of split 0 and split -1, or
    ' 0 when a split is absent. WarmUpDown joins them, so 500.6 with no warm-down split gives
    ' "500/0". DISTINCT collapses identical lines produced by the plan-session joins.
    sqlGetAnalysisRows = "SELECT DISTINCT Row.RowID, Row.RowDate, Format(Row.RowDate,'Short Date') AS FormattedDate, SessionOrigin.Description AS Category, " & _
        "TrainingPlanSession.TrainingType, Row.RowerTypeID, Row.EventTypeID, Row.TotalTime/1000 AS TotTime, Row.TotalDistance, Row.AveragePace, Row.TotalCalories, " & _
        "IIf(Row.UploadStatusID=0,'','C2') AS UploadStatusID, Row.RowPermissionID, " & _
        "IIF((SELECT COUNT(*) FROM [Stroke] WHERE Stroke.RowID = [Row].[RowID]) = 0, '', 'SD') AS Stroke, " & _
        "iif(isnull((Select INT(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)), 0, (Select INT(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) & '/' & " & _
        "iif( isnull((Select INT(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)), 0, (Select INT(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)) AS WarmUpDown, " & _
        "iif( isnull((Select INT(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)), 0, (Select INT(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) AS WarmUp , " & _
        "iif( isnull((Select INT(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)), 0, (Select INT(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)) AS WarmDown " & _
        "FROM TrainingPlanSession RIGHT JOIN (SessionOrigin RIGHT JOIN ((Row LEFT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID) RIGHT JOIN UserRow ON Row.RowID = UserRow.RowID) " & _
        "ON SessionOrigin.SessionOriginID = Row.SessionOriginID) ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID " & _
        "WHERE UserRow.UserID= @UserID and Row.SessionTypeId=iif(@SessionTypeId=-1,Row.SessionTypeId,@SessionTypeId) "

    
    ' Get splits for a given row.
    
    sqlGetRowingLogSplits = "SELECT Split.SplitID, TimeSerial(0,0,Fix([Split.Time]/1000)) & '.' & Fix(Right(('0000' & [Split.Time]),3)/100) AS SplitTime, Split.Distance, Split.Pace, Split.Watts, Split.Calories, Split.StrokeRate, Split.HR " & _
                        "FROM Split " & _
                        "WHERE RowID = @RowID " & _
                        "ORDER BY SplitID "
    
    
    

    ' Get Set Pieces
    
    sqlGetSetPiece = "(SELECT [Session].SessionId, [Session].Name, """" AS UserName, SessionType.Name as Type, trim(str([Session].Duration)) + ' ' + Unit.Description as Duration , " & _
                        "Format([Session].Modified,""d Mmm yyyy"") as Modified, Unit.UnitID, [Session].Duration as Length " & _
                        "FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId)INNER JOIN SessionType ON [Session].TypeId = SessionType.SessionTypeId) " & _
                        "WHERE [Session].UnitId = 1 and [Session].TypeId = 6) " & _
                        "Union " & _
                        "(SELECT [Session].SessionId, [Session].Name, """" AS UserName, SessionType.Name as Type, trim(str([Session].Duration \ 60)) + ':' + mid( '0'+trim(str([Session].Duration mod 60)),len(trim(str([Session].Duration mod 60))),2) + ' ' + Unit.Description , " & _
                        "Format([Session].Modified,""d Mmm yyyy"") as Modified, Unit.UnitID, [Session].Duration as Length  " & _
                        "FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId) INNER JOIN SessionType ON [Session].TypeId = SessionType.SessionTypeId) " & _
                        "WHERE [Session].UnitId = 2 and [Session].TypeId = 6) " & _
                        "ORDER BY 1"
    
    ' Same as sqlGetSetPiece, except that both halves keep only set pieces (TypeId 6) with
    ' Duration below 1000. A piece of 500 is listed; one of 2000 is not. The second half formats
    ' time as minutes and two-digit seconds. For 125: 125 \ 60 is 2 and 125 mod 60 is 5, '0' + '5'
    ' is '05', and mid from position 1 gives '05', so "2:05". For 130: the remainder '10' makes
    ' '010', and mid from position 2 gives '10'. Its unnamed column still comes out as Duration
    ' because a UNION takes names from the first SELECT. ORDER BY 1 sorts on SessionId.
    sqlGetSetPieceRFM = "(SELECT [Session].SessionId, [Session].Name, """" AS UserName, SessionType.Name as Type, trim(str([Session].Duration)) + ' ' + Unit.Description as Duration , " & _
                        "Format([Session].Modified,""d Mmm yyyy"") as Modified, Unit.UnitID, [Session].Duration as Length " & _
                        "FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId)INNER JOIN SessionType ON [Session].TypeId = SessionType.SessionTypeId) " & _
                        "WHERE [Session].UnitId = 1 and [Session].TypeId = 6 AND [Session].Duration < 1000) " & _
                        "Union " & _
                        "(SELECT [Session].SessionId, [Session].Name, """" AS UserName, SessionType.Name as Type, trim(str([Session].Duration \ 60)) + ':' + mid( '0'+trim(str([Session].Duration mod 60)),len(trim(str([Session].Duration mod 60))),2) + ' ' + Unit.Description , " & _
                        "Format([Session].Modified,""d Mmm yyyy"") as Modified, Unit.UnitID, [Session].Duration as Length  " & _
                        "FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId) INNER JOIN SessionType ON [Session].TypeId = SessionType.SessionTypeId) " & _
                        "WHERE [Session].UnitId = 2 and [Session].TypeId = 6 AND [Session].Duration < 1000) " & _
                        "ORDER BY 1"
    
    ' Get all custom sessions/rows - returns everything including tests, but excludes set pieces
    
    sqlGetCustom = "(SELECT [Session].SessionId, [User].FirstNames + ' ' + [User].Surname as UserName, [Session].Name, SessionType.Name as Type, SessionType.SessionTypeID, " & _
                        "trim(str([Session].Duration)) + ' ' + Unit.Description as Duration , " & _
                        "Format([Session].Modified,""d Mmm yyyy"") as Modified " & _
                        ", Pace AND SPM as HasTargets " & _
                        "FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId) " & _
                             "INNER JOIN [User] on [Session].UserId = [User].UserId )" & _
                             "INNER JOIN SessionType ON [Session].TypeId = SessionType.SessionTypeId " & _
                        "WHERE [Session].SessionID <> 1 and [Session].UnitId = 1 and [Session].TypeId NOT IN (5,6) and [Session].UserId = @UserId and @UserID <> 0) " & _
                        "Union " & _
                        "(SELECT [Session].SessionId, [User].FirstNames + ' ' + [User].Surname as UserName, [Session].Name, " & _
                        "SessionType.Name as Type, SessionType.SessionTypeID, " & _
                        "trim(str([Session].Duration \ 60)) + ':' + mid( '0'+trim(str([Session].Duration mod 60)),len(trim(str([Session].Duration mod 60))),2) + ' ' + Unit.Description , " & _
                        "Format([Session].Modified,""d Mmm yyyy"") as Modified  " & _
                        ", Pace AND SPM as HasTargets " & _
                        "FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId) " & _
                             "INNER JOIN [User] on [Session].UserId = [User].UserId )" & _
                             "INNER JOIN SessionType ON [Session].TypeId = SessionType.SessionTypeId " & _
                        "WHERE SessionID <> 1 and [Session].UnitId = 2 and [Session].TypeId NOT IN (5,6) and [Session].UserId = @UserId and @UserID <> 0) " & _
                        "ORDER BY 1"
                        
    ' Get number of rests in a custom session
    
    sqlGetCustomRestCount = "SELECT COUNT(*) FROM SessionInterval WHERE SessionID = @SessionID AND [Level] = 0"

    ' Get all tests
    
    sqlGetTest = "SELECT [Session].SessionId, " & _
	    "'' AS UserName, " & _
	    "[Session].Name, " & _
	    "SessionType.Name AS Type, " & _
	    "Trim(Str([Session].Duration)) + ' ' + [Unit].Description AS Duration, " & _
	    "Format([Session].Modified,'d mmm yyyy') AS Modified " & _
    "FROM ((([Session] INNER JOIN [Unit] ON [Session].UnitId = [Unit].UnitId) " & _
	    "LEFT JOIN [User] ON [Session].UserId = [User].UserID) " & _
	    "INNER JOIN SessionType ON [Session].TypeId = SessionType.SessionTypeId) " & _
	    "INNER JOIN SessionWorkLevel ON [Session].SessionId = SessionWorkLevel.SessionId " & _
    "WHERE [Session].SessionId <> 1 " & _
	    "AND [Session].TypeId IN (5, 7) " & _
	    "AND SessionWorkLevel.WorkLevelId = 1 " & _
	    "AND SessionWorkLevel.Pace = IIF(@Age < 60 AND @Gender = 'M', 100, 60); "


        
    ' Get all tests available for a user - this will be the Age based defaults and all the tests performed by the user.
    
    
    sqlGetUserTests = "SELECT 0 AS RowID, '(Age Based Defaults)' AS Description " & _
                      "FROM [User] " & _
                      "UNION " & _
                        "SELECT Row.RowID, 'Test on ' & CStr([RowDate]) AS Description " & _
                        "FROM [Row] RIGHT JOIN UserRow ON [Row].RowID = UserRow.RowID " & _
                        "WHERE [Row].SessionOriginID = 4 AND UserRow.UserID = @UserID; "

    ' Current Training Plan Sessions
    
    ' Warm up and warm down by distance or time
    sqlGetCurrentPlanSessions = "SELECT TrainingPlanSession.TrainingPlanSessionID, TrainingPlan.Description, TrainingPlanSession.TrainingType, " & _
                        "Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'ddd') AS SessionDate, " & _
                        "TrainingPlanSession.RowDescription, " & _
                        "TrainingType.Description, TrainingType.HRBand, TrainingPlanSessionRow.RowID, " & _
                        "Mid(Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'dddd'),1,3) & ' ' & Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'dd') " & _
                        " & Chr(9) & [TrainingType].[ShortName] & Chr(9) & [TrainingPlanSession].[RowDescription] AS Selection, " & _
                        "IIF(TrainingPlanSession.TrainingType = 'TT', 1, 0) AS CanRace, " & _
                        "TrainingPlanSession.Duration, TrainingPlan.TrainingFocusID, TrainingType.SRBand, " & _
                    "TrainingPlanSession.IntervalReps, TrainingPlanSession.IntervalDuration, TrainingPlanSession.IntervalRest, TrainingPlanSession.EventTypeID, " & _
                    "iif([eventTypeID] = 1, [warmUpdistance], [warmUpTime]) as WarmUp, iif([eventTypeID] = 1, [WarmDowndistance], [WarmDownTime]) as WarmDown, " & _
                        "IIf(InStr([TrainingPlan].[OptionalDays],CStr(Weekday(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),2)))=0,'','Opt') AS Optional, " & _
                        "TrainingType.Color " & _
                        "FROM (TrainingType RIGHT JOIN ((TrainingPlan RIGHT JOIN [User] ON TrainingPlan.TrainingPlanID = User.CurrentTrainingPlanID) " & _
                        "LEFT JOIN TrainingPlanSession ON TrainingPlan.TrainingPlanID = TrainingPlanSession.TrainingPlanID) " & _
                        "ON TrainingType.TrainingType = TrainingPlanSession.TrainingType) LEFT JOIN TrainingPlanSessionRow ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID " & _
                        "WHERE (((User.UserID)= @UserID) AND ((DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]))>=DateAdd('d',-3,Date()) And (DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]))<=DateAdd('d',3,Date()))) AND " & _
                        "(4+([TrainingPlanSession].[Day]-(DateDiff('d',[TrainingPlan].[StartDate],Date())+1))) = @CompareDay"

    ' Get all Training Plan Sessions
    sqlGetAllCurrentPlanSessions = "SELECT TrainingPlanSession.TrainingPlanSessionID, TrainingPlan.Description, TrainingPlanSession.TrainingType, " & _
                        "Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'ddd, d MMM') AS SessionDate, " & _
                        "TrainingPlanSession.RowDescription, " & _
                        "TrainingType.Description, TrainingType.HRBand, TrainingPlanSessionRow.RowID, " & _
                        "Mid(Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'dddd'),1,3) & ' ' & Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'dd') " & _
                        " & Chr(9) & [TrainingType].[ShortName] & Chr(9) & [TrainingPlanSession].[RowDescription] AS Selection, " & _
                        "IIF(TrainingPlanSession.TrainingType = 'TT', 1, 0) AS CanRace, " & _
                        "TrainingPlanSession.Duration, TrainingPlan.TrainingFocusID, TrainingType.SRBand, " & _
                    "TrainingPlanSession.IntervalReps, TrainingPlanSession.IntervalDuration, TrainingPlanSession.IntervalRest, TrainingPlanSession.EventTypeID, " & _
                    "iif([eventTypeID] = 1, [warmUpdistance], [warmUpTime]) as WarmUp, iif([eventTypeID] = 1, [WarmDowndistance], [WarmDownTime]) as WarmDown, " & _
                        "IIf(InStr([TrainingPlan].[OptionalDays],CStr(Weekday(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),2)))=0,'','Opt') AS Optional, " & _
                        "TrainingType.Color " & _
                        "FROM (TrainingType RIGHT JOIN ((TrainingPlan RIGHT JOIN [User] ON TrainingPlan.TrainingPlanID = User.CurrentTrainingPlanID) " & _
                        "LEFT JOIN TrainingPlanSession ON TrainingPlan.TrainingPlanID = TrainingPlanSession.TrainingPlanID) " & _
                        "ON TrainingType.TrainingType = TrainingPlanSession.TrainingType) LEFT JOIN TrainingPlanSessionRow ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID " & _
                        "WHERE User.UserID = @UserID ORDER BY [TrainingPlanSession].[Day]"

    ' Get all Training Plan Sessions (excluding set tests) (PM3 version)
    sqlGetAllCurrentPlanSessionsPM3 = "SELECT TrainingPlanSession.TrainingPlanSessionID, TrainingPlan.Description, TrainingPlanSession.TrainingType, " & _
                        "Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'ddd, d MMM') AS SessionDate, " & _
                        "TrainingPlanSession.RowDescription, " & _
                        "TrainingType.Description, TrainingType.HRBand, TrainingPlanSessionRow.RowID, " & _
                        "Mid(Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'dddd'),1,3) & ' ' & Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'dd') " & _
                        " & Chr(9) & [TrainingType].[ShortName] & Chr(9) & [TrainingPlanSession].[RowDescription] AS Selection, " & _
                        "IIF(TrainingPlanSession.TrainingType = 'TT', 1, 0) AS CanRace, " & _
                        "TrainingPlanSession.Duration, TrainingPlan.TrainingFocusID, TrainingType.SRBand, " & _
                    "TrainingPlanSession.IntervalReps, TrainingPlanSession.IntervalDuration, TrainingPlanSession.IntervalRest, TrainingPlanSession.EventTypeID, " & _
                    "iif([eventTypeID] = 1, [warmUpdistance], [warmUpTime]) as WarmUp, iif([eventTypeID] = 1, [WarmDowndistance], [WarmDownTime]) as WarmDown, " & _
                        "IIf(InStr([TrainingPlan].[OptionalDays],CStr(Weekday(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),2)))=0,'','Opt') AS Optional, " & _
                        "TrainingType.Color " & _
                        "FROM (TrainingType RIGHT JOIN ((TrainingPlan RIGHT JOIN [User] ON TrainingPlan.TrainingPlanID = User.CurrentTrainingPlanID) " & _
                        "LEFT JOIN TrainingPlanSession ON TrainingPlan.TrainingPlanID = TrainingPlanSession.TrainingPlanID) " & _
                        "ON TrainingType.TrainingType = TrainingPlanSession.TrainingType) LEFT JOIN TrainingPlanSessionRow ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID " & _
                        "WHERE User.UserID = @UserID AND TrainingPlanSession.TrainingType <> 'ST' ORDER BY [TrainingPlanSession].[Day]"
                        
    ' Check whether there is a current and valid Training Plan still set on the user record

    sqlGetCurrentValidPlan = "SELECT Count(*) FROM [User] INNER JOIN TrainingPlan " & _
                        "ON User.CurrentTrainingPlanID = TrainingPlan.TrainingPlanID " & _
                        "WHERE User.UserID = @UserID AND DateAdd('d', TrainingPlan.TotalDays, TrainingPlan.StartDate) >= DATEADD('d', -3, Now())"

    ' Create User   
                        
    sqlCreateUser = "INSERT INTO [User] ( UserID, [Password], Surname, FirstNames, [State], Country, " & _
	    "Birthday, VisualID, " & _
	    "HeightUnit, WeightUnit, C2Index, Origin, AutoAdvance, InternetStartDelay, Switches ) " & _
    "VALUES ( @UserID, '', @Surname, @FirstNames, '', '', " & _
	    "DATE(), @VisualID, " & _
	    "'IN', 'LB', '', @Origin, 0, 0 , 63) "
    
    ' Change the user origin from Local/SmartCard to RowPro.
    
    sqlChangeUserOrigin = "UPDATE [User] SET Origin = @Origin WHERE UserID = @UserID "

    ' Create Row
        
    sqlGetSRBand = "SELECT SRLower, SRUpper FROM SRBand WHERE SRCode = @SRCode AND TrainingFocusID = @TrainingFocusID "
                                
    ' This insert is used in the simulator or when an individual session is being rowed from the training plan tab - UserID needs to be first parameter to insert
    
    sqlCreateRow = "INSERT INTO [Row] (RowID, RowerTypeID, SessionOriginID, EventTypeID, SessionTypeID, Format, " & _
	    "Name, DOB, Gender, Weight, " & _
	    "HairColour, SkinColour, ShirtColour, ShortsColour, BoatColour, OarImage, " & _
	    "UploadStatusID, RowPermissionID) " & _
    " SELECT @RowID, @RowerTypeID, @SessionOriginID, @EventTypeID, @SessionTypeID, @Format, " & _
        "[User].FirstNames + ' ' + [User].Surname, [User].Birthday, [User].Gender, [User].Weight, " & _
        "@HairColour, @SkinColour, @ShirtColour, @ShortsColour, @BoatColour, @OarImage, " & _
        "0, 1 FROM [User] WHERE [User].UserID = @UserID"
    
    ' Update User in Row - set the current user anmd name for the row - not used in live sessions only when a row is changed from app to user
        
    sqlUpdateUserInRow = "UPDATE ([Row] INNER JOIN UserRow ON [Row].RowID = UserRow.RowID) INNER JOIN [User] ON UserRow.UserID = [User].UserID " & _
                            "SET [Row].Name = [User].FirstNames + ' ' + [User].Surname WHERE [User].UserID = @UserID"

    
    ' This insert is used in the SmartCard driven rows (old).
    
    sqlCreateSmartCardRow = "INSERT INTO [Row] (RowID, RowerTypeID, SessionOriginID, EventTypeID, SessionTypeID, Format, " & _
	    "Name, DOB, Gender, Weight, " & _
	    "HairColour, SkinColour, ShirtColour, ShortsColour, BoatColour, OarImage, " & _
	    "UploadStatusID, RowPermissionID, RowDate, TotalDistance, TotalTime, " & _
        "AveragePace, AverageWatts, TotalCalories) " & _
    " SELECT @RowID, @RowerTypeID, @SessionOriginID, @EventTypeID, @SessionTypeID, @Format, " & _
        "[User].FirstNames + ' ' + [User].Surname, [User].Birthday, [User].Gender, [User].Weight, " & _
        "@HairColour, @SkinColour, @ShirtColour, @ShortsColour, @BoatColour, @OarImage, " & _
        "0, 1, @RowDate, @TotalDistance, @TotalTime, @AveragePace, @AverageWatts, " & _
        "@TotalCalories FROM [User] WHERE [User].UserID = @UserID"

    ' This insert is used for manually entered rows.
    
    sqlCreateManualRow = "INSERT INTO [Row] (RowID, RowerTypeID, SessionOriginID, EventTypeID, SessionTypeID, " & _
        "RowDate, TotalDistance, TotalTime, " & _
        "AveragePace, AverageWatts, TotalCalories, " & _
	    "Name, DOB, Gender, Weight, " & _
	    "UploadStatusID, RowPermissionID, Format) " & _
    " SELECT @RowID, @RowerTypeID, @SessionOriginID, @EventTypeID, " & CStr(9) & ", " & _
        "@RowDate, @TotalDistance, @TotalTime, @AveragePace, @AverageWatts, " & _
        "@TotalCalories, [User].FirstNames + ' ' + [User].Surname, [User].Birthday, [User].Gender, [User].Weight, " & _
        "0, 1, @Format FROM [User] WHERE [User].UserID = @UserID"
    
                        
    ' Update Row Statistics
    
    sqlUpdateRowStats = "UPDATE [Row] SET Row.RowDate = @RowDate, Row.TotalTime = @TotalTime, " & _
	        "Row.TotalDistance = @TotalDistance, Row.AveragePace = @AveragePace, " & _
            "Row.TotalCalories = @TotalCalories, Row.AverageHR = @AverageHR, " & _
            "Row.LastHR = @LastHR, Row.DutyCycle = @DutyCycle WHERE Row.RowID = @RowID"

    ' Update Row description when changed by app
    
    sqlUpdateRow = "UPDATE [Row] SET Row.SessionTypeID = @SessionTypeID, Row.Format = @Format " & _
	        "WHERE Row.RowID = @RowID"

    ' Link a row to a user
    
    sqlCreateUserRow = "INSERT INTO UserRow (UserID, RowID) VALUES (@UserID, @RowID) "

    ' Stores one MaxHR value against @RowID. The split, split target and stroke inserts that
    ' follow are each keyed on RowID plus their own number. sqlUpdateAverageHR only changes a
    ' split that already exists, so it affects nothing until sqlCreateSplit has run for that RowID
    ' and SplitID. sqlGetCustomTargets pairs a work level with the session's adjustment row at
    ' WorkLevelId -1. Its second half reads session 1 instead, but only when the session has no
    ' row for that work level. For example, if session 12 lacks level 3, its targets come from
    ' session 1, level 3.
    sqlCreateRowTestResult = "INSERT INTO RowTestResult (RowID, MaxHR) VALUES (@RowID, @MaxHR) "
    
    ' Create Split
    
    sqlCreateSplit = "INSERT INTO Split (RowID, SplitID, SplitTypeID, [Time], Distance, StrokeRate, Pace, " & _
        "HR, Calories, Watts, AverageHR) VALUES (@RowID, @SplitID, @SplitTypeID, @Time, @Distance, @StrokeRate, " & _
        "@Pace, @HR, @Calories, @Watts, @AverageHR) "
    
    ' Create Split Target
    
    sqlCreateSplitTarget = "INSERT INTO SplitTarget (RowID, SplitID, SRUpper, SRLower, HRUPPer, " & _
        "HRLower, PaceUpper, PaceLower) " & _
        "VALUES (@RowID, @SplitID, @SRUpper, @SRLower, @HRUPPer, @HRLower, @PaceUpper, @PaceLower) "
    
    ' Create Stroke
    
    sqlCreateStroke = "INSERT INTO Stroke (RowID, StrokeID, StrokeTime, StrokeDistance, DutyCycle, StrokeRate, " & _
        "Pace, HR, Calories, Watts) VALUES (@RowID, @StrokeID, @StrokeTime, @StrokeDistance, @DutyCycle, " & _
        "@StrokeRate, @Pace, @HR, @Calories, @Watts) "
        
    ' Update HR on a split (done when we get the final binary dump from the monitor)
    
    sqlUpdateAverageHR = "UPDATE Split SET AverageHR = @AverageHR WHERE RowID = @RowID AND SplitID = @SplitID "
    
    ' Get Strokes - to rebuild work stats
    
    sqlGetStrokes = "SELECT * FROM Stroke WHERE RowID = @RowID ORDER BY StrokeID "
    
    ' Get Custom Targets
    
    sqlGetCustomTargets = "SELECT A.Pace AS Pace, A.HR AS HR, A.SPM AS SPM, B.Pace AS PaceAdj, B.HR AS HRAdj, B.SPM AS SPMAdj " & _
                            "FROM SessionWorkLevel A INNER JOIN SessionWorkLevel AS B ON A.SessionId = B.SessionId " & _
                            "WHERE (((A.SessionId)=[@SessionID]) AND ((A.WorkLevelId)=[@WorkLevelID]) AND ((B.WorkLevelId)=-1)) " & _
                            "UNION " & _
                            "SELECT A.Pace AS Pace, A.HR AS HR, A.SPM AS SPM, B.Pace AS PaceAdj, B.HR AS HRAdj, B.SPM AS SPMAdj " & _
                            "FROM SessionWorkLevel A INNER JOIN SessionWorkLevel AS B ON A.SessionId = B.SessionId " & _
                            "WHERE A.SessionID = 1 AND A.WorkLevelID = @WorkLevelID AND B.WorkLevelId=-1 AND " & _
                            "(SELECT Count(*) FROM SessionWorkLevel WHERE SessionID = @SessionID AND WorkLevelID = @WorkLevelID) = 0"

    ' Get the HR Cues for a Training Plan Session.
    
    ' @TrainingPlanSessionID
    
    sqlGetHRCues = "SELECT HRCues.Cue " & _
                   "FROM (TrainingType LEFT JOIN HRCues ON TrainingType.HRBand = HRCues.HRBand) RIGHT JOIN TrainingPlanSession ON TrainingType.TrainingType = TrainingPlanSession.TrainingType " & _
                   "WHERE TrainingPlanSession.TrainingPlanSessionID = @TrainingPlanSessionID "

#End Region
							
End Sub
	
End Class
