-- The RowPro database (Rowing.mdb / Backups\Blank.rpb) as SQLite tables. Column types carry
-- Jet's names (LONG, TEXT(n), MEMO, DATETIME, BIT, DOUBLE, SINGLE, BYTE), which RowPro.OleDb reads
-- back as Jet's types; text compares without case, as in Jet. Dates are text 'yyyy-MM-dd HH:mm:ss',
-- Yes/No columns hold -1 and 0. The relations delete a row's or a user's records with it, as the
-- program's deletes expect (a Rowing Log delete removes only the Row, frmUsers only the User).

CREATE TABLE RowProGeneral (DBVersion LONG NOT NULL, NextUserID LONG NOT NULL);

CREATE TABLE "User" (
  UserID LONG NOT NULL PRIMARY KEY, Password TEXT(50) COLLATE NOCASE DEFAULT '',
  Surname TEXT(50) COLLATE NOCASE DEFAULT '', FirstNames TEXT(50) COLLATE NOCASE DEFAULT '',
  City TEXT(50) COLLATE NOCASE DEFAULT '', State TEXT(50) COLLATE NOCASE DEFAULT '',
  Country TEXT(50) COLLATE NOCASE DEFAULT '', Birthday DATETIME, Gender TEXT(1) COLLATE NOCASE DEFAULT '',
  Height SINGLE DEFAULT 0, HeightUnit TEXT(2) COLLATE NOCASE DEFAULT 'IN', Weight SINGLE DEFAULT 0,
  WeightUnit TEXT(2) COLLATE NOCASE DEFAULT 'LB', VisualID LONG DEFAULT 0, C2Index TEXT(50) COLLATE NOCASE DEFAULT '',
  Origin LONG DEFAULT 0, CurrentTrainingPlanID LONG DEFAULT 0, TestRowID LONG DEFAULT 0,
  MaxHR LONG DEFAULT 0, ATHR LONG DEFAULT 0, StartMetres LONG DEFAULT 0, PaceTypeId LONG DEFAULT 1);

CREATE TABLE UserSettings (UserID LONG NOT NULL REFERENCES "User" (UserID) ON DELETE CASCADE, SettingTypeID LONG NOT NULL,
  DataValue TEXT(255) COLLATE NOCASE,
  PRIMARY KEY (UserID, SettingTypeID));
CREATE TABLE SettingType (SettingTypeID LONG NOT NULL PRIMARY KEY, Description TEXT(50) COLLATE NOCASE,
  DataType TEXT(1) COLLATE NOCASE, DefaultValue TEXT(255) COLLATE NOCASE);

CREATE TABLE UserSessionDefaults (UserID LONG NOT NULL PRIMARY KEY REFERENCES "User" (UserID) ON DELETE CASCADE,
  WarmUpTime LONG DEFAULT 0, WarmDownTime LONG DEFAULT 0,
  WarmUpDistance LONG DEFAULT 0, WarmDownDistance LONG DEFAULT 0, HRMType LONG DEFAULT 0, Course TEXT(50) COLLATE NOCASE DEFAULT '',
  SplitNo LONG DEFAULT 0, SplitDistance LONG DEFAULT 0, SplitTime LONG DEFAULT 0, SplitType LONG DEFAULT 0,
  UseChecklist BIT DEFAULT 0, Checklist MEMO COLLATE NOCASE, ShowTrngDetails BIT DEFAULT -1, SaveStrokes BIT DEFAULT -1,
  DutyCycle LONG DEFAULT 0);

CREATE TABLE UserTrainingPlanDefaults (UserID LONG NOT NULL PRIMARY KEY REFERENCES "User" (UserID) ON DELETE CASCADE,
  YearsRowing LONG DEFAULT 0,
  LongestWorkoutYear LONG DEFAULT 0, LongestWorkoutEver LONG DEFAULT 0, HoursPerWeekYear LONG DEFAULT 0,
  HoursPerWeekEver LONG DEFAULT 0, HoursPerMonthYear LONG DEFAULT 0, HoursPerMonthEver LONG DEFAULT 0,
  LongestWorkoutYearSport LONG DEFAULT 0, LongestWorkoutEverSport LONG DEFAULT 0, HoursPerWeekYearSport LONG DEFAULT 0,
  HoursPerWeekEverSport LONG DEFAULT 0, HoursPerMonthYearSport LONG DEFAULT 0, HoursPerMonthEverSport LONG DEFAULT 0,
  YearsRacing LONG DEFAULT 0, Competitions LONG DEFAULT 0, BestResult LONG DEFAULT 0, EventDistance LONG DEFAULT 0,
  TrainingSport LONG DEFAULT 0);

