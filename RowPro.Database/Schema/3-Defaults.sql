-- The rows a fresh database starts with: the version the code expects, user 0 (the guest, whose
-- rows are the defaults that new users copy), the default work levels, session 1 (the default
-- session and its work-level targets), the set pieces, the tests, pace boat 1 (the default splits)
-- and the demo's pace boats.

INSERT INTO RowProGeneral (DBVersion, NextUserID) VALUES (2205, 1);

-- Colours as signed ARGB integers.
INSERT INTO Visual (VisualID, Hair, Skin, Shirt, Shorts, Boat, Oar) VALUES
 (1, 0xFF5A3825 - 0x100000000, 0xFFE0B48C - 0x100000000, 0xFF1E50B4 - 0x100000000, 0xFF202020 - 0x100000000, 0xFFF0F0F0 - 0x100000000, ''),
 (2, 0xFF3C2814 - 0x100000000, 0xFFD2A078 - 0x100000000, 0xFFC81E1E - 0x100000000, 0xFF202020 - 0x100000000, 0xFFFFD700 - 0x100000000, ''),
 (3, 0xFF3C2814 - 0x100000000, 0xFFE0B48C - 0x100000000, 0xFFE02020 - 0x100000000, 0xFFFFFFFF - 0x100000000, 0xFFE02020 - 0x100000000, ''),
 (4, 0xFF5A3825 - 0x100000000, 0xFFE0B48C - 0x100000000, 0xFF202020 - 0x100000000, 0xFF202020 - 0x100000000, 0xFFFFD700 - 0x100000000, ''),
 (5, 0xFF202020 - 0x100000000, 0xFFD2A078 - 0x100000000, 0xFF202020 - 0x100000000, 0xFF202020 - 0x100000000, 0xFFF0F0F0 - 0x100000000, ''),
 (6, 0xFF5A3825 - 0x100000000, 0xFFE0B48C - 0x100000000, 0xFFE02020 - 0x100000000, 0xFFE02020 - 0x100000000, 0xFFF0F0F0 - 0x100000000, '');

INSERT INTO "User" (UserID, Password, Surname, FirstNames, City, State, Country, Birthday, Gender, Height, HeightUnit,
  Weight, WeightUnit, VisualID, C2Index, Origin)
 VALUES (0, '', '', 'Guest', '', '', '', '1970-01-01 00:00:00', 'M', 70, 'IN', 170, 'LB', 1, '', 0);

-- Times in seconds, distances in metres; SplitType 1 splits by distance. The guest saves no strokes:
-- a guest's session makes no Row (clsSessionA.CreateRow). New users take SaveStrokes' default.
INSERT INTO UserSessionDefaults (UserID, WarmUpTime, WarmDownTime, WarmUpDistance, WarmDownDistance, HRMType, Course,
  SplitNo, SplitDistance, SplitTime, SplitType, UseChecklist, Checklist, ShowTrngDetails, SaveStrokes, DutyCycle)
 VALUES (0, 300, 300, 1000, 1000, 0, '', 4, 500, 120, 1, 0, '', -1, 0, 40);
INSERT INTO UserTrainingPlanDefaults (UserID) VALUES (0);

INSERT INTO WorkLevel (WorkLevelID, UserID, Description, Color) VALUES
 (0, 0, 'Rest', 0xFFAAFFAA - 0x100000000), (1, 0, 'Very Easy', 0xFFE1FF9B - 0x100000000),
 (2, 0, 'Easy', 0xFFFFFFB4 - 0x100000000), (3, 0, 'Steady', 0xFFFFC896 - 0x100000000),
 (4, 0, 'Moderate', 0xFFFFB4D2 - 0x100000000), (5, 0, 'Hard', 0xFFEBB9FF - 0x100000000),
 (6, 0, 'Very Hard', 0xFFD2BEFF - 0x100000000), (7, 0, 'Maximum', 0xFFB9C8FF - 0x100000000);

-- Session 1: pace in seconds per 500 m, HR in beats per minute; level -1 holds the +/- ranges. It
-- has no level 0 (rest): the studio reads a custom session's levels -1, 1..7 by position, filling
-- those the session lacks from session 1 (sqlGetCustomSessionWorkLevels).
-- Intervals is the split length; the interval rows are what a new interval session starts from
-- (4 x 500 m at level 5, 120 s rest).
INSERT INTO "Session" (SessionID, UserID, Name, TypeID, Duration, UnitID, Pace, HR, SPM, PaceTypeID, Intervals, Modified)
 VALUES (1, 0, 'Default', 0, 2000, 1, -1, -1, -1, 1, 500, '2008-01-01 00:00:00');
INSERT INTO SessionInterval (SessionID, IntervalNo, IntervalType, Duration, "Level") VALUES
 (1, 1, 1, 500, 5), (1, 1, 0, 120, 0), (1, 2, 1, 500, 5), (1, 2, 0, 120, 0),
 (1, 3, 1, 500, 5), (1, 3, 0, 120, 0), (1, 4, 1, 500, 5), (1, 4, 0, 120, 0);
INSERT INTO SessionWorkLevel (SessionID, WorkLevelID, Pace, HR, SPM) VALUES
 (1, -1, 5, 5, 2), (1, 1, 165, 120, 18), (1, 2, 155, 130, 20), (1, 3, 145, 140, 22),
 (1, 4, 135, 150, 24), (1, 5, 125, 160, 26), (1, 6, 118, 170, 30), (1, 7, 110, 185, 34);

