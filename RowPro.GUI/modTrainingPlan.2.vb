''' <summary>
''' Holds the SQL text for reading, listing, creating, selecting, tailoring and deleting training
''' plans, and builds a new plan from a template. CreateTrainingPlan gets an ID first, then inserts
''' the plan row and copies the template's sessions under that same ID. It makes the new plan the
''' user's current one only when the user has none. The statements carry named placeholders, but the
''' values are added to each command in the order the placeholders appear in the text.
''' </summary>
Module modTrainingPlan

    Public sqlStartDateOfTrainingPlan As String = "SELECT TrainingPlan.StartDate FROM TrainingPlan WHERE TrainingPlan.TrainingPlanID = @TrainingPlanID"
    Public sqlTotalDaysInTrainingPlan As String = "SELECT TrainingPlan.TotalDays FROM TrainingPlan WHERE TrainingPlan.TrainingPlanID = @TrainingPlanID"

    ''' <summary>
    ''' Returns the session for one plan day, joined with its training type and stroke-rate band;
    ''' StrokeRate is the band midpoint, so a band of 18 to 22 gives 20 and SRRange "18 - 22", while
    ''' EasyRange is the 'M' band for the plan's focus or a focus-free 'M' band.
    ''' </summary>
    Public sqlTrainingDayInfo As String = "SELECT TrainingPlan.TrainingPlanID, TrainingPlan.TestRowId, TrainingPlan.MesoCycle, " & _
    "TrainingPlan.StartDate, TrainingPlanSession.Day, TrainingPlanSession.TrainingType, " & _
    "TrainingPlanSession.EventTypeID, TrainingPlanSession.Duration, " & _
    "TrainingPlanSession.IntervalRest, TrainingPlanSession.IntervalDuration, " & _
    "TrainingPlan.TrainingPeriods as Week, TrainingPlan.TrainingFocusID, TrainingPlanSession.RowDescription, TrainingPlanSession.IntervalReps, " & _
    "TrainingType.Color, TrainingType.ShortName as Title, TrainingType.FocusDescription as Emphasis, " & _
    "TrainingPlan.MentalFocus as MentalEffort, TrainingType.Detail as Details, TrainingType.Tip as Tips, " & _
    "TrainingType.HRBand, (SRBand.SRLower + SRBand.SRUpper)/2 AS StrokeRate, SRBand.SRLower & ' - ' & SRBand.SRUpper AS SRRange, " & _
    "(SELECT SRB2.SRLower & ' - ' & SRB2.SRUpper FROM SRBand SRB2 WHERE SRB2.SRBand = 'M' AND (TrainingPlan.TrainingFocusID = SRB2.TrainingFocusID OR SRB2.TrainingFocusID IS NULL)) AS EasyRange " & _
    "FROM (TrainingType RIGHT JOIN (TrainingPlan LEFT JOIN TrainingPlanSession ON TrainingPlan.TrainingPlanID = TrainingPlanSession.TrainingPlanID) ON TrainingType.TrainingType = TrainingPlanSession.TrainingType) LEFT JOIN SRBand ON TrainingType.SRBand = SRBand.SRBand " & _
    "WHERE TrainingPlan.TrainingPlanID = @TrainingPlanID AND TrainingPlanSession.Day = @Day AND (TrainingPlan.TrainingFocusID = SRBand.TrainingFocusID OR SRBand.TrainingFocusID IS NULL) "


    ''' <summary>
    ''' Yields 1 for an empty table, otherwise the highest ID plus one, so a highest ID of 7 gives
    ''' 8.
    ''' </summary>
    Public sqlNextTrainingPlanID As String = "SELECT " & _
            "IIf(IsNull(Max([TrainingPlan]![TrainingPlanID])),1,Max([TrainingPlan]![TrainingPlanID])+1) AS NextTrainingPlanID " & _
            "FROM TrainingPlan "

    ''' <summary>
    ''' Copies the template's settings into a new plan row with the given ID, user, description and
    ''' start date, marking Source as 'Wizard'; a template ID with no match inserts nothing.
    ''' </summary>
    Public sqlCreateTrainingPlan As String = "INSERT INTO TrainingPlan " & _
                "( TrainingPlanID, UserID, Description, StartDate, TotalDays, TrainingLevelID, TrainingFocusID, TrainingPeriods, MesoCycle, MentalFocus, OptionalDays, Source ) " & _
            "SELECT @TrainingPlanID, @UserID, @Description AS Description, @StartDate as StartDate, Template.TotalDays, " & _
                    "Template.TrainingLevelID, Template.TrainingFocusID, Template.TrainingPeriods, " & _
                    "Template.MesoCycle, Template.MentalFocus, Template.OptionalDays, 'Wizard' " & _
            "FROM Template " & _
            "WHERE Template.TemplateID = @TemplateID"

    ''' <summary>
    ''' Copies every session of the template into the new plan, keyed by the plan ID passed in.
    ''' </summary>
    Public sqlCreateTrainingPlanSession As String = "INSERT INTO TrainingPlanSession " & _
                "( TrainingPlanID, [Day], RowDescription, TrainingType, EventTypeID, Duration, IntervalReps, IntervalDuration, IntervalRest ) " & _
            "SELECT @TrainingPlanID, TemplateSession.[Day], TemplateSession.RowDescription, TemplateSession.TrainingType, TemplateSession.EventTypeID, " & _
                    "TemplateSession.Duration, TemplateSession.IntervalReps, TemplateSession.IntervalDuration, TemplateSession.IntervalRest " & _
            "FROM TemplateSession " & _
            "WHERE TemplateSession.TemplateID = @TemplateID " & _
            "ORDER BY TemplateSession.[Day] "

    Public sqlGetTemplate As String = "SELECT TemplateID, Description, TotalDays FROM Template " & _
        "WHERE TrainingFocusID = @TrainingFocusID AND TrainingLevelID = @TrainingLevelID"

    ''' <summary>
    ''' Lists one user's plans newest first, with the end date as StartDate plus TotalDays, an 'X'
    ''' in Use for the current plan, and Rowed as rowed count over session count, such as "3/12".
    ''' </summary>
    Public sqlGetTrainingPlans As String = "SELECT TrainingPlan.TrainingPlanID, TrainingPlan.Source, " & _
        "TrainingPlan.Description AS Description, Format(TrainingPlan.StartDate,'dd mmm yyyy') AS StartDate, " & _
        "Format(DateAdd('d',[TotalDays],TrainingPlan.[StartDate]),'dd mmm yyyy') AS EndDate, TrainingPlan.Tailored, " & _
        "User.CurrentTrainingPlanID, TrainingPlan.TrainingPlanStatusID, " & _
        "IIf([TrainingPlan]![TrainingPlanID]=[User]![CurrentTrainingPlanID],'X','') AS Use, " & _
            "Sum(IIf([TrainingPlanSessionRow].[TrainingPlanSessionID] Is Not Null,1,0)) as DaysRowed, " & _
            "Sum(IIf([TrainingPlanSessionRow].[TrainingPlanSessionID] Is Not Null,1,0)) & '/' & Sum(IIf([TrainingPlanSession].[TrainingPlanSessionID] Is Null,0,1)) AS Rowed, TrainingPlan.TestRowID " & _
        "FROM [User] LEFT JOIN ((TrainingPlanStatus RIGHT JOIN TrainingPlan ON TrainingPlanStatus.TrainingPlanStatusID = TrainingPlan.TrainingPlanStatusID) LEFT JOIN (TrainingPlanSession LEFT JOIN TrainingPlanSessionRow ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID) ON TrainingPlan.TrainingPlanID = TrainingPlanSession.TrainingPlanID) ON User.UserID = TrainingPlan.UserID " & _
        "WHERE (((TrainingPlan.UserID)=[@UserID])) " & _
        "GROUP BY TrainingPlan.TrainingPlanID, TrainingPlan.Source, TrainingPlan.Description, " & _
                "Format(TrainingPlan.StartDate,'dd mmm yyyy'), " & _
                "Format(DateAdd('d',[TotalDays],TrainingPlan.[StartDate]),'dd mmm yyyy'), " & _
                "User.CurrentTrainingPlanID, TrainingPlan.TrainingPlanStatusID, " & _
                "TrainingPlan.Tailored, " & _
                "IIf([TrainingPlan]![TrainingPlanID]=[User]![CurrentTrainingPlanID],'Current',[TrainingPlanStatus]![Description]), TrainingPlan.StartDate , TrainingPlan.TestRowID " & _
        "ORDER BY TrainingPlan.StartDate DESC "

    ''' <summary>
    ''' Makes the given plan the user's current one.
    ''' </summary>
    Public sqlUpdateCurrentTrainingPlan As String = "UPDATE [User] SET [User].CurrentTrainingPlanID = @TrainingPlanID " & _
        "WHERE [User].UserID = @UserID "

    Public sqlDeleteTrainingPlan As String = "DELETE FROM TrainingPlan WHERE TrainingPlan.TrainingPlanID = @TrainingPlanID "

    ''' <summary>
    ''' Records the test row a plan was tailored from, together with the Tailored flag.
    ''' </summary>
    Public sqlTailorTrainingPlan As String = "UPDATE TrainingPlan SET TestRowID = @TestRowID, Tailored = @Tailored " & _
        "WHERE TrainingPlan.TrainingPlanID = @TrainingPlanID "

    ''' <summary>
    ''' Creates a plan from the template, copies its sessions, makes it current if the user has
    ''' none, and returns the new plan ID.
    ''' </summary>
    Public Function CreateTrainingPlan(ByVal intTemplateID As Integer, ByVal strDescription As String, ByVal datStartDate As Date) As Long

        Dim cmd As OleDb.OleDbCommand
        Dim cmdSession As OleDb.OleDbCommand
        Dim oleConnection1 As New OleDb.OleDbConnection(DBConnectionString)
        Dim oleConnection2 As New OleDb.OleDbConnection(DBConnectionString)
        Dim lngTrainingPlanID As Long

        ' Calculate next trainingPlanID
        lngTrainingPlanID = db.GetNextID("TrainingPlan", "TrainingPlanID")

        Try
        cmd = New OleDb.OleDbCommand(sqlCreateTrainingPlan, oleConnection1)
        oleConnection1.Open()

        With cmd
            .Parameters.Clear()
            ' The values are bound by position: the plan ID, user, description and start date come
            ' first in the SELECT, followed by the template ID in the WHERE clause.
            .Parameters.Add("@TrainingPlanID", OleDb.OleDbType.Numeric).Value = lngTrainingPlanID
            .Parameters.Add("@UserID", OleDb.OleDbType.Numeric).Value = clsUser.UserID
            .Parameters.Add("@Description", OleDb.OleDbType.VarChar).Value = strDescription
            .Parameters.Add("@StartDate", OleDb.OleDbType.Date).Value = datStartDate
            .Parameters.Add("@TemplateID", OleDb.OleDbType.Numeric).Value = intTemplateID
            .ExecuteNonQuery()
        End With

        ' Runs after the plan row exists, using the same ID so the sessions belong to the new
        ' plan.
        cmdSession = New OleDb.OleDbCommand(sqlCreateTrainingPlanSession, oleConnection2)
        oleConnection2.Open()

        With cmdSession
            .Parameters.Clear()
            .Parameters.Add("@TrainingPlanID", OleDb.OleDbType.Numeric).Value = lngTrainingPlanID
            .Parameters.Add("@TemplateID", OleDb.OleDbType.Numeric).Value = intTemplateID
            .ExecuteNonQuery()
        End With

        ' A result of 0 means the user has no current plan yet, so only then does the new plan
        ' become current.
        If db.GetInteger("SELECT CurrentTrainingPlanID FROM [User] WHERE UserID = " & CStr(clsUser.UserID), New typParameters() {}) = 0 Then
            ' Reuses the session command with new text; its old parameters are cleared first so
            ' only the plan ID and user are bound, in that order.
            With cmdSession
                .CommandText = "UPDATE [User] SET CurrentTrainingPlanID = @TrainingPlanID WHERE UserID = @UserID"
                .Parameters.Clear()
                .Parameters.Add("@TrainingPlanID", OleDb.OleDbType.Numeric).Value = lngTrainingPlanID
                .Parameters.Add("@UserID", OleDb.OleDbType.Numeric).Value = clsUser.UserID
                .ExecuteNonQuery()
            End With
        End If

        Finally
        ' Runs even when a step throws, so both connections are closed; the exception still
        ' reaches the caller because there is no Catch.
        oleConnection2.Close()
        oleConnection2.Dispose()

        oleConnection1.Close()
        oleConnection1.Dispose()
        End Try

        ' The ID was computed before any insert, so it is returned as is, even if the template
        ' matched nothing.
        Return lngTrainingPlanID

    End Function

End Module