-- Colours are ARGB integers; Oar names an image file.
CREATE TABLE Visual (VisualID LONG NOT NULL PRIMARY KEY, Hair LONG, Skin LONG, Shirt LONG, Shorts LONG, Boat LONG,
  Oar TEXT(255) COLLATE NOCASE DEFAULT '');
CREATE TABLE VisualTheme (VisualThemeID LONG NOT NULL PRIMARY KEY, Description TEXT(255) COLLATE NOCASE, VisualID LONG);

-- A workout: times in milliseconds, distances in metres, pace in seconds per 500 m.
CREATE TABLE "Row" (RowID LONG NOT NULL PRIMARY KEY, RowerTypeID LONG, SessionOriginID LONG, EventTypeID LONG,
  SessionTypeID LONG, Format TEXT(255) COLLATE NOCASE, Name TEXT(255) COLLATE NOCASE, DOB DATETIME,
  Gender TEXT(1) COLLATE NOCASE, Weight SINGLE DEFAULT 0, HairColour LONG, SkinColour LONG, ShirtColour LONG,
  ShortsColour LONG, BoatColour LONG, OarImage TEXT(255) COLLATE NOCASE DEFAULT '', UploadStatusID LONG DEFAULT 0,
  RowPermissionID LONG DEFAULT 1, RowDate DATETIME DEFAULT (datetime('now','localtime')), TotalDistance DOUBLE DEFAULT 0,
  TotalTime LONG DEFAULT 0,
  AveragePace DOUBLE DEFAULT 0, AverageWatts DOUBLE DEFAULT 0, TotalCalories DOUBLE DEFAULT 0, AverageHR LONG DEFAULT 0,
  LastHR LONG DEFAULT 0, DutyCycle DOUBLE DEFAULT 0);
CREATE INDEX RowDate ON "Row" (RowDate);
CREATE TABLE UserRow (UserID LONG NOT NULL REFERENCES "User" (UserID) ON DELETE CASCADE,
  RowID LONG NOT NULL REFERENCES "Row" (RowID) ON DELETE CASCADE, PRIMARY KEY (UserID, RowID));
CREATE INDEX UserRowRowID ON UserRow (RowID);
-- SplitID 0 is the warm-up, -1 the warm-down; SplitTypeID 1 active, 0 recovery, 2 warm-up/down.
-- A row file brings both warm-up and warm-down back as SplitID 0, so SplitID is not unique.
CREATE TABLE Split (RowID LONG NOT NULL REFERENCES "Row" (RowID) ON DELETE CASCADE, SplitID LONG NOT NULL, SplitTypeID LONG,
  "Time" DOUBLE, Distance DOUBLE,
  StrokeRate LONG, Pace DOUBLE, HR LONG, Calories DOUBLE, Watts DOUBLE, AverageHR LONG DEFAULT 0);
CREATE INDEX SplitRowID ON Split (RowID, SplitID);
CREATE TABLE SplitTarget (RowID LONG NOT NULL REFERENCES "Row" (RowID) ON DELETE CASCADE, SplitID LONG NOT NULL, SRUpper LONG,
  SRLower LONG, HRUpper LONG,
  HRLower LONG, PaceUpper DOUBLE, PaceLower DOUBLE);
CREATE INDEX SplitTargetRowID ON SplitTarget (RowID, SplitID);
-- clsSessionA.SaveRow numbers a row's strokes afresh in each segment, so StrokeID is not unique.
CREATE TABLE Stroke (RowID LONG NOT NULL REFERENCES "Row" (RowID) ON DELETE CASCADE, StrokeID LONG NOT NULL, StrokeTime DOUBLE,
  StrokeDistance DOUBLE,
  DutyCycle DOUBLE, StrokeRate LONG, Pace DOUBLE, HR LONG, Calories DOUBLE, Watts DOUBLE);
