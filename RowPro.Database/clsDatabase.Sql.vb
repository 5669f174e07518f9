' Holds the Jet SQL text that the database class runs against its Access file, as string fields
' with @-prefixed parameter markers that callers fill before running them. Some fields are
' templates rather than finished statements: two contain a literal <UserCriteria> token and end in
' an open ORDER BY. Several conventions recur across the queries. Record 1 in Boat, Session and
' SessionWorkLevel serves as a default that listings exclude and lookups fall back to; UserID 0
' marks default WorkLevel rows; WorkLevelId -1 holds range values. The constructor stores its
' arguments, rebuilds the row-type query from the test flag, and only then calls GetConnection.
Imports ADOX
Imports ADODB
Imports Microsoft.Win32
Imports System.Math
Imports System.Runtime.InteropServices

Partial Public Class clsDatabase

    ''' <summary>
    ''' Relative file name that starts with a path separator.
    ''' </summary>
    Dim strDBName As String = "\Rowing.mdb"

    Public sqlGetBoatTypes As String = _
        "SELECT BoatTypeId, Name, Title, Description FROM BoatType ORDER BY BoatTypeId "
    Public sqlGetSessionTypes As String = _
        "SELECT SessionTypeId, Name, Title, Description FROM SessionType ORDER BY SessionTypeId "
    ''' <summary>
    ''' The flag is turned into text when this field is initialized and again in the constructor, and
    ''' Jet reads it as a True or False literal. Assigning blnUseTests afterwards does not change this query. Types 5
    ''' and 7 are listed only when that literal is True, and type 8 is never listed.
    ''' </summary>
    Friend sqlGetRowTypes As String = _
        "SELECT SessionTypeID as ID, Title as Description " & _
        "FROM SessionType " & _
        "WHERE SessionTypeID <> 5 AND SessionTypeID <> 7 AND SessionTypeID <> 8 " & _
        " UNION " & _
        "SELECT SessionTypeID as ID, Title as Description " & _
        "FROM SessionType " & _
        "WHERE ((SessionTypeID = 5 OR  SessionTypeID = 7) AND " & blnUseTests & ") " & _
            "ORDER BY Description"
    ''' <summary>
    ''' Each UNION branch builds its Description from the same Duration column in a different way.
    ''' UnitId 1 prints the number and unit, for example 2000 becomes "2000 " plus the unit text.
    ''' UnitId 2 becomes m:ss: for Duration 125, 125 \ 60 = 2, and 125 mod 60 = 5 gives "5"; '0' +
    ''' "5" = "05", and mid("05", len("5") = 1, 2) = "05", so the result is "2:05". For a remainder
    ''' of 45, mid("045", 2, 2) = "45". trim removes the leading space that str adds to positive
    ''' numbers. DurationValue joins UnitId and Duration, as in "2-125".
    ''' </summary>
    Public sqlGetDurations As String = _
        "(SELECT DISTINCT trim(str(Duration)) + ' ' + Unit.Description as Description, " & _
            "[Session].UnitId, [Session].Duration, " & _
            "trim(str( [Session].UnitId)) +'-'+ trim(str([Session].Duration)) as DurationValue " & _
            "FROM [Session] INNER JOIN Unit on [Session].UnitId = Unit.UnitId " & _
            "WHERE [Session].UnitId = 1 and TypeId in (0,6)) " & _
            "UNION " & _
            "(SELECT DISTINCT trim(str(Duration \ 60)) + ':' + " & _
            "mid( '0'+trim(str(Duration mod 60)),len(trim(str(Duration mod 60))),2) " & _
            "+ ' ' + Unit.Description, [Session].UnitId, " & _
            "[Session].Duration, trim(str( [Session].UnitId)) +'-'+ trim(str([Session].Duration)) " & _
            "as DurationValue FROM [Session] INNER JOIN Unit on [Session].UnitId = Unit.UnitId " & _
            "WHERE [Session].UnitId = 2 and TypeId in (0,6)) ORDER BY UnitId, Duration"
    ''' <summary>
    ''' The aliases rename UnitID to Type and Intervals to Split, so readers of this result must use
    ''' those names.
    ''' </summary>
    Friend sqlGetDuration As String = _
        "SELECT Duration, UnitID AS Type , Intervals AS Split " & _
        "FROM [Session] " & _
        "WHERE SessionID = @DurationID"
    ''' <summary>
    ''' This string is a template and cannot be run as is. The two &lt;UserCriteria&gt; tokens must
    ''' be replaced with a filter, or with an empty string, and a sort column must be appended after
    ''' the trailing "order by ". Boat 1 is excluded from both branches. The second branch renders
    ''' Duration as m:ss in the same way as sqlGetDurations.
    ''' </summary>
    Public sqlGetPaceBoats As String = _
        "(SELECT Boat.BoatId, " & _
            "[User].FirstNames + ' ' + [User].Surname as UserName, " & _
            "Boat.Name, " & _
            "BoatType.Name as Type, " & _
            "trim(str(Boat.Duration)) + ' ' + Unit.Description as Duration , " & _
            "Format(Boat.Modified, ""d Mmm yyyy"") as Modified, Boat.VisualId " & _
            "FROM ((Boat INNER JOIN Unit ON Boat.UnitId = Unit.UnitId) " & _
                "INNER JOIN [User] " & _
                "on Boat.Userid = [User].UserId)INNER JOIN BoatType " & _
                "ON Boat.Type = BoatType.BoatTypeId " & _
                "WHERE BoatID <> 1 and Boat.UnitId = 1 <UserCriteria>) " & _
                "Union " & _
                "(SELECT Boat.BoatId, " & _
                "[User].FirstNames + ' ' + [User].Surname as UserName, " & _
                "Boat.Name, " & _
                "BoatType.Name as Type, " & _
                "trim(str(Boat.Duration \ 60)) + ':' + " & _
                "mid( '0'+trim(str(Boat.Duration mod 60)),len(trim(str(Boat.Duration mod 60))),2) " & _
                "+ ' ' + Unit.Description as Duration , " & _
                "Format(Boat.Modified, ""d Mmm yyyy"") as Modified, Boat.VisualId " & _
            "FROM ((Boat INNER JOIN Unit ON Boat.UnitId = Unit.UnitId) " & _
            "INNER JOIN [User] on Boat.Userid = [User].UserId)" & _
            "INNER JOIN BoatType ON Boat.Type = BoatType.BoatTypeId " & _
            "WHERE BoatID <> 1 and Boat.UnitId = 2 <UserCriteria>) " & _
            "order by "
    ''' <summary>
    ''' The two parameters must match Duration and UnitId exactly. Boat 1 never appears. UserName
    ''' joins the names with two spaces.
    ''' </summary>
    Public sqlGetPaceBoatsByDuration As String = _
        "SELECT Boat.BoatID AS ID, " & _
            "[FirstNames] & '  ' & [Surname] AS UserName, " & _
            "BoatType.Name AS [Type], " & _
            "Boat.Name " & _
        "FROM (Boat INNER JOIN [User] ON Boat.UserId = User.UserID) INNER JOIN BoatType " & _
            "ON Boat.Type = BoatType.BoatTypeId " & _
            "WHERE  Boat.BoatID <> 1 " & _
            "AND Boat.Duration = @Duration " & _
            "AND Boat.UnitId = @SessionType "
    ''' <summary>
    ''' Only rows with at least one Stroke record qualify, and a row matches when either its
    ''' distance or its time equals the given value. Name uses the value of the row's RowNote of
    ''' type 5 when one exists, giving "&lt;short date&gt; &lt;note&gt;". Without such a note it
    ''' falls back to the raw RowDate.
    ''' </summary>
    Public sqlGetUserRowsByDuration As String = _
        "SELECT Row.RowID AS ID, Row.RowDate, AveragePace, " & _
            "SessionOrigin.Description AS Detail, " & _
            "Format(Row.RowDate,'Short Date') AS FormattedDate, " & _
            "[FirstNames] & '  ' & [Surname] AS UserName, " & _
            "IIF(ISNULL((SELECT [Value] FROM RowNote WHERE RowNote.RowID = Row.RowID AND RowNote.TypeID = 5)), " & _
            "Row.RowDate, " & _
            "FORMAT(Row.RowDate, 'Short Date') + ' ' + (SELECT [Value] FROM RowNote WHERE RowNote.RowID = Row.RowID AND RowNote.TypeID = 5)) AS Name " & _
        "FROM [User] INNER JOIN (SessionOrigin RIGHT JOIN (Row RIGHT JOIN UserRow " & _
            "ON Row.RowID = UserRow.RowID) " & _
            "ON SessionOrigin.SessionOriginID = Row.SessionOriginID) " & _
            "ON User.UserID = UserRow.UserID " & _
        "WHERE User.UserID = @UserID " & _
            "AND (SELECT Count(*) FROM Stroke WHERE Stroke.RowID = Row.RowID) > 0 " & _
            "AND (TotalDistance = @Distance " & _
            "OR TotalTime = @Time)"
    Public sqlGetOthersRowsByDuration As String = _
        "SELECT Row.RowID AS ID, Row.RowDate, AveragePace, " & _
            "Row.Name & ' (' & SessionOrigin.Description & ')' AS Detail, " & _
            "Format(Row.RowDate,'Short Date') AS FormattedDate " & _
        "FROM [User] INNER JOIN (SessionOrigin RIGHT JOIN (Row RIGHT JOIN UserRow " & _
            "ON Row.RowID = UserRow.RowID) " & _
            "ON SessionOrigin.SessionOriginID = Row.SessionOriginID) " & _
            "ON User.UserID = UserRow.UserID " & _
        "WHERE User.UserID <> @UserID " & _
            "AND (SELECT Count(*) FROM Stroke WHERE Stroke.RowID = Row.RowID) > 0 " & _
            "AND (TotalDistance = @Distance " & _
            "OR TotalTime = @Time)"
    ''' <summary>
    ''' This is a template like sqlGetPaceBoats: &lt;UserCriteria&gt; must be replaced and the ORDER
    ''' BY completed before it runs. The second branch's duration column has no alias, but the UNION
    ''' takes its column names from the first SELECT, so the column is still Duration.
    ''' </summary>
    Public sqlGetSessions As String = _
        "(SELECT [Session].SessionId, " & _
            "[User].FirstNames + ' ' + [User].Surname as UserName, " & _
            "[Session].Name, " & _
            "SessionType.Name as Type, " & _
            "trim(str([Session].Duration)) + ' ' + Unit.Description as Duration , " & _
            "Format([Session].Modified,""d Mmm yyyy"") as Modified " & _
        "FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId) " & _
            "INNER JOIN [User] " & _
            "on [Session].UserId = [User].UserId )INNER JOIN SessionType " & _
            "ON [Session].TypeId = SessionType.SessionTypeId " & _
        "WHERE [Session].SessionID <> 1 and [Session].TypeID IN (0, 1, 2, 3, 4, 12) and [Session].UnitId = 1 <UserCriteria>) " & _
            "Union " & _
        "(SELECT [Session].SessionId, " & _
            "[User].FirstNames + ' ' + [User].Surname as UserName, " & _
            "[Session].Name, " & _
            "SessionType.Name as Type, " & _
            "trim(str([Session].Duration \ 60)) + ':' " & _
            "+ mid( '0'+trim(str([Session].Duration mod 60)),len(trim(str([Session].Duration mod 60))),2) " & _
            "+ ' ' + Unit.Description , " & _
            "Format([Session].Modified,""d Mmm yyyy"") as Modified  " & _
        "FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId) " & _
            "INNER JOIN [User] on [Session].UserId = [User].UserId )INNER JOIN SessionType " & _
            "ON [Session].TypeId = SessionType.SessionTypeId " & _
        "WHERE [Session].SessionID <> 1 and [Session].TypeID IN (0, 1, 2, 3, 4, 12) and [Session].UnitId = 2 <UserCriteria>) " & _
        "ORDER BY "
    ''' <summary>
    ''' Merges a session's own work levels with the defaults stored under session 1. The first
    ''' branch returns the session's rows except level 0. The second branch adds session 1's levels
    ''' from 0 upward that the session does not define. Because the NOT IN list includes all of the
    ''' session's rows, level 0 appears only when the session has no level-0 row of its own. The
    ''' session's own level-0 row is never returned.
    ''' </summary>
    Public sqlGetCustomSessionWorkLevels As String = _
        "(SELECT WorkLevelId, Pace, HR, SPM " & _
            "FROM SessionWorkLevel " & _
            "WHERE SessionId = @SessionId AND WorkLevelID <> 0) " & _
        "UNION " & _
        "(SELECT WorkLevelId, Pace, HR, SPM " & _
            "FROM SessionWorkLevel " & _
            "WHERE SessionId = 1 and WorkLevelId > -1 " & _
            "and WorkLevelId not in " & _
            "(SELECT WorkLevelId FROM SessionWorkLevel WHERE SessionId = @SessionId)) " & _
        "ORDER BY WorkLevelId ASC;"
    ''' <summary>
    ''' Per-user overrides take precedence over the defaults stored under UserID 0. A default level
    ''' is returned only when the user has no row with the same WorkLevelId. Negative levels are
    ''' excluded, and the highest level comes first.
    ''' </summary>
    Public sqlGetWorkLevels As String = _
        "(SELECT WorkLevelId, Description, Color " & _
            "FROM WorkLevel " & _
            "WHERE WorkLevelId > -1 and UserID = @UserId) " & _
        "UNION " & _
        "(SELECT WorkLevelId, Description, Color " & _
            "FROM WorkLevel " & _
            "WHERE WorkLevelId > -1 and UserID = 0 " & _
            "and WorkLevelId not in " & _
            "(SELECT WorkLevelId FROM WorkLevel WHERE UserID = @UserId)) " & _
        "ORDER BY WorkLevelId DESC;"
    ''' <summary>
    ''' When a boat has no Split value, its Duration is returned under the Split column instead.
    ''' </summary>
    Public sqlGetPaceBoat As String = _
        "SELECT  BoatId, Name, Type, Duration, UnitId, VisualId, iif(isnull(Split),Duration,Split) as Split, Gender " & _
        "FROM Boat " & _
        "WHERE BoatID = @BoatID"
    Public sqlGetCustomSession As String = _
        "SELECT  SessionID, Name, TypeId, Duration, UnitId, Pace, HR, SPM, ChallengeMode, PaceTypeId, Intervals " & _
        "FROM [Session] " & _
        "WHERE SessionID = @SessionID"
    ''' <summary>
    ''' Returns the requested boat's splits followed by boat 1's splits, capped at 20 rows. BoatId
    ''' descending puts the requested boat first when its id is above 1. For example, a boat with 8
    ''' splits returns those 8 rows, then up to 12 of boat 1's rows in SplitNo order.
    ''' </summary>
    Public sqlGetPaceBoatSplits As String = _
        "SELECT top 20 BoatSplit.Pace, BoatSplit.SPM, BoatSplit.DutyCycle " & _
        "FROM BoatSplit " & _
        "WHERE BoatID = @BoatID or boatid = 1 " & _
        "ORDER BY BoatId Desc, SplitNo asc"
    ''' <summary>
    ''' Pairs each active interval (IntervalType 1) with the row of the same IntervalNo and a
    ''' different type. Because of the left outer join, an active interval with no partner still
    ''' appears, with null recovery columns.
    ''' </summary>
    Public sqlGetCustomSessionIntervals As String = _
        "SELECT Active.IntervalNo, Active.Duration as ActiveDuration, Active.Level as ActiveLevel, Recovery.Duration as RecoveryDuration, Recovery.Level as RecoveryLevel " & _
        "FROM SessionInterval Active left outer join SessionInterval Recovery on Active.SessionId = Recovery.SessionId and Active.IntervalNo = Recovery.IntervalNo and Active.IntervalType <> Recovery.IntervalType " & _
        "WHERE Active.SessionID = @SessionID and Active.IntervalType = 1 ORDER BY Active.IntervalNo asc"
    ''' <summary>
    ''' Interval rows carry the color of their work level, using the user's own level when one
    ''' exists and otherwise the UserID 0 default. The WHERE clause tests WorkLevel columns, so an
    ''' interval whose Level matches no WorkLevel row is not returned. Rows of IntervalType 0 get
    ''' the fixed number shown instead of a level color. Within one IntervalNo, the higher
    ''' IntervalType sorts first.
    ''' </summary>
    Public sqlGetCustomIntervals As String = _
        "(SELECT SessionInterval.*, IIF(SessionInterval.IntervalType = 0, -131146, WorkLevel.Color) AS Color FROM SessionInterval LEFT OUTER JOIN WorkLevel ON WorkLevel.WorkLevelId = SessionInterval.Level WHERE SessionInterval.SessionID = @SessionID AND WorkLevel.WorkLevelId > -1 AND WorkLevel.UserId = @UserID) UNION (SELECT SessionInterval.*, IIF(SessionInterval.IntervalType = 0, -131146, WorkLevel.Color) AS Color FROM SessionInterval LEFT OUTER JOIN WorkLevel ON WorkLevel.WorkLevelId = SessionInterval.Level WHERE SessionInterval.SessionID = @SessionID AND WorkLevel.WorkLevelId > -1 AND WorkLevel.UserId = 0 AND WorkLevel.WorkLevelId NOT IN (SELECT WorkLevelId FROM WorkLevel WHERE UserID = @UserId)) ORDER BY IntervalNo ASC, IntervalType DESC"
    ''' <summary>
    ''' SWL2 is the session's WorkLevelId -1 row and supplies the Range columns. If that row is
    ''' absent, the inner join returns nothing, even when the requested level exists. The Use flags
    ''' come from the Session row itself.
    ''' </summary>
    Public sqlGetSessionWorkLevels As String = _
        "SELECT SWL1.SessionId, SWL1.WorkLevelId, [Session].Pace AS UsePace, " & _
        "[Session].HR AS UseHR, [Session].SPM AS UseSPM, SWL1.Pace, SWL1.HR, SWL1.SPM, " & _
        "SWL2.Pace AS PaceRange, SWL2.HR AS HRRange, SWL2.SPM AS SPMRange " & _
        "FROM (SessionWorkLevel AS SWL1 INNER JOIN SessionWorkLevel AS SWL2 " & _
        "ON SWL1.SessionId = SWL2.SessionId) INNER JOIN [Session] " & _
        "ON SWL1.SessionId = [Session].SessionId " & _
        "WHERE (((SWL1.SessionId)=[@SessionID]) AND ((SWL1.WorkLevelId)=[@WorkLevelID]) " & _
        "AND ((SWL2.WorkLevelId)=-1))"
    ''' <summary>
    ''' The active stroke-rate bounds come from the band named by the session's training type. The
    ''' recovery bounds always come from band 'M'. Both are looked up within the plan's
    ''' TrainingFocusID. A missing band yields nulls rather than dropping the row.
    ''' </summary>
    Public sqlGetTrainingPlanWorkLevels As String = _
        "SELECT TrainingPlanSession.TrainingPlanSessionID, " & _
        "TrainingPlan.TrainingFocusID, TrainingType.HRBand, TrainingType.SRBand, " & _
        "(SELECT SRUpper FROM SRBand WHERE SRBand.SRBand = TrainingType.SRBand " & _
            "AND SRBand.TrainingFocusID = TrainingPlan.TrainingFocusID) AS ActiveSRUpper, " & _
        "(SELECT SRLower FROM SRBand WHERE SRBand.SRBand = TrainingType.SRBand " & _
            "AND SRBand.TrainingFocusID = TrainingPlan.TrainingFocusID) AS ActiveSRLower, " & _
        "(SELECT SRUpper FROM SRBand WHERE SRBand.SRBand = 'M' " & _
            "AND SRBand.TrainingFocusID = TrainingPlan.TrainingFocusID) AS RecoverySRUpper, " & _
        "(SELECT SRLower FROM SRBand WHERE SRBand.SRBand = 'M' " & _
            "AND SRBand.TrainingFocusID = TrainingPlan.TrainingFocusID) AS RecoverySRLower " & _
        "FROM TrainingPlan LEFT JOIN (TrainingType RIGHT JOIN TrainingPlanSession " & _
            "ON TrainingType.TrainingType = TrainingPlanSession.TrainingType) " & _
            "ON TrainingPlan.TrainingPlanID = TrainingPlanSession.TrainingPlanID " & _
        "WHERE TrainingPlanSession.TrainingPlanSessionID = [@TrainingPlanSessionID]"
    Public sqlGetPaceTypes As String = _
        "SELECT PaceTypeId, Description FROM PaceType ORDER BY PaceTypeId"
    ''' <summary>
    ''' Returns at most one row per boat, and none when the boat has no matching Visual.
    ''' </summary>
    Friend sqlGetPaceBoatVisuals As String = _
        "SELECT Visual.VisualId, Visual.Hair, Visual.Skin, Visual.Shirt, Visual.Shorts, Visual.Boat, Visual.Oar " & _
        "FROM Visual INNER JOIN Boat ON Visual.VisualId = Boat.VisualId " & _
        "WHERE BoatID = @BoatID"
    ''' <summary>
    ''' Record 1 is ignored, so it never counts as a clash. Any returned row means the name is
    ''' already taken for that user.
    ''' </summary>
    Public sqlDuplicateBoatCheck As String = _
        "SELECT BoatId " & _
        "FROM Boat " & _
        "WHERE UserID = @UserID and Name = @Name and BoatID <> 1"
    Public sqlDuplicateSessionCheck As String = _
        "SELECT SessionId " & _
        "FROM [Session] " & _
        "WHERE UserID = @UserID and Name = @Name and SessionID <> 1"
    ''' <summary>
    ''' The subquery finds the VisualId through the Boat row, so this must run before sqlDeleteBoat;
    ''' after the boat is gone it matches nothing.
    ''' </summary>
    Public sqlDeleteBoatVisual As String = _
        "DELETE FROM Visual " & _
        "WHERE VisualId = (SELECT VisualId FROM Boat WHERE BoatID = @BoatID); "
    Public sqlDeleteBoatSplits As String = _
        "DELETE FROM BoatSplit " & _
        "WHERE BoatID = @BoatID; "
    Public sqlDeleteBoat As String = _
        "DELETE FROM Boat " & _
        "WHERE BoatID = @BoatID; "
    Public sqlDeleteSessionIntervals As String = _
        "DELETE FROM SessionInterval " & _
        "WHERE SessionID = @SessionID; "
    Public sqlDeleteSessionWorkLevels As String = _
        "DELETE FROM SessionWorkLevel " & _
        "WHERE SessionID = @SessionID; "
    Public sqlDeleteSession As String = _
        "DELETE FROM [Session] " & _
        "WHERE SessionID = @SessionID; "
    Public sqlUserWorkLevelDescriptionDelete As String = _
        "DELETE FROM WorkLevel " & _
        "WHERE WorkLevelID = @WorkLevelID and UserID = @UserID; "
    Public sqlUserWorkLevelDescriptionInsert As String = _
        "INSERT INTO WorkLevel( WorkLevelId, UserId, Description, Color ) " & _
        "VALUES(@WorkLevelId, @UserId, @Description, @Color ); "
    Public sqlInsertVisual As String = _
        "INSERT INTO Visual(VisualID, Hair, Skin, Shirt, Shorts, Boat, Oar ) " & _
        "VALUES(@VisualID, @Hair, @Skin, @Shirt, @Shorts, @Boat, @Oar ); "
    Public sqlInsertBoat As String = _
        "INSERT INTO Boat( BoatID, UserId, Name, [Type], Duration, UnitId, VisualId, Split, Gender ) " & _
        "VALUES(@BoatID, @UserId, @Name, @Type, @Duration, @UnitId, @VisualId, @Split, @Gender); "
    Public sqlInsertBoatSplit As String = _
        "INSERT INTO BoatSplit( BoatId, SplitNo, Pace, SPM, DutyCycle ) " & _
        "VALUES(@BoatId, @SplitNo, @Pace, @SPM, @DutyCycle ); "
    Public sqlInsertSession As String = _
        "INSERT INTO [Session]( UserId, Name, TypeId, Duration, UnitId, Pace, HR, SPM, ChallengeMode, PaceTypeId, Intervals ) " & _
        "Values(@UserId, @Name, @Type, @Duration, @UnitId, @Pace, @HR, @SPM, @ChallengeMode, @PaceTypeId, @Intervals); "
    Public sqlInsertSessionInterval As String = _
        "INSERT INTO SessionInterval( SessionId, IntervalNo, IntervalType, Duration, [Level] ) " & _
        "VALUES(@SessionId, @IntervalNo, @IntervalType, @Duration, @Level ); "
    Public sqlInsertSessionWorkLevel As String = _
        "INSERT INTO SessionWorkLevel( SessionId, WorkLevelId, Pace, HR, SPM ) " & _
        "VALUES(@SessionId, @WorkLevelId, @Pace, @HR, @SPM ); "
    Public sqlDeleteUser As String = _
        "DELETE FROM [User] " & _
        "WHERE UserID = @UserID "
    ''' <summary>
    ''' DISTINCTROW lets Jet delete from the Row side of a join. The user's UserRow links and any
    ''' child records are not removed by this statement.
    ''' </summary>
    Public sqlDeleteUserRows As String = _
        "DELETE DistinctRow [Row].* " & _
        "FROM [Row] INNER JOIN UserRow " & _
        "ON UserRow.RowID = [Row].RowID " & _
        "WHERE UserRow.UserID = @UserID "
    ''' <summary>
    ''' Compares against the first names and surname joined by one space. A full name must match
    ''' exactly, for example "Ann Lee".
    ''' </summary>
    Public sqlLoginDuplicateCheck As String = _
        "SELECT UserID " & _
        "FROM [User] " & _
        "WHERE Firstnames + ' ' + Surname = @Login "
    ''' <summary>
    ''' Same check, restricted to users whose Origin is 0.
    ''' </summary>
    Public sqlRowProLoginDuplicateCheck As String = _
        "SELECT UserID " & _
        "FROM [User] " & _
        "WHERE Firstnames + ' ' + Surname = @Login AND [Origin] = 0 "
    Friend sqlLoginCheck As String = _
        "SELECT COUNT(*) " & _
        "FROM [User] " & _
        "WHERE UserID = @Login AND Password = @Password "
    Public sqlGetUserDetails As String = _
        "SELECT * FROM [User] " & _
        "WHERE UserID = @UserID "
    Friend sqlGetAnalysisRows As String = _
        "SELECT DISTINCT Row.RowID, Row.RowDate, " & _
            "Format(Row.RowDate,'Short Date') AS FormattedDate, " & _
            "SessionOrigin.Description AS Category, " & _
            "TrainingPlanSession.TrainingType, Row.RowerTypeID, Row.EventTypeID, " & _
            "Row.TotalTime/1000 AS TotTime, Row.TotalDistance, " & _
            "Row.AveragePace, Row.TotalCalories, " & _
            "IIf(Row.UploadStatusID=0,'','C2') AS UploadStatusID, Row.RowPermissionID, " & _
            "IIF((SELECT COUNT(*) FROM [Stroke] WHERE Stroke.RowID = [Row].[RowID]) = 0, '', " & _
            "'SD') AS Stroke, " & _
            "iif(isnull((Select INT(Distance) FROM Split " & _
                "WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)), 0, " & _
            "(Select INT(Distance) FROM Split " & _
                "WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) & '/' & " & _
            "iif( isnull((Select INT(Distance) FROM Split " & _
                "WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)), 0, " & _
            "(Select INT(Distance) FROM Split " & _
                "WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)) AS WarmUpDown, " & _
            "iif( isnull((Select INT(Distance) FROM Split " & _
                "WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)), 0, " & _
            "(Select INT(Distance) FROM Split " & _
                "WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) AS WarmUp , " & _
            "iif( isnull((Select INT(Distance) FROM Split " & _
                "WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)), 0, " & _
            "(Select INT(Distance) FROM Split " & _
                "WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)) AS WarmDown " & _
        "FROM TrainingPlanSession RIGHT JOIN (SessionOrigin RIGHT JOIN " & _
            "((Row LEFT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID) " & _
            "RIGHT JOIN UserRow ON Row.RowID = UserRow.RowID) ON " & _
            "SessionOrigin.SessionOriginID = Row.SessionOriginID) " & _
            "ON TrainingPlanSession.TrainingPlanSessionID = " & _
            "TrainingPlanSessionRow.TrainingPlanSessionID " & _
        "WHERE UserRow.UserID= @UserID " & _
            "and Row.SessionTypeId=iif(@SessionTypeId=-1,Row.SessionTypeId,@SessionTypeId) "
    ''' <summary>
    ''' SplitTime combines TimeSerial of the whole thousands of Time with '.' and one further digit.
    ''' The '0000' padding keeps Right(...,3) at three digits for small values. For Time 125430,
    ''' TimeSerial receives 125 seconds, and Right gives "430", so 430/100 = 4.3 is truncated to 4.
    ''' For Time 50, Right gives "050", which becomes 0.
    ''' </summary>
    Public sqlGetRowingLogSplits As String = _
        "SELECT Split.SplitID, " & _
            "TimeSerial(0,0,Fix([Split.Time]/1000)) & '.' & Fix(Right(('0000' & [Split.Time]),3)/100) AS SplitTime, " & _
            "Split.Distance, Split.Pace, Split.Watts, Split.Calories, Split.StrokeRate, Split.HR " & _
        "FROM Split WHERE RowID = @RowID " & _
        "ORDER BY SplitID "
    ''' <summary>
    ''' Lists sessions of TypeId 6 from every user, with an empty UserName, so the columns line up
    ''' with the other session lists. Length keeps the raw Duration for sorting or math, while
    ''' Duration is the display text. ORDER BY 1 sorts by SessionId.
    ''' </summary>
    Public sqlGetSetPiece As String = _
        "(SELECT [Session].SessionId, [Session].Name, """" AS UserName, SessionType.Name as Type, " & _
            "trim(str([Session].Duration)) + ' ' + Unit.Description as Duration , Format([Session].Modified,""d Mmm yyyy"") as Modified, Unit.UnitID, [Session].Duration as Length " & _
            "FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId)" & _
            "INNER JOIN SessionType ON [Session].TypeId = SessionType.SessionTypeId) " & _
            "WHERE [Session].UnitId = 1 and [Session].TypeId = 6) " & _
            "Union " & _
            "(SELECT [Session].SessionId, [Session].Name, """" AS UserName, SessionType.Name as Type, " & _
            "trim(str([Session].Duration \ 60)) + ':' + mid( '0'+trim(str([Session].Duration mod 60)),len(trim(str([Session].Duration mod 60))),2) " & _
                "+ ' ' + Unit.Description , Format([Session].Modified,""d Mmm yyyy"") as Modified, Unit.UnitID, [Session].Duration as Length  " & _
                "FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId) " & _
                "INNER JOIN SessionType ON [Session].TypeId = SessionType.SessionTypeId) " & _
                "WHERE [Session].UnitId = 2 and [Session].TypeId = 6) " & _
        "ORDER BY 1"
    ''' <summary>
    ''' Same as sqlGetSetPiece but keeps only sessions with a Duration below 1000, in both unit
    ''' branches.
    ''' </summary>
    Public sqlGetSetPieceRFM As String = _
        "(SELECT [Session].SessionId, [Session].Name, """" AS UserName, SessionType.Name as Type, " & _
        "trim(str([Session].Duration)) + ' ' + Unit.Description as Duration , Format([Session].Modified,""d Mmm yyyy"") as Modified, Unit.UnitID, [Session].Duration as Length " & _
        "FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId)" & _
        "INNER JOIN SessionType ON [Session].TypeId = SessionType.SessionTypeId) " & _
        "WHERE [Session].UnitId = 1 and [Session].TypeId = 6 AND [Session].Duration < 1000) " & _
        "Union " & _
        "(SELECT [Session].SessionId, [Session].Name, """" AS UserName, SessionType.Name as Type, " & _
        "trim(str([Session].Duration \ 60)) + ':' + mid( '0'+trim(str([Session].Duration mod 60)),len(trim(str([Session].Duration mod 60))),2) " & _
        "+ ' ' + Unit.Description , Format([Session].Modified,""d Mmm yyyy"") as Modified, Unit.UnitID, [Session].Duration as Length  " & _
        "FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId) " & _
        "INNER JOIN SessionType ON [Session].TypeId = SessionType.SessionTypeId) " & _
        "WHERE [Session].UnitId = 2 and [Session].TypeId = 6 AND [Session].Duration < 1000) " & _
        "ORDER BY 1"
    Public sqlGetCustom As String = _
        "(SELECT [Session].SessionId, " & _
            "[User].FirstNames + ' ' + [User].Surname as UserName, " & _
            "[Session].Name, " & _
            "SessionType.Name as Type, " & _
            "SessionType.SessionTypeID, " & _
            "trim(str([Session].Duration)) + ' ' + Unit.Description as Duration , " & _
            "Format([Session].Modified,""d Mmm yyyy"") as Modified , " & _
            "Pace AND SPM as HasTargets FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId) " & _
            "INNER JOIN [User] on [Session].UserId = [User].UserId )INNER JOIN SessionType " & _
            "ON [Session].TypeId = SessionType.SessionTypeId " & _
            "WHERE [Session].SessionID <> 1 and [Session].UnitId = 1 " & _
            "and [Session].TypeId NOT IN (5,6) " & _
            "and [Session].UserId = @UserId and @UserID <> 0) " & _
            "Union " & _
            "(SELECT [Session].SessionId, " & _
            "[User].FirstNames + ' ' + [User].Surname as UserName, " & _
            "[Session].Name, " & _
            "SessionType.Name as Type, " & _
            "SessionType.SessionTypeID, " & _
            "trim(str([Session].Duration \ 60)) + ':' + mid( '0'+trim(str([Session].Duration mod 60)),len(trim(str([Session].Duration mod 60))),2) " & _
            "+ ' ' + Unit.Description , Format([Session].Modified,""d Mmm yyyy"") as Modified  , Pace AND SPM as HasTargets FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId) " & _
            "INNER JOIN [User] on [Session].UserId = [User].UserId )INNER JOIN SessionType " & _
            "ON [Session].TypeId = SessionType.SessionTypeId WHERE " & _
            "SessionID <> 1 and [Session].UnitId = 2 and [Session].TypeId NOT IN (5,6) " & _
            "and [Session].UserId = @UserId and @UserID <> 0) " & _
            "ORDER BY 1"
    ''' <summary>
    ''' All users' custom sessions except those owned by UserId 0, sorted by UserName and then
    ''' SessionId.
    ''' </summary>
    Public sqlGetAllCustom As String = _
        "(SELECT [Session].SessionId, " & _
        "[User].FirstNames + ' ' + [User].Surname as UserName, " & _
        "[Session].Name, " & _
        "SessionType.Name as Type, " & _
        "SessionType.SessionTypeID, " & _
        "trim(str([Session].Duration)) + ' ' + Unit.Description as Duration , " & _
        "Format([Session].Modified,""d Mmm yyyy"") as Modified , Pace AND SPM as HasTargets FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId) " & _
        "INNER JOIN [User] on [Session].UserId = [User].UserId )INNER JOIN SessionType " & _
        "ON [Session].TypeId = SessionType.SessionTypeId WHERE [Session].SessionID <> 1 and [Session].UnitId = 1 and [Session].TypeId NOT IN (5,6) " & _
        "and [Session].UserId <> 0) " & _
        "Union " & _
        "(SELECT [Session].SessionId, " & _
        "[User].FirstNames + ' ' + [User].Surname as UserName, " & _
        "[Session].Name, " & _
        "SessionType.Name as Type, " & _
        "SessionType.SessionTypeID, " & _
        "trim(str([Session].Duration \ 60)) + ':' + mid( '0'+trim(str([Session].Duration mod 60)),len(trim(str([Session].Duration mod 60))),2) + ' ' + Unit.Description , " & _
        "Format([Session].Modified,""d Mmm yyyy"") as Modified  , Pace AND SPM as HasTargets " & _
        "FROM (([Session] INNER JOIN Unit ON [Session].UnitId = Unit.UnitId) " & _
        "INNER JOIN [User] on [Session].UserId = [User].UserId )INNER JOIN SessionType " & _
        "ON [Session].TypeId = SessionType.SessionTypeId " & _
        "WHERE SessionID <> 1 and [Session].UnitId = 2 and [Session].TypeId NOT IN (5,6) " & _
        "and [Session].UserId <> 0) " & _
        "ORDER BY 2, 1"
    ''' <summary>
    ''' Counts the session's intervals whose Level is 0.
    ''' </summary>
    Public sqlGetCustomRestCount As String = _
        "SELECT COUNT(*) FROM SessionInterval " & _
        "WHERE SessionID = @SessionID AND [Level] = 0"
    ''' <summary>
    ''' The aliases rename VenueRace columns to SessionID, Type, Name, UserName, Duration and
    ''' Modified, the column names that the session listings also use. Type is always empty.
    ''' </summary>
    Public sqlGetVenue As String = _
        "SELECT VenueRaceID AS SessionID, '' AS Type, Description AS Name, " & _
        "'Ergs: ' & NoErgs & ' / Crew: ' & Crew AS UserName, Duration, Modified " & _
        "FROM VenueRace "
    Public sqlGetTest As String = _
        "SELECT [Session].SessionId, " & _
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
    ''' <summary>
    ''' The first SELECT yields one row per user, but UNION removes duplicates, so exactly one row
    ''' with RowID 0 remains. It is missing only when the User table is empty. The rest are the
    ''' user's rows with SessionOriginID 4, labelled with their date.
    ''' </summary>
    Public sqlGetUserTests As String = _
        "SELECT 0 AS RowID, '(Age Based Defaults)' AS Description " & _
        "FROM [User] " & _
        "UNION " & _
        "SELECT Row.RowID, 'Test on ' & CStr([RowDate]) AS Description " & _
        "FROM [Row] RIGHT JOIN UserRow ON [Row].RowID = UserRow.RowID " & _
        "WHERE [Row].SessionOriginID = 4 AND UserRow.UserID = @UserID; "
    Public sqlGetCurrentPlanSessions As String = _
        "SELECT TrainingPlanSession.TrainingPlanSessionID, " & _
        "TrainingPlan.Description, TrainingPlanSession.TrainingType, " & _
        "Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'ddd') AS SessionDate, " & _
        "TrainingPlanSession.RowDescription, TrainingType.Description, TrainingType.HRBand, " & _
        "TrainingPlanSessionRow.RowID, " & _
        "Mid(Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'dddd'),1,3) " & _
          "& ' ' & Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'dd') " & _
          " & Chr(9) & [TrainingType].[ShortName] & Chr(9) & [TrainingPlanSession].[RowDescription] AS Selection, " & _
        "IIF(TrainingPlanSession.TrainingType = 'TT', 1, 0) AS CanRace, " & _
        "TrainingPlanSession.Duration, TrainingPlan.TrainingFocusID, TrainingType.SRBand, " & _
        "TrainingPlanSession.IntervalReps, TrainingPlanSession.IntervalDuration, TrainingPlanSession.IntervalRest, TrainingPlanSession.EventTypeID, " & _
        "iif([eventTypeID] = 1, [warmUpdistance], [warmUpTime]) as WarmUp, " & _
        "iif([eventTypeID] = 1, [WarmDowndistance], [WarmDownTime]) as WarmDown, " & _
        "IIf(InStr([TrainingPlan].[OptionalDays],CStr(Weekday(DateAdd('d',[TrainingPlanSession].[Day]-1," & _
           "[TrainingPlan].[StartDate]),2)))=0,'','Opt') AS Optional, TrainingType.Color " & _
        "FROM (TrainingType RIGHT JOIN ((TrainingPlan RIGHT JOIN [User] ON " & _
            "TrainingPlan.TrainingPlanID = User.CurrentTrainingPlanID) LEFT JOIN TrainingPlanSession ON " & _
            "TrainingPlan.TrainingPlanID = TrainingPlanSession.TrainingPlanID) ON " & _
            "TrainingType.TrainingType = TrainingPlanSession.TrainingType) LEFT JOIN TrainingPlanSessionRow " & _
            "ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID " & _
        "WHERE (((User.UserID)= @UserID) AND ((DateAdd('d',[TrainingPlanSession].[Day]-1," & _
            "[TrainingPlan].[StartDate]))>=DateAdd('d',-3,Date()) And " & _
            "(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]))<=DateAdd('d',3,Date()))) " & _
        "AND (4+([TrainingPlanSession].[Day]-(DateDiff('d',[TrainingPlan].[StartDate]," & _
            "Date())+1))) = @CompareDay"
    ''' <summary>
    ''' Same columns as sqlGetCurrentPlanSessions but for the whole current plan, ordered by Day,
    ''' with a longer date format. Because of the RIGHT JOIN to User, a user with no current plan
    ''' still gets one row of nulls.
    ''' </summary>
    Public sqlGetAllCurrentPlanSessions As String = _
        "SELECT TrainingPlanSession.TrainingPlanSessionID, " & _
        "TrainingPlan.Description, TrainingPlanSession.TrainingType, " & _
        "Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'ddd, d MMM') AS SessionDate, " & _
        "TrainingPlanSession.RowDescription, TrainingType.Description, TrainingType.HRBand, " & _
        "TrainingPlanSessionRow.RowID, " & _
        "Mid(Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'dddd'),1,3) " & _
          "& ' ' & Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'dd') " & _
          " & Chr(9) & [TrainingType].[ShortName] & Chr(9) & [TrainingPlanSession].[RowDescription] AS Selection, " & _
        "IIF(TrainingPlanSession.TrainingType = 'TT', 1, 0) AS CanRace, " & _
        "TrainingPlanSession.Duration, TrainingPlan.TrainingFocusID, TrainingType.SRBand, " & _
        "TrainingPlanSession.IntervalReps, TrainingPlanSession.IntervalDuration, TrainingPlanSession.IntervalRest, TrainingPlanSession.EventTypeID, " & _
        "iif([eventTypeID] = 1, [warmUpdistance], [warmUpTime]) as WarmUp, " & _
        "iif([eventTypeID] = 1, [WarmDowndistance], [WarmDownTime]) as WarmDown, " & _
        "IIf(InStr([TrainingPlan].[OptionalDays],CStr(Weekday(DateAdd('d',[TrainingPlanSession].[Day]-1," & _
           "[TrainingPlan].[StartDate]),2)))=0,'','Opt') AS Optional, TrainingType.Color " & _
        "FROM (TrainingType RIGHT JOIN ((TrainingPlan RIGHT JOIN [User] ON " & _
            "TrainingPlan.TrainingPlanID = User.CurrentTrainingPlanID) LEFT JOIN TrainingPlanSession ON " & _
            "TrainingPlan.TrainingPlanID = TrainingPlanSession.TrainingPlanID) ON " & _
            "TrainingType.TrainingType = TrainingPlanSession.TrainingType) LEFT JOIN TrainingPlanSessionRow " & _
            "ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID " & _
        "WHERE User.UserID = @UserID " & _
        "ORDER BY [TrainingPlanSession].[Day]"
    ''' <summary>
    ''' Same as sqlGetAllCurrentPlanSessions but drops 'ST' sessions. A null TrainingType fails the
    ''' &lt;&gt; test, so a user without a plan gets no rows here rather than one null row.
    ''' </summary>
    Friend sqlGetAllCurrentPlanSessionsPM3 As String = _
        "SELECT TrainingPlanSession.TrainingPlanSessionID, " & _
        "TrainingPlan.Description, TrainingPlanSession.TrainingType, " & _
        "Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'ddd, d MMM') AS SessionDate, " & _
        "TrainingPlanSession.RowDescription, TrainingType.Description, TrainingType.HRBand, " & _
        "TrainingPlanSessionRow.RowID, " & _
        "Mid(Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'dddd'),1,3) " & _
          "& ' ' & Format(DateAdd('d',[TrainingPlanSession].[Day]-1,[TrainingPlan].[StartDate]),'dd') " & _
          " & Chr(9) & [TrainingType].[ShortName] & Chr(9) & [TrainingPlanSession].[RowDescription] AS Selection, " & _
        "IIF(TrainingPlanSession.TrainingType = 'TT', 1, 0) AS CanRace, " & _
        "TrainingPlanSession.Duration, TrainingPlan.TrainingFocusID, TrainingType.SRBand, " & _
        "TrainingPlanSession.IntervalReps, TrainingPlanSession.IntervalDuration, TrainingPlanSession.IntervalRest, TrainingPlanSession.EventTypeID, " & _
        "iif([eventTypeID] = 1, [warmUpdistance], [warmUpTime]) as WarmUp, " & _
        "iif([eventTypeID] = 1, [WarmDowndistance], [WarmDownTime]) as WarmDown, " & _
        "IIf(InStr([TrainingPlan].[OptionalDays],CStr(Weekday(DateAdd('d',[TrainingPlanSession].[Day]-1," & _
           "[TrainingPlan].[StartDate]),2)))=0,'','Opt') AS Optional, TrainingType.Color " & _
        "FROM (TrainingType RIGHT JOIN ((TrainingPlan RIGHT JOIN [User] ON " & _
            "TrainingPlan.TrainingPlanID = User.CurrentTrainingPlanID) LEFT JOIN TrainingPlanSession ON " & _
            "TrainingPlan.TrainingPlanID = TrainingPlanSession.TrainingPlanID) ON " & _
            "TrainingType.TrainingType = TrainingPlanSession.TrainingType) LEFT JOIN TrainingPlanSessionRow " & _
            "ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID " & _
        "WHERE User.UserID = @UserID " & _
            "AND TrainingPlanSession.TrainingType <> 'ST' " & _
        "ORDER BY [TrainingPlanSession].[Day]"
    ''' <summary>
    ''' The count is 1 while the plan's end date (StartDate + TotalDays) is no more than three days
    ''' before now. For example, a plan that ended two days ago still counts. Now() includes the
    ''' time of day, so the cutoff moves during the day.
    ''' </summary>
    Public sqlGetCurrentValidPlan As String = _
            "SELECT Count(*) FROM [User] INNER JOIN TrainingPlan " & _
            "ON User.CurrentTrainingPlanID = TrainingPlan.TrainingPlanID " & _
            "WHERE User.UserID = @UserID " & _
            "AND DateAdd('d', TrainingPlan.TotalDays, TrainingPlan.StartDate) >= " & _
                "DATEADD('d', -3, Now())"
    ''' <summary>
    ''' New users start with an empty password, state, country and C2Index, today as their Birthday,
    ''' and IN/LB units.
    ''' </summary>
    Public sqlCreateUser As String = _
        "INSERT INTO [User] ( UserID, [Password], Surname, FirstNames, [State], Country, Birthday, " & _
        "VisualID, HeightUnit, WeightUnit, C2Index, Origin ) " & _
        "VALUES ( @UserID, '', @Surname, @FirstNames, '', '', DATE(), @VisualID, 'IN', 'LB', '', @Origin) "
    Public sqlChangeUserOrigin As String = _
        "UPDATE [User] SET Origin = @Origin WHERE UserID = @UserID "
    Friend sqlGetSRBand As String = _
        "SELECT SRLower, SRUpper FROM SRBand " & _
        "WHERE SRCode = @SRCode " & _
        "AND TrainingFocusID = @TrainingFocusID "
    Public sqlCreateRow As String = _
        "INSERT INTO [Row] (RowID, RowerTypeID, SessionOriginID, EventTypeID, SessionTypeID, " & _
        "Format, Name, DOB, Gender, Weight, HairColour, SkinColour, ShirtColour, " & _
        "ShortsColour, BoatColour, OarImage, UploadStatusID, RowPermissionID) " & _
        " SELECT @RowID, @RowerTypeID, @SessionOriginID, @EventTypeID, @SessionTypeID, " & _
        "@Format, [User].FirstNames + ' ' + [User].Surname, [User].Birthday, [User].Gender, @Weight, " & _
        "@HairColour, @SkinColour, @ShirtColour, @ShortsColour, @BoatColour, @OarImage, 0, 1 FROM [User] " & _
        "WHERE [User].UserID = @UserID"
    Public sqlCopyRow As String = _
        "INSERT INTO [Row] (RowID, RowerTypeID, SessionOriginID, EventTypeID, SessionTypeID, " & _
        "Format, Name, DOB, Gender, Weight, HairColour, SkinColour, ShirtColour, " & _
        "ShortsColour, BoatColour, OarImage, UploadStatusID, RowPermissionID) " & _
        " SELECT @NewRowID, RowerTypeID, SessionOriginID, EventTypeID, SessionTypeID, " & _
        "Format, Name, DOB, Gender, Weight, " & _
        "HairColour, SkinColour, ShirtColour, ShortsColour, BoatColour, OarImage, 0, 1" & _
        " FROM [Row] WHERE RowID = @RowID"
    ''' <summary>
    ''' Unlike sqlCreateRow, this inserts literal values, so it needs no User record. DOB is stored
    ''' as NULL and Weight as 0.
    ''' </summary>
    Public sqlCreateRowForRace As String = _
        "INSERT INTO [Row] (RowID, RowerTypeID, SessionOriginID, EventTypeID, SessionTypeID, " & _
        "Format, Name, DOB, Gender, Weight, HairColour, SkinColour, ShirtColour, " & _
        "ShortsColour, BoatColour, OarImage, UploadStatusID, RowPermissionID) " & _
        "VALUES  (@RowID, @RowerTypeID, @SessionOriginID, @EventTypeID, @SessionTypeID, " & _
        "@Format, @Name, NULL, @Gender, 0, @HairColour, @SkinColour, @ShirtColour, " & _
        "@ShortsColour, @BoatColour, @OarImage, 0, 1)  "
    ''' <summary>
    ''' The row is linked to the race through sqlCreateRaceRow.
    ''' </summary>
    Public sqlCreateRace As String = _
        "INSERT INTO [Race] (RaceID, SessionOriginID, RaceDate, Description, EventTypeID, Duration) " & _
        "VALUES (@RaceID, @SessionOriginID, @RaceDate, @Description, @EventTypeID, @Duration)"
    Public sqlCreateRaceRow As String = _
        "INSERT INTO [RaceRow] (RaceID, RowID, ParentID) VALUES (@RaceID, @RowID, @ParentID)"
    ''' <summary>
    ''' Rewrites the stored Name on every row linked to the user, so rows keep the user's current
    ''' full name after a rename.
    ''' </summary>
    Public sqlUpdateUserInRow As String = _
        "UPDATE ([Row] INNER JOIN UserRow ON [Row].RowID = UserRow.RowID) " & _
        "INNER JOIN [User] ON UserRow.UserID = [User].UserID " & _
        "SET [Row].Name = [User].FirstNames + ' ' + [User].Surname " & _
        "WHERE [User].UserID = @UserID"
    ''' <summary>
    ''' Unlike sqlCreateRow, Weight comes from the user record and the totals are written in the
    ''' same insert. A missing user again inserts nothing.
    ''' </summary>
    Public sqlCreateSmartCardRow As String = _
        "INSERT INTO [Row] (RowID, RowerTypeID, SessionOriginID, EventTypeID, SessionTypeID, " & _
        "Format, Name, DOB, Gender, Weight, HairColour, SkinColour, ShirtColour, " & _
        "ShortsColour, BoatColour, OarImage, UploadStatusID, RowPermissionID, RowDate, " & _
        "TotalDistance, TotalTime, AveragePace, AverageWatts, TotalCalories) " & _
        " SELECT @RowID, @RowerTypeID, @SessionOriginID, @EventTypeID, @SessionTypeID, " & _
        "@Format, [User].FirstNames + ' ' + [User].Surname, [User].Birthday, [User].Gender, " & _
        "[User].Weight, " & _
        "@HairColour, @SkinColour, @ShirtColour, @ShortsColour, @BoatColour, @OarImage, 0, 1, " & _
        "@RowDate, " & _
        "@TotalDistance, @TotalTime, @AveragePace, @AverageWatts, @TotalCalories FROM [User] " & _
        "WHERE [User].UserID = @UserID"
    ''' <summary>
    ''' SessionTypeID is fixed at 9, and the visual columns are left unset.
    ''' </summary>
    Public sqlCreateManualRow As String = _
        "INSERT INTO [Row] (RowID, RowerTypeID, SessionOriginID, EventTypeID, SessionTypeID, RowDate, " & _
        "TotalDistance, TotalTime, AveragePace, AverageWatts, " & _
        "TotalCalories, Name, DOB, Gender, Weight, UploadStatusID, RowPermissionID, Format) " & _
        " SELECT @RowID, @RowerTypeID, @SessionOriginID, @EventTypeID, 9, @RowDate, " & _
        "@TotalDistance, @TotalTime, @AveragePace, @AverageWatts, " & _
        "@TotalCalories, [User].FirstNames + ' ' + [User].Surname, " & _
        "[User].Birthday, [User].Gender, [User].Weight, 0, 1, @Format FROM [User] " & _
        "WHERE [User].UserID = @UserID"
    ''' <summary>
    ''' Overwrites the summary statistics of an existing row. A RowID with no matching row changes
    ''' nothing.
    ''' </summary>
    Public sqlUpdateRowStats As String = _
            "UPDATE [Row] SET Row.RowDate = @RowDate, Row.TotalTime = @TotalTime, " & _
            "Row.TotalDistance = @TotalDistance, Row.AveragePace = @AveragePace, " & _
            "Row.TotalCalories = @TotalCalories, Row.AverageHR = @AverageHR, " & _
            "Row.LastHR = @LastHR, Row.DutyCycle = @DutyCycle " & _
            "WHERE Row.RowID = @RowID"
    Public sqlUpdateRow As String = _
        "UPDATE [Row] SET Row.SessionTypeID = @SessionTypeID, Row.Format = @Format " & _
        "WHERE Row.RowID = @RowID"
    Public sqlCreateUserRow As String = _
        "INSERT INTO UserRow (UserID, RowID) VALUES (@UserID, @RowID) "
    Public sqlCreateRowTestResult As String = _
        "INSERT INTO RowTestResult (RowID, MaxHR) VALUES (@RowID, @MaxHR) "
    Public sqlCreateSplit As String = _
        "INSERT INTO Split (RowID, SplitID, SplitTypeID, [Time], Distance, StrokeRate, " & _
        "Pace, HR, Calories, Watts, AverageHR) " & _
        "VALUES (@RowID, @SplitID, @SplitTypeID, @Time, @Distance, @StrokeRate, " & _
        "@Pace, @HR, @Calories, @Watts, @AverageHR) "
    ''' <summary>
    ''' The copy keeps each split's SplitID and values and changes only RowID.
    ''' </summary>
    Public sqlCopySplits As String = _
        "INSERT INTO Split (RowID, SplitID, SplitTypeID, [Time], Distance, StrokeRate, " & _
        "Pace, HR, Calories, Watts, AverageHR) " & _
        "SELECT @NewRowID, SplitID, SplitTypeID, Time, Distance, StrokeRate, " & _
        "Pace, HR, Calories, Watts, AverageHR FROM Split " & _
        "WHERE RowID = @RowID "
    Public sqlCreateSplitTarget As String = _
        "INSERT INTO SplitTarget (RowID, SplitID, SRUpper, SRLower, HRUPPer, HRLower, " & _
        "PaceUpper, PaceLower) " & _
        "VALUES (@RowID, @SplitID, @SRUpper, @SRLower, @HRUPPer, @HRLower, @PaceUpper, " & _
        "@PaceLower) "
    Public sqlCreateStroke As String = _
        "INSERT INTO Stroke (RowID, StrokeID, StrokeTime, StrokeDistance, DutyCycle, " & _
        "StrokeRate, Pace, HR, Calories, Watts) " & _
        "VALUES (@RowID, @StrokeID, @StrokeTime, @StrokeDistance, @DutyCycle, " & _
        "@StrokeRate, @Pace, @HR, @Calories, @Watts) "
    ''' <summary>
    ''' The copy keeps each stroke's StrokeID and values and changes only RowID.
    ''' </summary>
    Public sqlCopyStrokes As String = _
        "INSERT INTO Stroke (RowID, StrokeID, StrokeTime, StrokeDistance, DutyCycle, " & _
        "StrokeRate, Pace, HR, Calories, Watts) " & _
        "SELECT @NewRowID, StrokeID, StrokeTime, StrokeDistance, DutyCycle, StrokeRate, " & _
        "Pace, HR, Calories, Watts FROM Stroke WHERE RowID = @RowID "
    Public sqlUpdateAverageHR As String = _
         "UPDATE Split SET AverageHR = @AverageHR WHERE RowID = @RowID AND SplitID = @SplitID "
    Public sqlGetStrokes As String = _
        "SELECT * FROM Stroke WHERE RowID = @RowID ORDER BY StrokeID "
    ''' <summary>
    ''' Returns the session's own targets for a work level, plus the adjustments from its -1 row.
    ''' Only when the session has no row for that level does the second branch supply session 1's
    ''' level and adjustment values. If the session has the level but no -1 row, neither branch
    ''' returns anything.
    ''' </summary>
    Public sqlGetCustomTargets As String = _
        "SELECT A.Pace AS Pace, A.HR AS HR, A.SPM AS SPM, " & _
            "B.Pace AS PaceAdj, B.HR AS HRAdj, B.SPM AS SPMAdj " & _
        "FROM SessionWorkLevel A INNER JOIN SessionWorkLevel AS B " & _
            "ON A.SessionId = B.SessionId " & _
        "WHERE (((A.SessionId)=[@SessionID]) AND ((A.WorkLevelId)=[@WorkLevelID]) " & _
        "AND ((B.WorkLevelId)=-1)) " & _
        "UNION " & _
        "SELECT A.Pace AS Pace, A.HR AS HR, A.SPM AS SPM, " & _
            "B.Pace AS PaceAdj, B.HR AS HRAdj, B.SPM AS SPMAdj " & _
        "FROM SessionWorkLevel A INNER JOIN SessionWorkLevel AS B " & _
            "ON A.SessionId = B.SessionId " & _
        "WHERE A.SessionID = 1 AND A.WorkLevelID = @WorkLevelID " & _
            "AND B.WorkLevelId=-1 " & _
            "AND (SELECT Count(*) FROM SessionWorkLevel WHERE SessionID = @SessionID " & _
                "AND WorkLevelID = @WorkLevelID) = 0"
    ''' <summary>
    ''' Cues are matched on the first two characters of the training type's HRBand. The RIGHT JOIN
    ''' keeps a row with a null cue when no cue matches.
    ''' </summary>
    Public sqlGetHRCues As String = _
        "SELECT HRCues.Cue FROM (TrainingType LEFT JOIN HRCues " & _
            "ON LEFT(TrainingType.HRBand, 2) = HRCues.HRBand) " & _
            "RIGHT JOIN TrainingPlanSession ON TrainingType.TrainingType " & _
            "= TrainingPlanSession.TrainingType " & _
        "WHERE TrainingPlanSession.TrainingPlanSessionID = @TrainingPlanSessionID "

    ''' <summary>
    ''' Argument storage comes first, because both the rebuilt query and the later GetConnection
    ''' call run after these fields are set.
    ''' </summary>
    Public Sub New(ByVal ApplicationDirectory As String, ByVal EmailAssist As String, ByVal UseTests As Boolean)
        strApplicationDirectory = ApplicationDirectory
        strEmailAssist = EmailAssist
        blnUseTests = UseTests
        ' This must follow the assignment of blnUseTests, because the flag's text is built into
        ' the string at this moment.
        sqlGetRowTypes = _
            "SELECT SessionTypeID as ID, Title as Description " & _
            "FROM SessionType " & _
            "WHERE SessionTypeID <> 5 AND SessionTypeID <> 7 AND SessionTypeID <> 8 " & _
            " UNION " & _
            "SELECT SessionTypeID as ID, Title as Description " & _
            "FROM SessionType " & _
            "WHERE ((SessionTypeID = 5 OR  SessionTypeID = 7) AND " & blnUseTests & ") " & _
                "ORDER BY Description"
        ' Runs last, after every argument and the rebuilt query have been stored.
        GetConnection()
    End Sub
End Class
