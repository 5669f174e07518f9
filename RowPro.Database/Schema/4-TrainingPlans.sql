-- Training plans: training types with their heart-rate (HRBand) and stroke-rate (SRBand) bands,
-- the purposes and focuses the wizard chooses between (frmTrainingPlanWizard: adults 1-11, the
-- short plans 27-34 = focus + 26, the segment plans 35-45 = focus + 34, juniors 12-26; a short plan
-- of focus 9-11 shares its id with a segment plan), and one template per focus and level
-- (adults 1-4 or 1-5, juniors 15-16). A template is a weekly pattern of sessions that grows with
-- the level and from week to week. Time sessions last Duration minutes, distance sessions
-- Duration metres; interval lengths are seconds or metres, rests seconds. MesoCycle and MentalFocus
-- hold one letter per week (frmTrainingPlanDayDetails): B build or R recovery week, and the mental
-- effort L low, M medium or H hard; three build weeks come before each recovery week.

INSERT INTO TrainingType (TrainingType, ShortName, Description, FocusDescription, Detail, Tip, HRBand, SRBand, Color,
  WarmUpDistance, WarmDownDistance, WarmUpTime, WarmDownTime) VALUES
 ('AR', 'Recovery', 'Active recovery', 'Loosen up and recover', 'Very light, relaxed rowing.', 'Keep the pressure low and the stroke long.', 'AR', 'L', 0xFF80C0FF - 0x100000000, 500, 500, 3, 3),
 ('LS', 'Steady', 'Long steady distance', 'Aerobic base', 'Long, even rowing at a conversational effort.', 'Hold the same split all the way.', 'LS', 'M', 0xFF40C040 - 0x100000000, 1000, 1000, 5, 5),
 ('UT', 'Aerobic', 'Utilisation', 'Aerobic capacity', 'Steady rowing a little above base effort.', 'Breathe in rhythm with the stroke.', 'UT', 'M', 0xFFC0E040 - 0x100000000, 1000, 1000, 5, 5),
 ('AT', 'Threshold', 'Anaerobic threshold', 'Raise the threshold', 'Hard, sustained intervals just below race effort.', 'Build into each interval over the first strokes.', 'AT', 'H', 0xFFFFC000 - 0x100000000, 1500, 1000, 8, 5),
 ('AN', 'Anaerobic', 'Anaerobic intervals', 'Speed and power', 'Short, very hard intervals with full rest.', 'Sharp catches, strong legs.', 'AN', 'R', 0xFFFF8000 - 0x100000000, 2000, 1000, 10, 5),
 ('TT', 'Time Trial', 'Time trial', 'Test your progress', 'A flat-out piece to race or to compare with earlier results.', 'Pace it evenly and sprint the last 250 m.', 'AN', 'R', 0xFFE02020 - 0x100000000, 2000, 1000, 10, 5),
 ('ST', 'Technique', 'Technique and strength', 'Skill and strength', 'Low-rate rowing with the focus on technique.', 'Count one on the drive, two on the recovery.', 'LS', 'L', 0xFFB080FF - 0x100000000, 500, 500, 3, 3);

INSERT INTO HRCues (HRBand, Cue) VALUES
 ('AR', 'Easy: you can talk in full sentences.'), ('LS', 'Steady: you can talk in short sentences.'),
 ('UT', 'Moderate: you can say a few words at a time.'), ('AT', 'Hard: talking is difficult.'),
 ('AN', 'Very hard: no talking at all.');

INSERT INTO TrainingPurpose (TrainingPurposeID, Description, ShortDesc) VALUES
 (1, 'Weight Control', 'Weight Control'), (2, 'Fitness', 'Fitness'), (3, 'Distance Training', 'Training'), (4, 'Junior', 'Junior');