CREATE INDEX StrokeRowID ON Stroke (RowID, StrokeID);
-- TypeID 0 notes, 1 lactate, 2 temperature, 3 humidity, 4 slide, 5 reference.
CREATE TABLE RowNote (RowID LONG NOT NULL REFERENCES "Row" (RowID) ON DELETE CASCADE, TypeID LONG NOT NULL,
  "Value" MEMO COLLATE NOCASE, PRIMARY KEY (RowID, TypeID));
CREATE TABLE RowTestResult (RowID LONG NOT NULL PRIMARY KEY REFERENCES "Row" (RowID) ON DELETE CASCADE, MaxHR LONG);
CREATE TABLE SessionRow (RowID LONG NOT NULL, SessionID LONG);

CREATE TABLE Race (RaceID LONG NOT NULL PRIMARY KEY, SessionOriginID LONG, RaceDate DATETIME,
  Description TEXT(255) COLLATE NOCASE, EventTypeID LONG, Duration LONG DEFAULT 0);
CREATE TABLE RaceRow (RaceID LONG NOT NULL, RowID LONG NOT NULL, ParentID LONG DEFAULT 0, PRIMARY KEY (RaceID, RowID));
CREATE TABLE VenueRace (VenueRaceID LONG NOT NULL PRIMARY KEY, Modified DATETIME, Description TEXT(255) COLLATE NOCASE,
  EventTypeID LONG, Duration LONG, NoErgs LONG, Crew TEXT(10) COLLATE NOCASE);
CREATE TABLE VenueRaceBoat (VenueRaceID LONG NOT NULL, VenueRaceBoatID LONG NOT NULL, Name TEXT(255) COLLATE NOCASE,
  Gender TEXT(1) COLLATE NOCASE, VisualThemeID LONG, PRIMARY KEY (VenueRaceID, VenueRaceBoatID));
CREATE TABLE VenueRaceErg (VenueRaceID LONG NOT NULL, VenueRaceBoatID LONG NOT NULL, VenueRaceErgID LONG NOT NULL,
  Name TEXT(255) COLLATE NOCASE, Gender TEXT(1) COLLATE NOCASE, VisualThemeID LONG,
  PRIMARY KEY (VenueRaceID, VenueRaceBoatID, VenueRaceErgID));
CREATE TABLE ErgAssignment (ErgFloorPlanID LONG NOT NULL, ErgAssignmentID LONG NOT NULL, ErgNo LONG, PMType TEXT(50) COLLATE NOCASE,
  SerialNo TEXT(50) COLLATE NOCASE, PRIMARY KEY (ErgFloorPlanID, ErgAssignmentID));

-- Custom sessions, set pieces and tests; session 1 holds the default work levels.
CREATE TABLE "Session" (SessionID INTEGER PRIMARY KEY AUTOINCREMENT,
  UserID LONG DEFAULT 0 REFERENCES "User" (UserID) ON DELETE CASCADE, Name TEXT(255) COLLATE NOCASE,
  TypeID LONG DEFAULT 0, Duration LONG DEFAULT 0, UnitID LONG DEFAULT 1, Pace BIT DEFAULT 0, HR BIT DEFAULT 0,
  SPM BIT DEFAULT 0, ChallengeMode BIT DEFAULT 0, PaceTypeID LONG DEFAULT 1, Intervals LONG DEFAULT 0,
  Modified DATETIME DEFAULT (datetime('now','localtime')));
-- IntervalType 1 active, 0 recovery.
CREATE TABLE SessionInterval (SessionID LONG NOT NULL REFERENCES "Session" (SessionID) ON DELETE CASCADE, IntervalNo LONG NOT NULL,
  IntervalType LONG NOT NULL,
  Duration LONG, "Level" LONG, PRIMARY KEY (SessionID, IntervalNo, IntervalType));
-- WorkLevelID -1 holds the ranges around each level's targets. A level may stand twice: the custom
-- session studio writes a fixed-interval session's rest level and then levels 1 to 7.
CREATE TABLE SessionWorkLevel (SessionID LONG NOT NULL REFERENCES "Session" (SessionID) ON DELETE CASCADE,
  WorkLevelID LONG NOT NULL, Pace DOUBLE, HR LONG, SPM LONG);