-- Set pieces (type 6): distances in metres (unit 1), times in seconds (unit 2).
INSERT INTO "Session" (UserID, Name, TypeID, Duration, UnitID, Modified) VALUES
 (0, '500m', 6, 500, 1, '2008-01-01 00:00:00'), (0, '1000m', 6, 1000, 1, '2008-01-01 00:00:00'),
 (0, '2000m', 6, 2000, 1, '2008-01-01 00:00:00'), (0, '5000m', 6, 5000, 1, '2008-01-01 00:00:00'),
 (0, '6000m', 6, 6000, 1, '2008-01-01 00:00:00'), (0, '10000m', 6, 10000, 1, '2008-01-01 00:00:00'),
 (0, 'Half Marathon', 6, 21097, 1, '2008-01-01 00:00:00'), (0, 'Marathon', 6, 42195, 1, '2008-01-01 00:00:00'),
 (0, '1 minute', 6, 60, 2, '2008-01-01 00:00:00'), (0, '4 minutes', 6, 240, 2, '2008-01-01 00:00:00'),
 (0, '30 minutes', 6, 1800, 2, '2008-01-01 00:00:00'), (0, '60 minutes', 6, 3600, 2, '2008-01-01 00:00:00');

-- Set pieces split every quarter of the piece, at most every 500 m or 5 minutes.
UPDATE "Session" SET Intervals = CASE WHEN UnitID = 1 THEN min(500, Duration / 4) ELSE min(300, Duration / 4) END WHERE TypeID = 6;

-- Tests (Partial Conconi 5, Full Conconi 7): level 1's Pace is the starting load in watts,
-- 100 for men under 60 and 60 for everyone else; level -1's Pace is the step per 200 m interval.
INSERT INTO "Session" (UserID, Name, TypeID, Duration, UnitID, Intervals, Modified) VALUES
 (0, 'Partial Conconi Test', 5, 2400, 1, 12, '2008-01-01 00:00:00'),
 (0, 'Partial Conconi Test (Light)', 5, 2400, 1, 12, '2008-01-01 00:00:00'),
 (0, 'Full Conconi Test', 7, 4000, 1, 20, '2008-01-01 00:00:00'),
 (0, 'Full Conconi Test (Light)', 7, 4000, 1, 20, '2008-01-01 00:00:00');
INSERT INTO SessionWorkLevel (SessionID, WorkLevelID, Pace, HR, SPM)
 SELECT SessionID, 1, CASE WHEN Name LIKE '%(Light)' THEN 60 ELSE 100 END, 0, 0 FROM "Session" WHERE TypeID IN (5, 7);
INSERT INTO SessionWorkLevel (SessionID, WorkLevelID, Pace, HR, SPM)
 SELECT SessionID, -1, CASE WHEN Name LIKE '%(Light)' THEN 15 ELSE 25 END, 0, 0 FROM "Session" WHERE TypeID IN (5, 7);
INSERT INTO SessionInterval (SessionID, IntervalNo, IntervalType, Duration, "Level")
 WITH RECURSIVE n(i) AS (VALUES (1) UNION ALL SELECT i + 1 FROM n WHERE i < 20)
 SELECT s.SessionID, n.i, 1, 200, 1 FROM "Session" s, n WHERE s.TypeID IN (5, 7) AND n.i <= s.Intervals;

-- Pace boat 1: the default splits that fill any boat's list up to 20 (pace 2:00 /500m).
INSERT INTO Boat (BoatID, UserID, Name, Type, Duration, UnitID, VisualID, Split, Gender, Modified)
 VALUES (1, 0, 'Default', 0, 2000, 1, 2, 500, 'M', '2008-01-01 00:00:00');
INSERT INTO BoatSplit (BoatID, SplitNo, Pace, SPM, DutyCycle)
 WITH RECURSIVE n(i) AS (VALUES (1) UNION ALL SELECT i + 1 FROM n WHERE i < 20)
 SELECT 1, i, 120, 26, 40 FROM n;

-- The demo's field (clsField.ResetDemo): four 2000 m boats in lanes 1-4, pace and rate per 500 m.
INSERT INTO Boat (BoatID, UserID, Name, Type, Duration, UnitID, VisualID, Split, Gender, Modified) VALUES
 (5, 0, 'X.Muller', 1, 2000, 1, 3, 500, 'M', '2008-01-01 00:00:00'), (8, 0, 'M.Hacker', 1, 2000, 1, 4, 500, 'M', '2008-01-01 00:00:00'),
 (9, 0, 'R.Waddell', 1, 2000, 1, 5, 500, 'M', '2008-01-01 00:00:00'), (10, 0, 'D.Porter', 1, 2000, 1, 6, 500, 'M', '2008-01-01 00:00:00');
INSERT INTO BoatSplit (BoatID, SplitNo, Pace, SPM, DutyCycle) VALUES
 (5, 1, 100, 38, 40), (5, 2, 102.5, 35, 40), (5, 3, 104, 34, 40), (5, 4, 104, 36, 40),
 (8, 1, 101, 37, 40), (8, 2, 103, 35, 40), (8, 3, 103.5, 35, 40), (8, 4, 103.3, 37, 40),
 (9, 1, 101.5, 37, 40), (9, 2, 103, 35, 40), (9, 3, 103, 35, 40), (9, 4, 101.5, 38, 40),
 (10, 1, 101.5, 37, 40), (10, 2, 103.5, 35, 40), (10, 3, 104.5, 34, 40), (10, 4, 104, 35, 40);
