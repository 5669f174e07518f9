-- Lookup rows that the code refers to by id (modInit's enumerations, PaceBoat.BoatType,
-- UserSettings.SettingType, the custom session studio's session types).

-- IntervalTypeID (clsSessionA.IntervalType): 1 one piece, split as the rower chose, can be raced;
-- 2 a row of several segments (intervals, test steps), saved one split per segment.
INSERT INTO SessionType (SessionTypeID, Name, Title, Description, ShortName, IntervalTypeID) VALUES
 (0, 'Continuous', 'Continuous', 'One continuous piece', 'CONT', 1),
 (1, 'Fixed Intervals', 'Fixed Intervals', 'Repeated work intervals with rest between them', 'FI', 2),
 (2, 'Variable Intervals', 'Variable Intervals (Stop)', 'Intervals of varying length, stopping to rest', 'VI', 2),
 (3, 'Variable Intervals Easy', 'Variable Intervals (Easy)', 'Intervals of varying length, rowing easy between them', 'VIE', 2),
 (4, 'Variable Intervals None', 'Variable Intervals (No Rest)', 'Intervals of varying length without rest', 'VIN', 2),
 (5, 'Partial Conconi', 'Partial Conconi Test', 'Step test up to the deflection point', 'PCT', 2),
 (6, 'Set Piece', 'Set Piece', 'A standard distance or time', 'SP', 1),
 (7, 'Full Conconi', 'Full Conconi Test', 'Step test to exhaustion', 'FCT', 2),
 (8, 'Just Row', 'Just Row', 'Free rowing', 'JR', 1),
 (9, 'Manual', 'Manual Entry', 'A workout entered by hand', 'MAN', 1),
 (10, 'Imported', 'Imported', 'A workout imported from a file', 'IMP', 1),
 (11, 'Internet Race', 'Internet Race', 'A race rowed online', 'IR', 1),
 (12, 'Fixed Intervals None', 'Fixed Intervals (No Rest)', 'Repeated work intervals without rest', 'FIN', 2);

INSERT INTO SessionOrigin (SessionOriginID, Description, Title) VALUES
 (1, 'Set Piece', 'Set Piece'), (2, 'Training Plan', 'Training Plan'), (3, 'Custom', 'Custom Session'),
 (4, 'Test', 'Test'), (5, 'Just Row', 'Just Row'), (6, 'Manual', 'Manual Entry'), (8, 'Playback', 'Playback'),
 (9, 'Smart Card', 'Smart Card'), (10, 'Internet', 'Internet Race'), (20, 'Demo', 'Demo'), (21, 'Venue', 'Venue Race');

INSERT INTO EventType (EventTypeID, Description) VALUES (1, 'Distance'), (2, 'Time'), (3, 'Just Row');
INSERT INTO Unit (UnitID, Description) VALUES (1, 'm'), (2, 'min');
INSERT INTO PaceType (PaceTypeID, Description) VALUES (1, 'Pace /500m'), (2, 'Watts'), (3, 'Calories /hr');
INSERT INTO BoatType (BoatTypeID, Name, Title, Description) VALUES
 (0, 'Basic', 'Basic', 'One pace for the whole piece'),
 (1, 'Intermediate', 'Intermediate', 'A pace and stroke rate for each split'),
 (2, 'Advanced', 'Advanced', 'Pace, stroke rate and duty cycle for each split');
INSERT INTO TrainingPlanStatus (TrainingPlanStatusID, Description) VALUES (1, 'Active'), (2, 'Completed'), (3, 'Abandoned');

INSERT INTO SettingType (SettingTypeID, Description, DataType, DefaultValue) VALUES
 (1, 'ShowWelcome', 'B', 'True'), (2, 'ShowRowingLogHelp', 'B', 'True'), (3, 'ShowTrainingPlanWelcome', 'B', 'True'),
 (4, 'ShowMedicalWarning', 'B', 'True'), (5, 'ShowSidebar', 'B', 'True'), (50, 'UseSlide', 'B', 'False'),
 (51, 'IncludeWarmUpDown', 'B', 'False'), (52, 'AutoAdvance', 'I', '0'), (53, 'InternetStartDelay', 'I', '0'),
 (54, 'LaneOptionSortOrder', 'S', ''), (55, 'UseOnlineRaceDisplay', 'B', 'True'), (56, 'EverUseSlides', 'B', 'False'),
 (57, 'MainlyRowWithSlides', 'B', 'False');

-- The training plan wizard's lists: sports (factor on training hours), hour bands per week
-- (Period 1) and month (Period 2), the same for each event distance, age and weight classes.
INSERT INTO Sport (SportID, Name, Factor) VALUES (0, 'Rowing', 1), (1, 'Running', 0.8), (2, 'Cycling', 0.6),
 (3, 'Swimming', 0.7), (4, 'Cross-country skiing', 0.9), (5, 'Other', 0.5);
INSERT INTO MaxHoursPer (Period, EventDistance, Minimum, Maximum, Score)
 WITH d(e) AS (VALUES (0),(1),(2),(3),(4),(5)),
      b(p, lo, hi, s) AS (VALUES (1, 0, 1, 0), (1, 1, 3, 1), (1, 3, 5, 2), (1, 5, 8, 3), (1, 8, 1000, 4),
                                 (2, 0, 4, 0), (2, 4, 12, 1), (2, 12, 20, 2), (2, 20, 32, 3), (2, 32, 5000, 4))
 SELECT p, e, lo, hi, s FROM d, b;
INSERT INTO AgeClass (Gender, Minimum, Maximum, Description) VALUES
 ('M', 0, 18, 'Junior'), ('M', 19, 26, 'Open'), ('M', 27, 200, 'Masters'),
 ('F', 0, 18, 'Junior'), ('F', 19, 26, 'Open'), ('F', 27, 200, 'Masters');
INSERT INTO WeightClass (Gender, Minimum, Maximum, Description) VALUES
 ('M', 0, 75, 'Lightweight'), ('M', 75, 1000, 'Heavyweight'), ('F', 0, 61.5, 'Lightweight'), ('F', 61.5, 1000, 'Heavyweight');