CREATE INDEX SessionWorkLevelID ON SessionWorkLevel (SessionID, WorkLevelID);
CREATE TABLE WorkLevel (WorkLevelID LONG NOT NULL, UserID LONG NOT NULL REFERENCES "User" (UserID) ON DELETE CASCADE,
  Description TEXT(50) COLLATE NOCASE, Color LONG,
  PRIMARY KEY (WorkLevelID, UserID));

CREATE TABLE Boat (BoatID LONG NOT NULL PRIMARY KEY, UserID LONG DEFAULT 0 REFERENCES "User" (UserID) ON DELETE CASCADE,
  Name TEXT(255) COLLATE NOCASE, Type LONG DEFAULT 0,
  Duration LONG, UnitID LONG, VisualID LONG, Split LONG, Gender TEXT(1) COLLATE NOCASE,
  Modified DATETIME DEFAULT (datetime('now','localtime')));
CREATE TABLE BoatSplit (BoatID LONG NOT NULL REFERENCES Boat (BoatID) ON DELETE CASCADE, SplitNo LONG NOT NULL, Pace DOUBLE,
  SPM LONG, DutyCycle LONG,
  PRIMARY KEY (BoatID, SplitNo));

-- Tailored holds the day the plan was tailored to a test, as text (frmTailorTrainingPlan).
CREATE TABLE TrainingPlan (TrainingPlanID LONG NOT NULL PRIMARY KEY, UserID LONG REFERENCES "User" (UserID) ON DELETE CASCADE,
  Description TEXT(255) COLLATE NOCASE,
  StartDate DATETIME, TotalDays LONG, TrainingLevelID LONG, TrainingFocusID LONG, TrainingPeriods TEXT(255) COLLATE NOCASE,
  MesoCycle TEXT(255) COLLATE NOCASE, MentalFocus TEXT(255) COLLATE NOCASE, OptionalDays TEXT(20) COLLATE NOCASE,
  Source TEXT(50) COLLATE NOCASE, Tailored TEXT(50) COLLATE NOCASE, TestRowID LONG DEFAULT 0, TrainingPlanStatusID LONG DEFAULT 1,
  CreationDate DATETIME DEFAULT (datetime('now','localtime')));
CREATE TABLE TrainingPlanSession (TrainingPlanSessionID LONG NOT NULL PRIMARY KEY,
  TrainingPlanID LONG REFERENCES TrainingPlan (TrainingPlanID) ON DELETE CASCADE, "Day" LONG,
  RowDescription TEXT(255) COLLATE NOCASE, TrainingType TEXT(4) COLLATE NOCASE, EventTypeID LONG, Duration LONG,
  IntervalReps LONG DEFAULT 0, IntervalDuration LONG DEFAULT 0, IntervalRest LONG DEFAULT 0);
CREATE INDEX TrainingPlanSessionPlan ON TrainingPlanSession (TrainingPlanID);
CREATE TABLE TrainingPlanSessionRow (
  TrainingPlanSessionID LONG NOT NULL REFERENCES TrainingPlanSession (TrainingPlanSessionID) ON DELETE CASCADE, RowID LONG NOT NULL,
  PRIMARY KEY (TrainingPlanSessionID, RowID));
CREATE TABLE TrainingPlanStatus (TrainingPlanStatusID LONG NOT NULL PRIMARY KEY, Description TEXT(50) COLLATE NOCASE);
CREATE TABLE Template (TemplateID LONG NOT NULL PRIMARY KEY, Description TEXT(255) COLLATE NOCASE, TotalDays LONG,
  TrainingLevelID LONG, TrainingFocusID LONG, TrainingPeriods TEXT(255) COLLATE NOCASE, MesoCycle TEXT(255) COLLATE NOCASE,
  MentalFocus TEXT(255) COLLATE NOCASE, OptionalDays TEXT(20) COLLATE NOCASE);
CREATE TABLE TemplateSession (TemplateSessionID LONG NOT NULL PRIMARY KEY, TemplateID LONG, "Day" LONG,
  RowDescription TEXT(255) COLLATE NOCASE, TrainingType TEXT(4) COLLATE NOCASE, EventTypeID LONG, Duration LONG,
  IntervalReps LONG DEFAULT 0, IntervalDuration LONG DEFAULT 0, IntervalRest LONG DEFAULT 0);
