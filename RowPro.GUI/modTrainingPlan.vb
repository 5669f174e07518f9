' Holds Jet/Access SQL text for training plans, using IIf, Format and [Table]!Field syntax, plus
' the routine that copies a template into a new plan. CreateTrainingPlan inserts one TrainingPlan
' row from a Template row. It then bulk-copies that template's sessions into TrainingPlanSession
' with IDs shifted onto the next free range. Finally, it makes the plan the user's current one
' when the user has none. OleDb ignores the @ names and binds parameters by position, so callers
' must add them in the order the placeholders appear in each string.
Imports RowPro.OleDb

Module modTrainingPlan

  Public sqlStartDateOfTrainingPlan As String = "SELECT TrainingPlan.StartDate " & _
                                                "FROM TrainingPlan " & _
                                                "WHERE TrainingPlan.TrainingPlanID = @TrainingPlanID"

  Public sqlTotalDaysInTrainingPlan As String = "SELECT TrainingPlan.TotalDays " & _
                                                "FROM TrainingPlan " & _
                                                "WHERE TrainingPlan.TrainingPlanID = @TrainingPlanID"

  ''' <summary>
  ''' Returns one day's sessions for a plan, with type details and stroke-rate band. StrokeRate is
  ''' the band midpoint, so 18 and 22 give 20. EasyRange is text like '18 - 22' from the 'M' band
  ''' for the plan's focus or a focus-free band; Jet raises an error if that subquery finds more
  ''' than one row. The WHERE tests on Day and SRBand focus drop outer-join rows lacking a session,
  ''' but keep rows whose SRBand focus is null. Parameters are plan ID, then day.
  ''' </summary>
  Public sqlTrainingDayInfo As String = _
                  "SELECT " & _
                    "TrainingPlan.TrainingPlanID, " & _
                    "TrainingPlan.TestRowId, " & _
                    "TrainingPlan.MesoCycle, " & _
                    "TrainingPlan.StartDate, " & _
                    "TrainingPlanSession.Day, " & _
                    "TrainingPlanSession.TrainingType, " & _
                    "TrainingPlanSession.EventTypeID, " & _
                    "TrainingPlanSession.Duration, " & _
                    "TrainingPlanSession.IntervalRest, " & _
                    "TrainingPlanSession.IntervalDuration, " & _
                    "TrainingPlan.TrainingPeriods as Week, " & _
                    "TrainingPlan.TrainingFocusID, " & _
                    "TrainingPlanSession.RowDescription, " & _
                    "TrainingPlanSession.IntervalReps, " & _
                    "TrainingType.Color, " & _
                    "TrainingType.ShortName as Title, " & _
                    "TrainingType.FocusDescription as Emphasis, " & _
                    "TrainingPlan.MentalFocus as MentalEffort, " & _
                    "TrainingType.Detail as Details, " & _
                    "TrainingType.Tip as Tips, " & _
                    "TrainingType.HRBand, " & _
                    "(SRBand.SRLower + SRBand.SRUpper)/2 AS StrokeRate, " & _
                    "SRBand.SRLower & ' - ' & SRBand.SRUpper AS SRRange, " & _
                    "(SELECT SRB2.SRLower & ' - ' & SRB2.SRUpper FROM SRBand SRB2 WHERE SRB2.SRBand = 'M' AND (TrainingPlan.TrainingFocusID = SRB2.TrainingFocusID OR SRB2.TrainingFocusID IS NULL)) AS EasyRange " & _
                  "FROM " & _
                    "(TrainingType " & _
                  "RIGHT JOIN " & _
                    "(TrainingPlan " & _
                  "LEFT JOIN " & _
                    "TrainingPlanSession " & _
                  "ON TrainingPlan.TrainingPlanID = TrainingPlanSession.TrainingPlanID) " & _
                  "ON TrainingType.TrainingType = TrainingPlanSession.TrainingType) " & _
                  "LEFT JOIN " & _
                    "SRBand " & _
                  "ON TrainingType.SRBand = SRBand.SRBand " & _
                  "WHERE " & _
                    "TrainingPlan.TrainingPlanID = @TrainingPlanID AND " & _
                    "TrainingPlanSession.Day = @Day " & _
                    "AND (TrainingPlan.TrainingFocusID = SRBand.TrainingFocusID OR SRBand.TrainingFocusID IS NULL) "

  ''' <summary>
  ''' Yields the current maximum plus 1, or 1 on an empty table. CreateTrainingPlan gets its ID from
  ''' db.GetNextID instead.
  ''' </summary>
  Public sqlNextTrainingPlanID As String = "SELECT IIf(IsNull(Max([TrainingPlan]![TrainingPlanID])),1,Max([TrainingPlan]![TrainingPlanID])+1) AS NextTrainingPlanID " & _
                                           "FROM TrainingPlan "

  Public sqlCreateTrainingPlan As String = "INSERT INTO TrainingPlan " & _
                                            "( TrainingPlanID, UserID, Description, StartDate, TotalDays, TrainingLevelID, TrainingFocusID, TrainingPeriods, MesoCycle, MentalFocus, OptionalDays, Source ) " & _
                                            "SELECT @TrainingPlanID, @UserID, @Description AS Description, @StartDate as StartDate, Template.TotalDays, Template.TrainingLevelID, Template.TrainingFocusID, Template.TrainingPeriods, Template.MesoCycle, Template.MentalFocus, Template.OptionalDays, 'Wizard' " & _
                                            "FROM Template " & _
                                            "WHERE Template.TemplateID = @TemplateID"

  Public sqlCreateTrainingPlanSession As String = "INSERT INTO TrainingPlanSession " & _
                                                    "(TrainingPlanSessionID, TrainingPlanID, [Day], RowDescription, TrainingType, EventTypeID, Duration, IntervalReps, IntervalDuration, IntervalRest ) " & _
                                                "SELECT TemplateSessionID + @Offset, @TrainingPlanID, TemplateSession.[Day], TemplateSession.RowDescription, TemplateSession.TrainingType, TemplateSession.EventTypeID, TemplateSession.Duration, TemplateSession.IntervalReps, TemplateSession.IntervalDuration, TemplateSession.IntervalRest " & _
                                                "FROM TemplateSession " & _
                                                "WHERE TemplateSession.TemplateID = @TemplateID " & _
                                                "ORDER BY TemplateSession.[Day] "

  Public sqlGetTemplate As String = "SELECT TemplateID, Description, TotalDays " & _
                                  "FROM Template " & _
                                  "WHERE TrainingFocusID = @TrainingFocusID " & _
                                  "AND TrainingLevelID = @TrainingLevelID"

  'SQL SELECTS
  Public sqlGetTrainingPlans As String = "SELECT TrainingPlan.TrainingPlanID, TrainingPlan.Source, " & _
                                            "TrainingPlan.Description AS Description, " & _
                                                  "Format(TrainingPlan.StartDate,'dd mmm yyyy') AS StartDate, " & _
                                            "Format(DateAdd('d',[TotalDays],TrainingPlan.[StartDate]),'dd mmm yyyy') AS EndDate, " & _
                                            "TrainingPlan.Tailored, " & _
                                            "User.CurrentTrainingPlanID, " & _
                                            "TrainingPlan.TrainingPlanStatusID, " & _
                                              "IIf([TrainingPlan]![TrainingPlanID]=[User]![CurrentTrainingPlanID],'X','') AS Use, " & _
                                                  "Sum(IIf([TrainingPlanSessionRow].[TrainingPlanSessionID] Is Not Null,1,0)) as DaysRowed, " & _
                                                  "Sum(IIf([TrainingPlanSessionRow].[TrainingPlanSessionID] Is Not Null,1,0)) & '/' & " & _
                                                  "Sum(IIf([TrainingPlanSession].[TrainingPlanSessionID] Is Null,0,1)) AS Rowed, " & _
                                                  "TrainingPlan.TestRowID " & _
                                              "FROM [User] " & _
                                              "LEFT JOIN ((TrainingPlanStatus RIGHT JOIN TrainingPlan " & _
                                              "ON TrainingPlanStatus.TrainingPlanStatusID = TrainingPlan.TrainingPlanStatusID) " & _
                                              "LEFT JOIN (TrainingPlanSession LEFT JOIN TrainingPlanSessionRow " & _
                                              "ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID) " & _
                                              "ON TrainingPlan.TrainingPlanID = TrainingPlanSession.TrainingPlanID) " & _
                                              "ON User.UserID = TrainingPlan.UserID " & _
                                                "WHERE (((TrainingPlan.UserID)=[@UserID])) " & _
                                                "GROUP BY TrainingPlan.TrainingPlanID, TrainingPlan.Source, TrainingPlan.Description, Format(TrainingPlan.StartDate,'dd mmm yyyy'), Format(DateAdd('d',[TotalDays],TrainingPlan.[StartDate]),'dd mmm yyyy'), User.CurrentTrainingPlanID, TrainingPlan.TrainingPlanStatusID, TrainingPlan.Tailored, IIf([TrainingPlan]![TrainingPlanID]=[User]![CurrentTrainingPlanID],'Current',[TrainingPlanStatus]![Description]), TrainingPlan.StartDate , TrainingPlan.TestRowID " & _
                                                "ORDER BY TrainingPlan.StartDate DESC "
  'SQL UPDATES
  Public sqlUpdateCurrentTrainingPlan As String = "UPDATE [User] " & _
                                                  "SET [User].CurrentTrainingPlanID = @TrainingPlanID " & _
                                                  "WHERE [User].UserID = @UserID "
  'SQL DELETES
  Public sqlDeleteTrainingPlan As String = "DELETE FROM TrainingPlan WHERE TrainingPlan.TrainingPlanID = @TrainingPlanID "

  ''' <summary>
  ''' Sets TestRowID and Tailored on one plan. Parameters must be added in the order TestRowID,
  ''' Tailored, TrainingPlanID.
  ''' </summary>
  Public sqlTailorTrainingPlan As String = "UPDATE TrainingPlan SET TestRowID = @TestRowID, Tailored = @Tailored " & _
                              "WHERE TrainingPlan.TrainingPlanID = @TrainingPlanID "

  ''' <summary>
  ''' Returns the new TrainingPlanID. Exceptions propagate to the caller after the Finally block has
  ''' closed both connections.
  ''' </summary>
  Public Function CreateTrainingPlan(ByVal intTemplateID As Integer, ByVal strDescription As String, ByVal datStartDate As Date) As Long
    Dim cnnAddTrainingPlan As OleDbConnection
    Dim cmdAddTrainingPlan As OleDbCommand
    Dim cnnAddTrainingPlanSession As OleDbConnection
    Dim cmdAddTrainingPlanSession As OleDbCommand
    Dim intOffsett As Integer
    Dim intSessionOffset As Integer
    Dim lngTrainingPlanID As Long

    'Create connections
    cnnAddTrainingPlan = New OleDbConnection(db.DBConnectionString)
    ' Session inserts and the current-plan update run on this second connection, which is opened
    ' only after the plan row is written.
    cnnAddTrainingPlanSession = New OleDbConnection(db.DBConnectionString)
    Try

    'Get the next ID
    lngTrainingPlanID = db.GetNextID("TrainingPlan", "TrainingPlanID")

    'Create commands
    cmdAddTrainingPlan = New OleDbCommand(modTrainingPlan.sqlCreateTrainingPlan, cnnAddTrainingPlan)

    'Open connection of the command
    cnnAddTrainingPlan.Open()
    ' Parameters below follow the placeholder order of sqlCreateTrainingPlan because binding is
    ' positional.
    cmdAddTrainingPlan.Parameters.Clear()

    'Set parameters
    cmdAddTrainingPlan.Parameters.Add("@TrainingPlanID", OleDbType.Numeric).Value = lngTrainingPlanID
    cmdAddTrainingPlan.Parameters.Add("@UserID", OleDbType.Numeric).Value = clsUser.UserID
    cmdAddTrainingPlan.Parameters.Add("@Description", OleDbType.VarChar).Value = strDescription
    cmdAddTrainingPlan.Parameters.Add("@StartDate", OleDbType.Date).Value = datStartDate
    cmdAddTrainingPlan.Parameters.Add("@TemplateID", OleDbType.Numeric).Value = intTemplateID

    'Execute the command
    cmdAddTrainingPlan.ExecuteNonQuery()

    'Create commands
    cmdAddTrainingPlanSession = New OleDbCommand(modTrainingPlan.sqlCreateTrainingPlanSession, cnnAddTrainingPlanSession)

    'Open connection of the command
    cnnAddTrainingPlanSession.Open()

    ' Gets the lowest session ID of this template. Together with the next free session ID, it
    ' gives the shift that lands the first copied session on the first free ID.
    intOffsett = db.GetInteger("SELECT MIN(TemplateSessionID) FROM TemplateSession WHERE TemplateID = " & intTemplateID)
    intSessionOffset = db.GetNextID("TrainingPlanSession", "TrainingPlanSessionID")

    cmdAddTrainingPlanSession.Parameters.Clear()

    'Set parameters
    cmdAddTrainingPlanSession.Parameters.Add("@Offset", OleDbType.Numeric).Value = intSessionOffset - intOffsett
    ' Offset is the next free ID minus the lowest template ID. For example, template IDs 500–519
    ' with next free ID 1200 give 700, so the copies become 1200–1219.
    cmdAddTrainingPlanSession.Parameters.Add("@TrainingPlanID", OleDbType.Numeric).Value = lngTrainingPlanID
    cmdAddTrainingPlanSession.Parameters.Add("@TemplateID", OleDbType.Numeric).Value = intTemplateID

    'Execute
    cmdAddTrainingPlanSession.ExecuteNonQuery()

    'Check if there is an active training plan
    If db.GetInteger("SELECT CurrentTrainingPlanID FROM [User] WHERE UserID = " & clsUser.UserID) = 0 Then
      'Set this as the active template
      cmdAddTrainingPlanSession.CommandText = modTrainingPlan.sqlUpdateCurrentTrainingPlan

      ' Reached only when the user's CurrentTrainingPlanID reads as 0, so an existing current plan
      ' is never replaced. The old parameters are cleared because the update uses different
      ' placeholders, in the order TrainingPlanID, UserID.
      cmdAddTrainingPlanSession.Parameters.Clear()
      cmdAddTrainingPlanSession.Parameters.Add("@TrainingPlanID", OleDbType.Numeric).Value = lngTrainingPlanID
      cmdAddTrainingPlanSession.Parameters.Add("@UserID", OleDbType.Numeric).Value = clsUser.UserID
      cmdAddTrainingPlanSession.ExecuteNonQuery()
    End If

    Finally
    ' Runs on success and failure alike. Close on a connection that never opened does not throw,
    ' so this holds even if GetNextID failed first.
    cnnAddTrainingPlanSession.Close()
    cnnAddTrainingPlanSession.Dispose()
    cnnAddTrainingPlan.Close()
    cnnAddTrainingPlan.Dispose()
    End Try

    ' The ID is returned even when @TemplateID matched no Template row and nothing was inserted.
    Return lngTrainingPlanID

  End Function

End Module