INSERT INTO TrainingPurposeType (TrainingPurposeID, TrainingType, "Order") VALUES
 (1, 'AR', 1), (1, 'LS', 2), (1, 'UT', 3), (1, 'ST', 4),
 (2, 'AR', 1), (2, 'LS', 2), (2, 'UT', 3), (2, 'AT', 4), (2, 'ST', 5),
 (3, 'AR', 1), (3, 'LS', 2), (3, 'UT', 3), (3, 'AT', 4), (3, 'AN', 5), (3, 'TT', 6), (3, 'ST', 7),
 (4, 'AR', 1), (4, 'LS', 2), (4, 'UT', 3), (4, 'ST', 4), (4, 'TT', 5);

INSERT INTO TrainingFocus (TrainingFocusID, TrainingPurposeID, Description)
 WITH RECURSIVE f(id) AS (VALUES (1) UNION ALL SELECT id + 1 FROM f WHERE id < 45)
 SELECT id, CASE WHEN id BETWEEN 12 AND 26 THEN 4
                 WHEN id - (CASE WHEN id > 34 THEN 34 WHEN id > 26 THEN 26 ELSE 0 END) <= 3 THEN 1
                 WHEN id - (CASE WHEN id > 34 THEN 34 WHEN id > 26 THEN 26 ELSE 0 END) <= 5 THEN 2 ELSE 3 END,
        CASE id - (CASE WHEN id > 34 THEN 34 WHEN id > 26 THEN 26 ELSE 0 END)
          WHEN 1 THEN 'Weight maintenance' WHEN 2 THEN 'Weight loss' WHEN 3 THEN 'Weight loss (extended)'
          WHEN 4 THEN 'Tone up' WHEN 5 THEN 'Cardio fitness' WHEN 6 THEN 'Short distance (500m, 1000m)'
          WHEN 7 THEN 'Medium distance (2000m)' WHEN 8 THEN 'Medium long distance (5000m, 6000m)'
          WHEN 9 THEN 'Long distance (30 min)' WHEN 10 THEN 'Very long distance (10,000m, 60 min, half marathon)'
          WHEN 11 THEN 'Marathon' ELSE 'Junior plan' END
          || CASE WHEN id > 34 THEN ' (segments)' WHEN id > 26 THEN ' (short)' ELSE '' END
 FROM f;

-- Stroke-rate bands for every focus: L low, M moderate, H high, R race.
INSERT INTO SRBand (SRBand, TrainingFocusID, SRLower, SRUpper)
 SELECT b.band, f.TrainingFocusID, b.lo, b.hi FROM TrainingFocus f,
  (SELECT 'L' AS band, 16 AS lo, 18 AS hi UNION ALL SELECT 'M', 18, 22 UNION ALL SELECT 'H', 24, 28 UNION ALL SELECT 'R', 28, 34) b;

-- Weekly pattern per purpose: weekday (1 = the start day), type, event (1 distance, 2 time),
-- base duration, interval repeats, interval length and rest.
CREATE TEMP TABLE Pattern (Purpose LONG, WeekDay LONG, TrainingType TEXT, EventTypeID LONG, Duration LONG,
  Reps LONG, IntervalDuration LONG, IntervalRest LONG, Description TEXT);
INSERT INTO Pattern VALUES
 (1, 1, 'LS', 2, 20, 0, 0, 0, 'Steady row'), (1, 3, 'UT', 2, 15, 0, 0, 0, 'Aerobic row'),
 (1, 5, 'LS', 2, 25, 0, 0, 0, 'Long steady row'), (1, 6, 'AR', 2, 15, 0, 0, 0, 'Recovery row'),
 (2, 1, 'UT', 2, 20, 0, 0, 0, 'Aerobic row'), (2, 2, 'ST', 2, 15, 0, 0, 0, 'Technique row'),
 (2, 4, 'AT', 2, 20, 4, 180, 120, 'Threshold intervals'), (2, 6, 'LS', 2, 30, 0, 0, 0, 'Long steady row'),
 (3, 1, 'LS', 1, 6000, 0, 0, 0, 'Steady distance'), (3, 2, 'AT', 1, 4000, 4, 1000, 180, 'Threshold intervals'),
 (3, 3, 'AR', 2, 20, 0, 0, 0, 'Recovery row'), (3, 4, 'UT', 2, 30, 0, 0, 0, 'Aerobic row'),
 (3, 5, 'AN', 1, 2000, 8, 250, 90, 'Speed intervals'), (3, 6, 'LS', 1, 8000, 0, 0, 0, 'Long steady distance'),
 (4, 1, 'ST', 2, 15, 0, 0, 0, 'Technique row'), (4, 3, 'LS', 2, 15, 0, 0, 0, 'Steady row'),
 (4, 5, 'UT', 2, 15, 0, 0, 0, 'Aerobic row');

