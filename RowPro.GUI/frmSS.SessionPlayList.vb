' Builds the ordered list of SegmentM objects that a session plays, choosing the shape of the list
' from clsSession.Origin. Set-piece, venue, playback, demo and just-row origins produce one
' segment, and training plans produce either alternating active and recovery pairs or one segment.
' Custom sessions load interval rows from the database and make one segment per row, and test
' sessions make a stepped series from one stored row. The method reads shared form state
' (clsSession, objMainSession, the training plan row at intSelectedIndex and lblSplitValue.Tag)
' and changes none of it except the display's challenge mode. Option Strict Off lets DataRow
' fields and the label's Tag convert implicitly to numbers, strings and Booleans.
Option Strict Off
Option Explicit On 
Imports Rowpro.Realtime.Interop
Partial Public Class frmSS

    ''' <summary>
    ''' Returns a new list of SegmentM objects in play order, chosen by clsSession.Origin. An
    ''' origin not matched below returns an empty list. The caller owns the list.
    ''' </summary>
    Public Function CreateSessionPlayList() As ArrayList
        ' The new instance is replaced at once by GetTargets(False); the set-piece, venue,
        ' training-plan and test branches then share this one Targets variable.
        Dim Targets As SegmentM.SegmentTarget = New SegmentM.SegmentTarget
        Dim objIntervals As ArrayList = New ArrayList
        Dim objSegment, objRest As SegmentM
        ' intIntervalNo starts at zero and is only advanced for custom rest rows, so the first
        ' rest segment gets number 1.
        Dim intRep, intDuration, intIntervalNo As Int32

        ' Only the custom branch turns challenge mode on, so it is cleared first and every other
        ' origin builds with it off.
        frmDisplayMediator.SetChallengeMode(False)
        Targets = clsSession.Field.GetTargets(False)

        Select Case clsSession.Origin
            Case SessionOrigin.SetPiece, SessionOrigin.Venue
                ' Distance events get Distance* segment classes and time events get Time* classes;
                ' each case builds one segment covering clsSession.Duration with the split taken
                ' from lblSplitValue.Tag.
                Select Case clsSession.EventType
                    Case conEventType.Distance
                        ' A Workout start type gives a workout segment; any other start type gives
                        ' a race segment, which takes an extra argument of 5.
                        If clsSession.StartType = clsSessionA.conStartType.Workout Then
                            objSegment = New DistanceWorkoutSegmentM(objMainSession, Targets, clsSession.Duration, lblSplitValue.Tag)
                        Else
                            objSegment = New DistanceRaceSegmentM(objMainSession, Targets, clsSession.Duration, lblSplitValue.Tag, 5)
                        End If

                    Case conEventType.Time
                        If clsSession.StartType = clsSessionA.conStartType.Workout Then
                            objSegment = New TimeWorkoutSegmentM(objMainSession, Targets, clsSession.Duration, lblSplitValue.Tag)
                        Else
                            objSegment = New TimeRaceSegmentM(objMainSession, Targets, clsSession.Duration, lblSplitValue.Tag, 5)
                        End If

                End Select

                ' Set-piece and venue segments are tagged Active but get no SetColor call, unlike
                ' the training plan segments.
                objSegment.SetUserData(conSplitType.Active)
                objIntervals.Add(objSegment)

            Case SessionOrigin.TrainingPlan
                ' With IntervalReps above zero the plan becomes repeated active/recovery pairs;
                ' zero or fewer reps fall to the single-segment branch further down.
                If dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalReps") > 0 Then
                    ' intDuration totals the lengths queued so far, so the final recovery can be
                    ' sized to whatever remains of clsSession.Duration.
                    intDuration = 0
                    Select Case clsSession.EventType
                        Case conEventType.Distance

                            ' Each repetition adds one active and one recovery segment, so 3 reps
                            ' give 6 segments in the order active, rest, active, rest, active,
                            ' rest.
                            For intRep = 1 To dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalReps")
                                'Active interval.

                                clsSession.GetTrainingPlanWorkLevel(Targets, 1)

                                ' By this point Targets has been refilled with work level 1. A
                                ' TrainingType of "ST" gives a race segment; any other type gives
                                ' a workout segment. IntervalDuration is passed as both the length
                                ' and the split, giving one split per interval.
                                If dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("TrainingType") = "ST" Then
                                    objSegment = New DistanceRaceSegmentM(objMainSession, Targets, dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalDuration"), dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalDuration"), 5)
                                Else
                                    objSegment = New DistanceWorkoutSegmentM(objMainSession, Targets, dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalDuration"), dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalDuration"))
                                End If


                                ' Active segments take their colour from the plan row; recovery
                                ' segments get a fixed colour below.
                                objSegment.SetColor(dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("Color"))
                                objSegment.SetUserData(conSplitType.Active)
                                objIntervals.Add(objSegment)

                                intDuration = intDuration + dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalDuration")

                                ' Targets is refilled with work level 0 before the recovery
                                ' segment is built, so the rest uses recovery targets.
                                clsSession.GetTrainingPlanWorkLevel(Targets, 0)

                                ' Every repetition but the last gets an IntervalRest-length
                                ' recovery. The last one gets whatever remains of
                                ' clsSession.Duration. For example, with Duration 5000, 2 reps of
                                ' 2000 and a rest of 500, the total reaches 4500 before the final
                                ' rest, which is 5000 - 4500 = 500. If the plan's own lengths
                                ' reach or pass Duration, that remainder is zero or negative.
                                If intRep < dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalReps") Then
                                    objRest = New DistanceWorkoutSegmentM(objMainSession, Targets, dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalRest"), dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalRest"))
                                    intDuration = intDuration + dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalRest")
                                Else
                                    objRest = New DistanceWorkoutSegmentM(objMainSession, Targets, clsSession.Duration - intDuration, clsSession.Duration - intDuration)
                                    intDuration = intDuration + dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalDuration")
                                End If

                                ' Recovery segments are tagged Recovery and coloured with the ARGB
                                ' value of LightGoldenrodYellow, whatever the plan row's colour.
                                objRest.SetUserData(conSplitType.Recovery)
                                objRest.SetColor(Color.LightGoldenrodYellow.ToArgb)
                                objIntervals.Add(objRest)

                            Next
                        Case conEventType.Time
                            ' This branch mirrors the distance loop with Time* segment classes:
                            ' level 1 targets, an active segment, level 0 targets, then a rest of
                            ' IntervalRest or of the remaining Duration.
                            For intRep = 1 To dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalReps")
                                'Active interval.

                                clsSession.GetTrainingPlanWorkLevel(Targets, 1)

                                ' An "ST" plan gets a timed race segment with the extra argument
                                ' 5; other types get a timed workout segment.
                                If dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("TrainingType") = "ST" Then
                                    objSegment = New TimeRaceSegmentM(objMainSession, Targets, dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalDuration"), dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalDuration"), 5)
                                Else
                                    objSegment = New TimeWorkoutSegmentM(objMainSession, Targets, dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalDuration"), dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalDuration"))
                                End If

                                objSegment.SetColor(dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("Color"))
                                objSegment.SetUserData(conSplitType.Active)
                                objIntervals.Add(objSegment)

                                intDuration = intDuration + dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalDuration")

                                clsSession.GetTrainingPlanWorkLevel(Targets, 0)


                                ' Intermediate reps rest for IntervalRest. The last rep's rest
                                ' gets clsSession.Duration minus what has already been queued.
                                If intRep < dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalReps") Then
                                    objRest = New TimeWorkoutSegmentM(objMainSession, Targets, dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalRest"), dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalRest"))
                                    intDuration = intDuration + dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalRest")
                                Else
                                    objRest = New TimeWorkoutSegmentM(objMainSession, Targets, clsSession.Duration - intDuration, clsSession.Duration - intDuration)
                                    intDuration = intDuration + dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("IntervalDuration")
                                End If

                                objRest.SetUserData(conSplitType.Recovery)
                                objRest.SetColor(Color.LightGoldenrodYellow.ToArgb)
                                objIntervals.Add(objRest)
                            Next
                    End Select
                Else
                    ' A plan without repetitions plays as one level-1 segment over the whole
                    ' Duration, built the same way as a set piece but coloured from the plan row.
                    clsSession.GetTrainingPlanWorkLevel(Targets, 1)
                    Select Case clsSession.EventType
                        Case conEventType.Distance
                            If clsSession.StartType = clsSessionA.conStartType.Workout Then
                                objSegment = New DistanceWorkoutSegmentM(objMainSession, Targets, clsSession.Duration, lblSplitValue.Tag)
                            Else
                                objSegment = New DistanceRaceSegmentM(objMainSession, Targets, clsSession.Duration, lblSplitValue.Tag, 5)
                            End If

                        Case conEventType.Time
                            If clsSession.StartType = clsSessionA.conStartType.Workout Then
                                objSegment = New TimeWorkoutSegmentM(objMainSession, Targets, clsSession.Duration, lblSplitValue.Tag)
                            Else
                                objSegment = New TimeRaceSegmentM(objMainSession, Targets, clsSession.Duration, lblSplitValue.Tag, 5)
                            End If

                    End Select

                    objSegment.SetUserData(conSplitType.Active)
                    objSegment.SetColor(dstTrainingPlan.Tables("Result").Rows(intSelectedIndex)("Color"))
                    objIntervals.Add(objSegment)
                End If

            Case SessionOrigin.Custom
                ' Both queries run on one connection, which is closed and disposed before any
                ' segment is built; everything after comes from the filled DataSet.
                Dim objCon As New OleDb.OleDbConnection(db.DBConnectionString)
                Dim objDataAdapter As New OleDb.OleDbDataAdapter
                Dim objDataSet As New DataSet
                Dim intInterval, intSplit As Int32


                objDataAdapter.SelectCommand = New OleDb.OleDbCommand(db.sqlGetCustomSession, objCon)
                ' OleDb binds parameters by position, not by name, so the order of the Add calls
                ' must match the placeholder order in the SQL text.
                objDataAdapter.SelectCommand.Parameters.Add("SessionID", OleDb.OleDbType.Integer).Value = clsSession.SessionID
                objCon.Open()
                objDataAdapter.Fill(objDataSet, "Session")
                objDataAdapter.SelectCommand = New OleDb.OleDbCommand(db.sqlGetCustomIntervals, objCon)
                objDataAdapter.SelectCommand.Parameters.Add("SessionID", OleDb.OleDbType.Integer).Value = clsSession.SessionID
                ' The intervals query takes SessionID then UserID, in that order.
                objDataAdapter.SelectCommand.Parameters.Add("UserID", OleDb.OleDbType.Integer).Value = clsSession.UserID
                objDataAdapter.Fill(objDataSet, "SessionIntervals")
                objCon.Close()
                objCon.Dispose()
                ' Reads ChallengeMode from the first Session row, so a session ID with no matching
                ' row throws here instead of building a list.
                If objDataSet.Tables("Session").Rows(0)("ChallengeMode") Then frmDisplayMediator.SetChallengeMode(True)
                ' One segment is made per interval row, in the order the query returns them; no
                ' rows give an empty list.
                For intInterval = 0 To objDataSet.Tables("SessionIntervals").Rows.Count - 1
                    ' A fresh targets object per row keeps each segment's targets apart from the
                    ' other rows and from the shared Targets.
                    Dim objTargets As New SegmentM.SegmentTarget

                    clsSession.GetSessionWorkLevel(objTargets, objDataSet.Tables("SessionIntervals").Rows(intInterval)("Level"))

                    ' Only a single-interval session uses the split from lblSplitValue.Tag; with
                    ' several rows each segment gets a split of 0.
                    If objDataSet.Tables("SessionIntervals").Rows.Count = 1 Then
                        intSplit = lblSplitValue.Tag
                    Else
                        intSplit = 0
                    End If


                    ' A Level of 0 marks a rest row and gives a rest segment numbered by counting
                    ' rest rows only. For example, levels 3, 0, 4, 0 number the two rests 1 and 2.
                    If objDataSet.Tables("SessionIntervals").Rows(intInterval)("Level") = 0 Then
                        intIntervalNo = intIntervalNo + 1
                        Select Case clsSession.EventType
                            Case conEventType.Distance
                                objSegment = New DistanceRestSegmentM(objMainSession, objTargets, objDataSet.Tables("SessionIntervals").Rows(intInterval)("Duration"), intIntervalNo)
                            Case conEventType.Time
                                objSegment = New TimeRestSegmentM(objMainSession, objTargets, objDataSet.Tables("SessionIntervals").Rows(intInterval)("Duration"), intIntervalNo)
                        End Select
                    Else
                        ' Non-rest rows follow the same workout/race choice by StartType as the
                        ' set piece, using the row's Duration and the split chosen above.
                        Select Case clsSession.EventType
                            Case conEventType.Distance
                                If clsSession.StartType = clsSessionA.conStartType.Workout Then
                                    objSegment = New DistanceWorkoutSegmentM(objMainSession, objTargets, objDataSet.Tables("SessionIntervals").Rows(intInterval)("Duration"), intSplit)
                                Else
                                    objSegment = New DistanceRaceSegmentM(objMainSession, objTargets, objDataSet.Tables("SessionIntervals").Rows(intInterval)("Duration"), intSplit, 5)
                                End If

                            Case conEventType.Time
                                If clsSession.StartType = clsSessionA.conStartType.Workout Then
                                    objSegment = New TimeWorkoutSegmentM(objMainSession, objTargets, objDataSet.Tables("SessionIntervals").Rows(intInterval)("Duration"), intSplit)
                                Else
                                    objSegment = New TimeRaceSegmentM(objMainSession, objTargets, objDataSet.Tables("SessionIntervals").Rows(intInterval)("Duration"), intSplit, 5)
                                End If
                        End Select
                    End If
                    ' Custom segments take their user data from the row's IntervalType and their
                    ' colour from the row, not from fixed values.
                    objSegment.SetUserData(objDataSet.Tables("SessionIntervals").Rows(intInterval)("IntervalType"))
                    objSegment.SetColor(objDataSet.Tables("SessionIntervals").Rows(intInterval)("Color"))
                    objIntervals.Add(objSegment)
                Next


            Case SessionOrigin.Test

                Dim objCon As New OleDb.OleDbConnection(db.DBConnectionString)
                Dim objDataAdapter As New OleDb.OleDbDataAdapter
                Dim objDataSet As New DataSet
                Dim intInterval As Int32

                ' The join repeats the session's Intervals column on every SessionInterval row;
                ' only row 0 is read below.
                objDataAdapter.SelectCommand = New OleDb.OleDbCommand("SELECT [Session].Intervals, [SessionInterval].* FROM [Session] INNER JOIN [SessionInterval] ON [Session].SessionId = [SessionInterval].SessionId WHERE [Session].SessionId = @SessionID", objCon)
                objDataAdapter.SelectCommand.Parameters.Add("SessionID", OleDb.OleDbType.Integer).Value = clsSession.SessionID
                objCon.Open()
                objDataAdapter.Fill(objDataSet, "SessionIntervals")
                objCon.Close()
                objCon.Dispose()
                ' A session with no interval rows adds nothing to the list.
                If objDataSet.Tables(0).Rows.Count > 0 Then
                    ' The step count comes from the Intervals column, not from the number of rows,
                    ' and every step reuses row 0's Level and Duration.
                    For intInterval = 1 To objDataSet.Tables("SessionIntervals").Rows(0)("Intervals")
                        Dim objTargets As New SegmentM.SegmentTarget

                        With Targets
                            .HeartRateHi = 0
                            .HeartRateLo = 0
                            ' Both pace bounds get the same value from GetTestWorkLevel, indexed
                            ' by the zero-based step (intInterval - 1); heart rate and stroke rate
                            ' bounds are zeroed.
                            .PaceHi = CDbl(clsSession.GetTestWorkLevel(CInt(objDataSet.Tables("SessionIntervals").Rows(0)("Level")), intInterval - 1))
                            .PaceLo = CDbl(clsSession.GetTestWorkLevel(CInt(objDataSet.Tables("SessionIntervals").Rows(0)("Level")), intInterval - 1))
                            .StrokeRateHi = 0
                            .StrokeRateLo = 0
                            .HeartRateText = clsSession.GetHRCues
                        End With
                        ' The second argument rises by 20 per step from 60: step 1 gives 60, step
                        ' 2 gives 80 and step 3 gives 100. Row 0's Duration is passed twice.
                        Dim objStep As SegmentM = New ConconiWorkoutSegmentM(objMainSession, (60 + ((intInterval - 1) * 20)), objDataSet.Tables("SessionIntervals").Rows(0)("Duration"), objDataSet.Tables("SessionIntervals").Rows(0)("Duration"))
                        ' Test steps get the fixed LavenderBlush colour and no SetUserData call,
                        ' unlike segments from the other origins.
                        objStep.SetColor(Color.LavenderBlush.ToArgb)
                        objIntervals.Add(objStep)
                    Next
                End If

            Case SessionOrigin.JustRow
                Dim objCountUpTargets As SegmentM.SegmentTarget
                ' Just-row and playback/demo fetch their targets with GetTargets(True) into their
                ' own variable; the other branches use the False call made at the start.
                objCountUpTargets = clsSession.Field.GetTargets(True)
                ' A single count-up segment, built with a last argument of 0, makes up the whole
                ' just-row list.
                Dim objCountUpSegment As New CountUpSegmentM(objMainSession, objCountUpTargets, 0)
                objCountUpSegment.SetUserData(conSplitType.Active)
                objIntervals.Add(objCountUpSegment)

                
            ' Playback and demo sessions play one playback segment over clsSession.Duration with
            ' the split from lblSplitValue.Tag.
            Case SessionOrigin.Playback, SessionOrigin.Demo
                Dim objTargets As SegmentM.SegmentTarget
                objTargets = clsSession.Field.GetTargets(True)
                Select Case clsSession.EventType
                    Case conEventType.Distance
                        objSegment = New DistancePlaybackSegmentM(objMainSession, objTargets, clsSession.Duration, lblSplitValue.Tag)
                    Case conEventType.Time
                        objSegment = New TimePlaybackSegmentM(objMainSession, objTargets, clsSession.Duration, lblSplitValue.Tag)
                End Select
                objSegment.SetUserData(conSplitType.Active)
                objIntervals.Add(objSegment)

        End Select

        ' Assigning to the function name sets the return value to the list built above, which
        ' stays empty when no case matched.
        CreateSessionPlayList = objIntervals

    End Function
End Class