CREATE INDEX TemplateSessionTemplate ON TemplateSession (TemplateID);
CREATE TABLE TrainingType (TrainingType TEXT(4) COLLATE NOCASE NOT NULL PRIMARY KEY, ShortName TEXT(50) COLLATE NOCASE,
  Description TEXT(255) COLLATE NOCASE, FocusDescription MEMO COLLATE NOCASE, Detail MEMO COLLATE NOCASE,
  Tip MEMO COLLATE NOCASE, HRBand TEXT(4) COLLATE NOCASE, SRBand TEXT(4) COLLATE NOCASE, Color LONG,
  WarmUpDistance LONG DEFAULT 0, WarmDownDistance LONG DEFAULT 0, WarmUpTime LONG DEFAULT 0, WarmDownTime LONG DEFAULT 0);
CREATE TABLE TrainingFocus (TrainingFocusID LONG NOT NULL PRIMARY KEY, TrainingPurposeID LONG, Description TEXT(255) COLLATE NOCASE);
CREATE TABLE TrainingPurpose (TrainingPurposeID LONG NOT NULL PRIMARY KEY, Description TEXT(255) COLLATE NOCASE,
  ShortDesc TEXT(50) COLLATE NOCASE);
CREATE TABLE TrainingPurposeType (TrainingPurposeID LONG NOT NULL, TrainingType TEXT(4) COLLATE NOCASE NOT NULL, "Order" LONG,
  PRIMARY KEY (TrainingPurposeID, TrainingType));
-- Stroke-rate bands; a band with no TrainingFocusID serves every focus.
CREATE TABLE SRBand (SRBand TEXT(4) COLLATE NOCASE NOT NULL, TrainingFocusID LONG, SRLower LONG, SRUpper LONG);
CREATE TABLE HRCues (HRBand TEXT(4) COLLATE NOCASE NOT NULL PRIMARY KEY, Cue MEMO COLLATE NOCASE);
CREATE TABLE Sport (SportID LONG NOT NULL PRIMARY KEY, Name TEXT(50) COLLATE NOCASE, Factor DOUBLE);
CREATE TABLE MaxHoursPer (Period LONG NOT NULL, EventDistance LONG NOT NULL, Minimum DOUBLE, Maximum DOUBLE, Score LONG);
CREATE TABLE AgeClass (Gender TEXT(1) COLLATE NOCASE, Minimum LONG, Maximum LONG, Description TEXT(50) COLLATE NOCASE);
CREATE TABLE WeightClass (Gender TEXT(1) COLLATE NOCASE, Minimum DOUBLE, Maximum DOUBLE, Description TEXT(50) COLLATE NOCASE);
CREATE TABLE Analysis (BandType TEXT(10) COLLATE NOCASE, BandDelta LONG, Comment MEMO COLLATE NOCASE);

CREATE TABLE SessionType (SessionTypeID LONG NOT NULL PRIMARY KEY, Name TEXT(50) COLLATE NOCASE, Title TEXT(50) COLLATE NOCASE,
  Description TEXT(255) COLLATE NOCASE, ShortName TEXT(10) COLLATE NOCASE, IntervalTypeID LONG);
CREATE TABLE SessionOrigin (SessionOriginID LONG NOT NULL PRIMARY KEY, Description TEXT(50) COLLATE NOCASE,
  Title TEXT(50) COLLATE NOCASE);
CREATE TABLE Unit (UnitID LONG NOT NULL PRIMARY KEY, Description TEXT(20) COLLATE NOCASE);
CREATE TABLE BoatType (BoatTypeID LONG NOT NULL PRIMARY KEY, Name TEXT(50) COLLATE NOCASE, Title TEXT(50) COLLATE NOCASE,
  Description TEXT(255) COLLATE NOCASE);
CREATE TABLE PaceType (PaceTypeID LONG NOT NULL PRIMARY KEY, Description TEXT(50) COLLATE NOCASE);
CREATE TABLE EventType (EventTypeID LONG NOT NULL PRIMARY KEY, Description TEXT(50) COLLATE NOCASE);