CREATE TEMP TABLE Plan (Focus LONG, Purpose LONG, Level LONG, Weeks LONG);
INSERT INTO Plan
 WITH RECURSIVE f(id) AS (VALUES (1) UNION ALL SELECT id + 1 FROM f WHERE id < 45),
      l(n) AS (VALUES (1) UNION ALL SELECT n + 1 FROM l WHERE n < 16)
 SELECT f.id, tf.TrainingPurposeID, l.n, CASE WHEN tf.TrainingPurposeID = 4 THEN 6 WHEN f.id BETWEEN 27 AND 34 THEN 2 + l.n ELSE 4 + l.n END
 FROM f JOIN TrainingFocus tf ON tf.TrainingFocusID = f.id, l
 WHERE (tf.TrainingPurposeID = 1 AND l.n <= 4) OR (tf.TrainingPurposeID IN (2, 3) AND l.n <= 5)
    OR (tf.TrainingPurposeID = 4 AND l.n IN (15, 16));

INSERT INTO Template (TemplateID, Description, TotalDays, TrainingLevelID, TrainingFocusID, TrainingPeriods, MesoCycle,
  MentalFocus, OptionalDays)
 SELECT p.Focus * 100 + p.Level, tf.Description || ' - level ' || CASE WHEN p.Level > 10 THEN p.Level - 14 ELSE p.Level END,
  p.Weeks * 7, p.Level, p.Focus, p.Weeks || ' weeks', substr('BBBRBBBRBBBRBBBR', 1, p.Weeks),
  substr('MMHLMHHLMHHLMHHL', 1, p.Weeks), '7'
 FROM Plan p JOIN TrainingFocus tf ON tf.TrainingFocusID = p.Focus;

INSERT INTO TemplateSession (TemplateSessionID, TemplateID, "Day", RowDescription, TrainingType, EventTypeID, Duration,
  IntervalReps, IntervalDuration, IntervalRest)
 WITH RECURSIVE w(n) AS (VALUES (0) UNION ALL SELECT n + 1 FROM w WHERE n < 15)
 SELECT (p.Focus * 100 + p.Level) * 1000 + w.n * 7 + pt.WeekDay, p.Focus * 100 + p.Level, w.n * 7 + pt.WeekDay,
  pt.Description,
  CASE WHEN pt.Purpose = 3 AND w.n = p.Weeks - 1 AND pt.WeekDay = 6 THEN 'TT' ELSE pt.TrainingType END,
  pt.EventTypeID,
  CASE WHEN pt.Purpose = 3 AND w.n = p.Weeks - 1 AND pt.WeekDay = 6 THEN 2000
       WHEN pt.EventTypeID = 1 THEN pt.Duration + (CASE WHEN p.Level > 10 THEN 1 ELSE p.Level END - 1) * 500 + w.n * 250
       ELSE pt.Duration + (CASE WHEN p.Level > 10 THEN 1 ELSE p.Level END - 1) * 5 + w.n END,
  pt.Reps + CASE WHEN pt.Reps > 0 THEN w.n / 2 ELSE 0 END, pt.IntervalDuration, pt.IntervalRest
 FROM Plan p JOIN Pattern pt ON pt.Purpose = p.Purpose JOIN w ON w.n < p.Weeks;

DROP TABLE Plan;
DROP TABLE Pattern;
