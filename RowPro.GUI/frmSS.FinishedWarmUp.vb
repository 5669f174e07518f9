' Decides what follows a warm-up row once its session has ended. The warm-up's segment results are
' written as splits and the session is disposed. Then either an abort prompt and a fresh Just Row
' follow, or the main session is built and started. FinishedWarmUp reads the shared
' objWarmUpSession and clsSession state and must configure objMainSession (graphic, title,
' messages, playlist) before calling Start; the clsMainSessionEnded callback it registers carries
' control onward when rowing ends. The rest sits in an `#If False` block that is not built,
' holding main-session, warm-down, playback and Internet race handlers that share the same
' prompt-then-Just-Row pattern.
Imports System.Runtime.InteropServices.Marshal
Imports RowPro.OleDb
Imports System.Windows.Forms

Imports ADOX
Imports rpTabControl

Imports System.Drawing.Imaging
Imports Atalasoft.ImgX6Net
Imports Atalasoft.ImgX6Core
Imports Atalasoft.ImgX6Controls
Imports Atalasoft.ImgX6Formats
Imports Microsoft.Win32.Registry
Imports SessionServer
Imports Rowpro.Realtime.Interop
Partial Public Class frmSS

    ''' <summary>
    ''' Expects objWarmUpSession to still hold the ended warm-up whenever clsSession.WarmUp is above
    ''' zero, because its status and playlist are read before DisposeSession releases it. With
    ''' WarmUp at zero or below, a single zeroed split is logged instead, so when blnCanAddToLog is
    ''' set the log gets a warm-up entry either way.
    ''' </summary>
    Sub FinishedWarmUp()
        Dim blnRunMainSession As Boolean = False


        ' Button state changes before any dialog opens, so the main-row and warm-up buttons stay
        ' off while the prompt or the next session is pending.
        frmDisplayMediator.DisableButtons(DisplayMediatorM.ButtonCode.MainRow Or DisplayMediatorM.ButtonCode.WarmUp)
        frmDisplayMediator.EnableButtons(DisplayMediatorM.ButtonCode.MainRowControls Or DisplayMediatorM.ButtonCode.RowerStatistics)

        ' Only a warm-up cancelled by the user skips the main row. Finished and terminated both
        ' leave blnRunMainSession False, so the main row still follows.
        If clsSession.WarmUp > 0 Then
            Select Case objWarmUpSession.GetStatusCode
                Case SessionM.SessionStatusCode.FINISHED
                    blnRunMainSession = False
                Case SessionM.SessionStatusCode.CANCELLED_BY_USER
                    blnRunMainSession = True
                ' USER_TERMINATED, like any status not listed, leaves the flag at its initial
                ' False.
                Case SessionM.SessionStatusCode.USER_TERMINATED
            End Select
            ' Each playlist segment becomes one split row; the leading CreateSplit arguments 0 and
            ' 2 and the trailing 0 are the same for every warm-up segment.
            If blnCanAddToLog Then
                Dim objSegmentResults As Rowpro.Realtime.Interop.SegmentM.SegmentResults
                Dim segmentEnum As IEnumerator
                Dim objPlayList As ArrayList = objWarmUpSession.GetPlaylist
                segmentEnum = objPlayList.GetEnumerator
                While segmentEnum.MoveNext()
                    With CType(segmentEnum.Current, Rowpro.Realtime.Interop.SegmentM)
                        ' Results are fetched with argument 0 and copied field by field into the
                        ' split, in the order CreateSplit takes them.
                        objSegmentResults = .GetResults(0)
                        clsSession.CreateSplit(0, 2, objSegmentResults.Time, objSegmentResults.Distance, _
                                               objSegmentResults.StrokeRate, objSegmentResults.Pace, objSegmentResults.HeartRate, _
                                               objSegmentResults.Calories, objSegmentResults.Watts, 0)
                    End With
                End While
            End If
        Else
            ' With no warm-up configured, a split with the same leading arguments and every
            ' measurement zero is still recorded.
            If blnCanAddToLog Then
                clsSession.CreateSplit(0, 2, 0, 0, 0, 0, 0, 0, _
                                  0, 0)
            End If
        End If

        ' The warm-up session is disposed before either branch runs, so nothing below may use
        ' objWarmUpSession again.
        DisposeSession(objWarmUpSession)
        If blnRunMainSession Then
            ' The cancelled path shows the abort prompt modally over frmMain, then returns to a
            ' new Just Row behind the graphics loading image.
            frmPrompt.AbortWarmUp()
            frmPrompt.ShowDialog(frmMain)
            frmDisplayMediator.TakeFocus()
            ' DoEvents lets pending paint and focus messages run after the modal prompt closes and
            ' before the loading form appears.
            Application.DoEvents()
            frmLoading.ShowForm(frmLoading.conLoadingImage.Graphics)
            JustRowSession.GetInstance.RunJustRow()
        Else
            ' A new User is loaded for clsSession.UserID. Its Heartrates(80) feeds the Conconi
            ' session, and its SessionDefaults decide whether training details are shown.
            Dim objCurrentUser As New User
            objCurrentUser.SetCurrentUser(clsSession.UserID)
            Dim objField As ArrayList
            Dim fConconiSetup As frmTrainingPlanDayDetails
            Dim c2dGraphic As Rowpro.Realtime.Interop.C2DGraphicM
            Dim c3dGraphic As Rowpro.Realtime.Interop.C3DGraphicM
            ' A Test origin gets a Conconi session with its own graphic. Every other origin gets a
            ' plain SessionM whose graphic type follows the configured resolution.
            Select Case clsSession.Origin
                Case SessionOrigin.Test
                    ' Two separate clsMainSessionEnded instances, both bound to this form, are
                    ' passed along with the start text and whatever Heartrates returns for 80.
                    objMainSession = New Rowpro.Realtime.Interop.ConconiSessionM(New clsMainSessionEnded(Me), New clsMainSessionEnded(Me), "Start your Conconi Test", objCurrentUser.Heartrates(80))
                    objMainSession.SetGraphic(New Rowpro.Realtime.Interop.ConconiGraphicM)
                Case Else
                    objField = New ArrayList
                    objMainSession = New Rowpro.Realtime.Interop.SessionM(New clsMainSessionEnded(Me))
                    ' The resolution check is made twice, and each branch only assigns its own
                    ' graphic variable, so both checks must read the same Config value or SetField
                    ' below would be called on a graphic that was never set.
                    If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Res2D Then
                        c2dGraphic = clsSession.Get2DGraphic(False)
                        objMainSession.SetGraphic(c2dGraphic)
                    Else
                        c3dGraphic = clsSession.Get3DGraphic
                        objMainSession.SetGraphic(c3dGraphic)
                    End If
                    ' The field array is requested with argument 4 and handed to whichever graphic
                    ' was built above.
                    objField = clsSession.Field.GetFieldArray(4)
                    If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Res2D Then
                        c2dGraphic.SetField(objField)
                        ' HRMType 0, 1 and 2 map to belt, watch and off; any other value leaves
                        ' the graphic's heart-rate mode as it was.
                        Select Case clsUser.SessionDefaults.HRMType
                            Case 0 : c2dGraphic.SetHeartRateDisplayMode(Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.HR_BELT)
                            Case 1 : c2dGraphic.SetHeartRateDisplayMode(Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.HR_WATCH)
                            Case 2 : c2dGraphic.SetHeartRateDisplayMode(Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.HR_OFF)
                        End Select
                    Else
                        c3dGraphic.SetField(objField)
                        Select Case clsUser.SessionDefaults.HRMType
                            Case 0 : c3dGraphic.SetHeartRateDisplayMode(Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.HR_BELT)
                            Case 1 : c3dGraphic.SetHeartRateDisplayMode(Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.HR_WATCH)
                            Case 2 : c3dGraphic.SetHeartRateDisplayMode(Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.HR_OFF)
                        End Select
                    End If
            End Select
            ' Title, start message, finish message, playlist and countdown are all set before
            ' Start, which runs last.
            objMainSession.SetTitle(clsSession.OriginTitle)
            ' Workout starts take a message from GlobalStrings built around the origin title;
            ' every other start type gets the space-bar countdown wording.
            If clsSession.StartType = clsSessionA.conStartType.Workout Then
                objMainSession.SetStartMessage(GlobalStrings.GetInstance.StartMessage(clsSession.OriginTitle))
            Else
                objMainSession.SetStartMessage("Press the Space Bar to start your race countdown for your " & clsSession.OriginTitle)
            End If

            objMainSession.SetFinishMessage("")
            ' The main row's playlist is built here, after the warm-up's playlist has already been
            ' logged and released.
            objMainSession.SetPlaylist(CreateSessionPlayList)
            ' Only a race start gets a countdown of 5. Workout starts use the start message
            ' instead.
            If clsSession.StartType = clsSessionA.conStartType.Race Then
                objMainSession.SetStartCountDown(conDefaultRaceCountdown)
            End If
            ' The warm-up length is copied onto frmPrompt before either dialog below opens.
            frmPrompt.WarmUp = clsSession.WarmUp

            ' When the session belongs to a training plan and the user's defaults ask for training
            ' details, the day's details dialog replaces the start prompt; otherwise frmPrompt
            ' announces the main row. Both paths then fall through to Start.
            If clsSession.GetTrainingPlanID > 0 AndAlso objCurrentUser.SessionDefaults.ShowTrainingDetails Then
                fConconiSetup = New frmTrainingPlanDayDetails
                ' This ShowDialog overload takes the plan ID, the session day and False, and
                ' blocks until the details form closes; the form is disposed right afterwards.
                fConconiSetup.ShowDialog(clsSession.GetTrainingPlanID, clsSession.GetTrainingPlanSessionDay, False)
                frmDisplayMediator.TakeFocus()
                Application.DoEvents()
                fConconiSetup.Dispose()
            Else
                frmPrompt.StartMainRow()
                frmPrompt.ShowDialog(frmMain)
                frmDisplayMediator.TakeFocus()
                Application.DoEvents()
            End If
            ' Start is reached only on the non-cancelled path, and only after the blocking dialog
            ' has returned.
            objMainSession.Start()
        End If

    End Sub

    ' The rest of this file repeats frmSS.SessionRuns.vb and frmSS.Races.vb, which are built; only FinishedWarmUp is taken from here.
#If False Then
    ''' <summary>
    ''' Mirrors FinishedWarmUp for the main row. blnAbortSession starts True, so every status except
    ''' scsComplete, including scsAborted and unlisted codes, is treated as an abort. Only a
    ''' complete row reaches the warm-down and the save-strokes choice.
    ''' </summary>
    Sub FinishedMainSession()
        Dim blnAbortSession As Boolean = True
        Dim blnSaveStrokes As Boolean = False
        Try

            frmDisplayMediator.SetChallengeMode(False)
            frmDisplayMediator.DisableButtons(DisplayMediatorM.ButtonCode.MainRow Or DisplayMediatorM.ButtonCode.WarmUp)
            frmDisplayMediator.EnableButtons(DisplayMediatorM.ButtonCode.MainRowControls Or DisplayMediatorM.ButtonCode.RowerStatistics)
            Select Case objMainSession.GetStatusCode
                Case SessionM.SessionStatusCode.scsComplete
                    blnAbortSession = False
                Case SessionM.SessionStatusCode.scsDeleted
                    blnAbortSession = True
                Case SessionM.SessionStatusCode.scsAborted
            End Select

            ' A complete row with a positive WarmDown has its warm-down prepared before the prompt
            ' appears.
            If Not blnAbortSession AndAlso clsSession.WarmDown > 0 Then
                clsSession.SetUpWarmDown(objWarmDownSession, Me, clsSession.WarmDown, "Warm Down")
            End If

            If blnAbortSession Then
                ' Internet rows get their own abort wording; either prompt is then shown modally
                ' over frmDisplayMediator.
                If clsSession.SessionOrigin = clsSession.clsSessionOrigin.Internet Then
                    frmPrompt.AbortInternetSession()
                Else
                    frmPrompt.AbortMainRow()
                End If
                frmPrompt.ShowDialog(frmDisplayMediator)
                frmDisplayMediator.TakeFocus()
                Application.DoEvents()
                frmLoading.ShowForm(frmLoading.conLoadingImage.Graphics)
            Else
                Application.DoEvents()
                ' StartWarmDown receives True only for a non-interval row whose UserID is above
                ' zero. In that case the save-strokes checkbox follows blnCanAddToLog; for UserID
                ' zero or below it is hidden, and interval rows leave it unchanged.
                If clsSession.IntervalType <> SessionM.IntervalTypeCode.NonInterval Then
                    frmPrompt.StartWarmDown(False)
                Else
                    If clsSession.UserID > 0 Then
                        frmPrompt.StartWarmDown(True)
                        If Not blnCanAddToLog Then
                            frmPrompt.lblPrompt.Text = "You will not be able to save this row to your rowing log as you already have the maximum allowable entries in your log. Click OK or press Enter to continue."
                        End If
                        frmPrompt.chkSaveStrokes.Visible = blnCanAddToLog
                    Else
                        frmPrompt.StartWarmDown(False)
                        frmPrompt.chkSaveStrokes.Visible = False
                    End If
                End If
                If clsSession.SessionOrigin = clsSession.clsSessionOrigin.Internet Then
                    frmPrompt.FinishedInternetSession()
                End If
                frmPrompt.ShowDialog(frmDisplayMediator)
                frmDisplayMediator.TakeFocus()
                Application.DoEvents()
                ' The checkbox is read only after the dialog closes; on the abort path
                ' blnSaveStrokes stays False.
                blnSaveStrokes = frmPrompt.chkSaveStrokes.Checked
            End If

            ' SaveRow runs on both paths and must come before DisposeSession, since it is given
            ' objMainSession.
            clsSession.SaveRow(blnCanAddToLog, blnSaveStrokes, objMainSession)

            DisposeSession(objMainSession)

            ' Aborted rows and Internet rows go straight back to a Just Row. Other rows run the
            ' warm-down when WarmDown is positive, or finish directly through FinishedWarmDown.
            If (blnAbortSession Or clsSession.SessionOrigin = clsSession.clsSessionOrigin.Internet) Then
                clsJustRowSession.RunJustRow()
            Else
                If clsSession.WarmDown > 0 Then
                    clsSession.SetUpWarmDown(objWarmDownSession, Me, clsSession.WarmDown, "Warm Down")
                    clsSession.RunWarmDown()
                Else
                    FinishedWarmDown()
                End If
            End If
        Catch ex As Exception
            ' Any exception in the sequence is reported under this tag, and the remaining steps,
            ' including the return to a Just Row, are skipped.
            DisplayError("SessionSetup:FinishedMainSession", ex, True)
        End Try

    End Sub


    ''' <summary>
    ''' Counts the stroke list in one pass, rewinds the same enumerator, and sums each stroke's
    ''' HeartRate in a second pass. It then writes the rounded mean for the current RowID and the
    ''' given StrokeID through its own connection.
    ''' </summary>
    Private Sub UpdateAverageHR(ByVal objSegmentResults As Rowpro.Realtime.Interop.SegmentM.SegmentResults, ByVal StrokeID As Integer)
        Dim intTotal, intCount As Integer
        Dim objConn As New OleDbConnection(DBConnectionString)
        Dim objComm As OleDbCommand
        Dim strokeEnum As IEnumerator
        objConn.Open()
        objComm = New OleDbCommand(db.sqlUpdateAverageHR, objConn)
        strokeEnum = objSegmentResults.StrokeList.GetEnumerator
        While strokeEnum.MoveNext
            intCount += 1
        End While
        strokeEnum.Reset()
        While strokeEnum.MoveNext
            ' DoEvents per stroke lets the UI keep handling messages while a long stroke list is
            ' summed.
            Application.DoEvents()
            intTotal += CType(strokeEnum.Current, Rowpro.Realtime.Interop.SegmentM.SegmentStroke).HeartRate()
        End While

        objComm.Parameters.Clear()
        ' "/" is floating division and CInt rounds half to even: strokes at 140 and 141 give
        ' 140.5, which is stored as 140. An empty stroke list stores 0.
        objComm.Parameters.Add("@AverageHR", OleDbType.Double).Value = CInt(intTotal / Math.Max(intCount, 1))
        ' Parameters are added in the order of the query's placeholders, because OleDb binds them
        ' by position, not by name.
        objComm.Parameters.Add("@RowID", OleDbType.Numeric).Value = clsSession.RowID
        objComm.Parameters.Add("@StrokeID", OleDbType.Numeric).Value = StrokeID
        db.ExecuteNonQuery(objComm)
        objComm.Dispose()
        objConn.Dispose()


    End Sub

    ''' <summary>
    ''' Uses the same logging shape as the warm-up, with leading split arguments -1 and 3, and
    ''' GetResults is called without an argument. Only a deleted status selects the abort prompt;
    ''' complete, aborted and other statuses select the finished prompt. Every path ends in a Just
    ''' Row.
    ''' </summary>
    Sub FinishedWarmDown()
        Dim blnRunWarmDown As Boolean = False
        frmDisplayMediator.DisableButtons(DisplayMediatorM.ButtonCode.MainRow Or DisplayMediatorM.ButtonCode.WarmUp)
        frmDisplayMediator.EnableButtons(DisplayMediatorM.ButtonCode.MainRowControls Or DisplayMediatorM.ButtonCode.RowerStatistics)
        If clsSession.WarmDown > 0 Then
            Select Case objWarmDownSession.GetStatusCode
                Case SessionM.SessionStatusCode.scsComplete
                    blnRunWarmDown = False
                Case SessionM.SessionStatusCode.scsDeleted
                    blnRunWarmDown = True
                Case SessionM.SessionStatusCode.scsAborted
            End Select
            If blnCanAddToLog Then
                Dim objSegmentResults As Rowpro.Realtime.Interop.SegmentM.SegmentResults
                Dim segmentEnum As IEnumerator
                Dim objPlayList As ArrayList = objWarmDownSession.GetPlaylist
                segmentEnum = objPlayList.GetEnumerator
                While segmentEnum.MoveNext()
                    With CType(segmentEnum.Current, Rowpro.Realtime.Interop.SegmentM)
                        objSegmentResults = .GetResults
                        clsSession.CreateSplit(-1, 3, objSegmentResults.Time, objSegmentResults.Distance, _
                                               objSegmentResults.StrokeRate, objSegmentResults.Pace, objSegmentResults.HeartRate, _
                                               objSegmentResults.Calories, objSegmentResults.Watts, 0)

                    End With
                End While
            End If
        Else
            If blnCanAddToLog Then
                clsSession.CreateSplit(-1, 3, 0, 0, 0, 0, 0, 0, _
                                  0, 0)
            End If
        End If
        ' The warm-down session is disposed after its results are logged and before any prompt is
        ' shown.
        DisposeSession(objWarmDownSession)
        If blnRunWarmDown Then
            frmPrompt.AbortWarmDown()
        Else
            frmPrompt.WarmDown = clsSession.WarmDown
            frmPrompt.FinishedSession()
        End If
        ' A full log overrides whichever prompt text was chosen above.
        If Not blnCanAddToLog Then
            frmPrompt.lblPrompt.Text = "You will not be able to save this row to your rowing log as you already have the maximum allowable entries in your log. Click OK or press Enter to continue."
        End If
        frmPrompt.ShowDialog(frmDisplayMediator)
        frmDisplayMediator.TakeFocus()
        Application.DoEvents()
        frmLoading.ShowForm(frmLoading.conLoadingImage.Graphics)
        clsJustRowSession.RunJustRow()
    End Sub

    ''' <summary>
    ''' Builds a session ended by clsPlaybackEnded, using a field taken without an argument, no
    ''' heart-rate mode setting and a Play-button start message. The cursor is reset to the default
    ''' just before Start.
    ''' </summary>
    Private Sub RunPlayback()
        frmLoading.ShowForm(frmLoading.conLoadingImage.Playback)
        Dim c2DGraphic As Rowpro.Realtime.Interop.C2DGraphicM
        Dim c3DGraphic As Rowpro.Realtime.Interop.C3DGraphicM
        Dim objField As New ArrayList
        objMainSession = New Rowpro.Realtime.Interop.SessionM(New clsPlaybackEnded(Me))
        If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Res2D Then
            c2DGraphic = clsSession.Get2DGraphic(False)
            objMainSession.SetGraphic(c2DGraphic)
        Else
            c3DGraphic = clsSession.Get3DGraphic
            objMainSession.SetGraphic(c3DGraphic)
        End If
        objField = clsSession.Field.GetFieldArray
        If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Res2D Then
            c2DGraphic.SetField(objField)
        Else
            c3DGraphic.SetField(objField)
        End If
        objMainSession.SetTitle(clsSession.SessionOriginTitle)
        objMainSession.SetStartMessage("Press the Play button below to start your " & clsSession.SessionOriginTitle)
        objMainSession.SetFinishMessage("")
        objMainSession.SetPlaylist(CreateSessionPlayList)
        Cursor.Current = Windows.Forms.Cursors.Default
        objMainSession.Start()

    End Sub
    ''' <summary>
    ''' Disposes the playback session and reshapes frmPrompt into a playback-finished dialog by
    ''' hiding the warm-up, warm-down, save-to-log and details controls. It then clears the prompt
    ''' reference, resets the field and returns to a Just Row.
    ''' </summary>
    Sub FinishedPlayback()
        DisposeSession(objMainSession)
        With frmPrompt
            .Text = "Playback Session"
            .pnlWarmUp.Visible = False
            .pnlWarmDown.Visible = False
            .lblMainRow.Text = "Playback Row"
            .lblMainRowStatus.Text = "Completed"
            .lblPrompt.Visible = True
            .lblPrompt.Text = "Your Playback has finished. Click OK or press ENTER to set up a new Just Row."
            .chkSaveToLog.Visible = False
            .pnlMainRow.BackColor = Color.LightGreen
            .btnSessionDetails.Visible = False
            .ShowDialog(frmDisplayMediator)
            frmDisplayMediator.TakeFocus()
            Application.DoEvents()
        End With

        frmPrompt = Nothing
        frmLoading.ShowForm(frmLoading.conLoadingImage.Graphics)
        ' The field is reset before RunJustRow, so the next row does not start with the playback's
        ' field.
        clsSession.Field.Reset()
        clsJustRowSession.RunJustRow()
    End Sub

    ''' <summary>
    ''' Falls back to a queued Just Row with all buttons re-enabled when there is no chat
    ''' connection, when a quick race cannot be created, or when race assembly does not return OK.
    ''' On OK it builds a graphic whose field lists the checked-in rowers, one race segment and its
    ''' playlist, records the session type and format for the row, and starts the result as
    ''' objMainSession.
    ''' </summary>
    Private Sub RunInternetRow()
        Dim frmRaceAssembly As New frmRaceAssembly
        Try
            Dim objInternetSession As InternetSession
            Dim strQuickRaceStatus As String
            Dim objField As ArrayList
            Dim objInternetSessionCommand As OleDbCommand
            Dim intSplitTime, intSplitCount, intSplitDistance As Integer
            Dim objInternetBoat As InternetBoat
            Dim Rower As InternetRower
            Dim index As Integer
            Dim objSessionData As ArrayList
            Dim playbackSession As Rowpro.Realtime.Interop.SessionM
            Dim segment As Rowpro.Realtime.Interop.SegmentM
            Dim defaultTarget As Rowpro.Realtime.Interop.SegmentM.SegmentTarget
            Dim chats As OleDbConnection
            Dim objErg As Rowpro.Realtime.Interop.ErgM
            Dim objPeerRowerData As Rowpro.Realtime.Interop.PeerM
            StopInternetTimer()
            Cursor.Current = Cursors.Default
            If Chat.Connected Then
                ' An empty string from CreateQuickRace means success; any other text is shown as
                ' the error, and the method exits.
                If btnQuickRace.Tag = RaceType.Quick Then
                    strQuickRaceStatus = lvInternet.CreateQuickRace(txtRaceName.Text, CType(nudDuration.Value, Integer))
                    If strQuickRaceStatus = "" Then
                        clsSession.SessionType = clsSession.clsSessionType.QuickRace
                        clsSession.Format = nudDuration.Value & "m"
                    Else
                        ' failed to create Quick Race
                        MsgBox(strQuickRaceStatus, MsgBoxStyle.Exclamation, "Quick Race Not Created")
                        frmDisplayMediator.EnableButtons(DisplayMediatorM.ButtonCode.All)
                        clsJustRowSession.RunNextJustRow = True
                        clsJustRowSession.RunJustRow()
                        Exit Sub
                    End If
                Else
                    ' Every existing session whose Id matches intSelectedNetSession is selected
                    ' and checked in. If none matches, SessionType keeps its previous value.
                    For Each objInternetSession In lvExistingSessionList
                        If objInternetSession.Id = intSelectedNetSession Then
                            lvInternet.SelectedSession = objInternetSession
                            lvInternet.CheckIn()
                            clsSession.SessionType = clsSession.clsSessionType.ExistingInternetSession
                        End If
                    Next
                End If
            Else
                frmDisplayMediator.EnableButtons(DisplayMediatorM.ButtonCode.All)
                clsJustRowSession.RunNextJustRow = True
                clsJustRowSession.RunJustRow()
                Exit Sub
            End If
            Me.Hide()
            Me.Refresh()
            ' The form is hidden before the assembly dialog so that only the dialog and the
            ' display mediator remain on screen.
            If Not frmRaceAssembly.ShowDialog(lvInternet, frmDisplayMediator) = Windows.Forms.DialogResult.OK Then
                frmRaceAssembly.Dispose()
                lvInternet.Withdraw()
                frmDisplayMediator.EnableButtons(DisplayMediatorM.ButtonCode.All)
                clsJustRowSession.RunNextJustRow = True
                clsJustRowSession.RunJustRow()
            Else

                frmRaceAssembly.Dispose()


                objField = New ArrayList
                playbackSession = New Rowpro.Realtime.Interop.SessionM(New clsMainSessionEnded(Me))
                frmLoading.ShowForm(frmLoading.conLoadingImage.Graphics)
                frmDisplayMediator.DisableButtons(DisplayMediatorM.ButtonCode.All)
                lvInternet.StartSession()

                Dim c2DGraphic As Rowpro.Realtime.Interop.C2DGraphicM
                Dim c3DGraphic As Rowpro.Realtime.Interop.C3DGraphicM
                If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Res2D Then
                    c2DGraphic = clsSession.Get2DGraphic(True)
                    playbackSession.SetGraphic(c2DGraphic)
                Else
                    c3DGraphic = clsSession.Get3DGraphic
                    playbackSession.SetGraphic(c3DGraphic)
                End If
                ' index starts at 8 and drops by one for every rower visited, whether checked in
                ' or not, so only the very first rower can take the local ErgM branch. Example:
                ' three checked-in rowers in one boat get indexes 8, 7 and 6; the first uses ErgM
                ' and the other two use PeerM with split times 1 and 2.
                index = 8
                For Each objInternetBoat In lvInternet.BoatList
                    ' intSplitTime restarts at 0 for each boat and advances only on that boat's
                    ' checked-in rowers.
                    intSplitTime = 0
                    For Each Rower In lvInternet.Item(objInternetBoat)
                        If objInternetBoat.State = boatState.checkedIn Then
                            If index = 8 Then
                                ' intSplitCount takes the boat number of the boat that holds the
                                ' index-8 rower; it stays unset if that rower is not checked in.
                                intSplitCount = objInternetBoat.BoatNo
                                objErg = New Rowpro.Realtime.Interop.ErgM
                                objField.Add(clsSession.GetInternetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetInternetBoatImage(Rower, index), clsUser.Visual.GetInternetOarImage(Rower.RowerVisual.oarEmblem), index, objErg, Rower, objInternetBoat, intSplitTime))
                            Else
                                objPeerRowerData = New Rowpro.Realtime.Interop.PeerM(lvInternet.SerialNo, objInternetBoat.BoatNo, clsUser.Fullname, intSplitTime)
                                objField.Add(clsSession.GetInternetRowerData(clsUser.Visual.GetInternetRowerImage(Rower), clsUser.Visual.GetInternetBoatImage(Rower, index), clsUser.Visual.GetInternetOarImage(Rower.RowerVisual.oarEmblem), index, objPeerRowerData, Rower, objInternetBoat, intSplitTime))
                            End If
                            intSplitTime += 1
                        End If
                        index -= 1
                    Next
                Next
                If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Res2D Then
                    c2DGraphic.SetField(objField)
                    Select Case clsUser.SessionDefaults.HRMType
                        Case HRMType.Wireless : c2DGraphic.SetHeartRateDisplayMode(Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.Bars)
                        Case HRMType.Thumb : c2DGraphic.SetHeartRateDisplayMode(Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.Number)
                        Case HRMType.None : c2DGraphic.SetHeartRateDisplayMode(Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.None)
                    End Select
                Else
                    c3DGraphic.SetField(objField)
                    Select Case clsUser.SessionDefaults.HRMType
                        Case HRMType.Wireless : c3DGraphic.SetHeartRateDisplayMode(Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.Bars)
                        Case HRMType.Thumb : c3DGraphic.SetHeartRateDisplayMode(Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.Number)
                        Case HRMType.None : c3DGraphic.SetHeartRateDisplayMode(Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.None)
                    End Select
                End If
                defaultTarget = New Rowpro.Realtime.Interop.SegmentM.SegmentTarget
                objSessionData = New ArrayList
                defaultTarget = clsSession.Field.GetTargets(True)
                ' The split distance is the duration value divided by the number of splits and
                ' rounded by CInt. For example, 2000 over 4 splits gives 500, and 1000 over 3
                ' gives 333. A split count of zero makes CInt throw, which lands in the Catch
                ' below.
                intSplitDistance = CInt(lvInternet.SelectedSession.Duration.value / nudNumSplits.Value)

                ' Durations in seconds get a time segment and any other unit gets a distance
                ' segment. Both receive the same arguments, including the Boolean `intSplitCount =
                ' 0`.
                If lvInternet.SelectedSession.Duration.unit = SessionServer.UnitType.seconds Then
                    segment = New Rowpro.Realtime.Interop.TimeInternetRaceSegmentM(playbackSession, defaultTarget, lvInternet.SelectedSession.Duration.value, intSplitDistance, intSplitCount = 0, intSplitCount, clsUser.InternetStartDelay, lvInternet.SelectedSession.Name)
                Else
                    segment = New Rowpro.Realtime.Interop.DistanceInternetRaceSegmentM(playbackSession, defaultTarget, lvInternet.SelectedSession.Duration.value, intSplitDistance, intSplitCount = 0, intSplitCount, clsUser.InternetStartDelay, lvInternet.SelectedSession.Name)
                End If
                segment.SetUserData(conSplitType.Active)
                objSessionData.Add(segment)

                With playbackSession
                    .SetTitle("Internet Row")
                    .SetStartMessage(conStartMessage & "Internet Row")
                    .SetFinishMessage("")
                    .SetPlaylist(objSessionData)
                End With
                ' The row's session type and format are written before Start; a DBNull Format is
                ' stored as a single space.
                chats = New OleDbConnection(DBConnectionString)
                chats.Open()
                objInternetSessionCommand = New OleDbCommand(db.sqlUpdateRow, chats)
                With objInternetSessionCommand

                    .Parameters.Clear()
                    .Parameters.Add("@SessionTypeID", OleDbType.Numeric).Value = clsSession.SessionType
                    .Parameters.Add("@Format", OleDbType.VarChar, 50).Value = IIf(IsDBNull(clsSession.Format), " ", clsSession.Format)
                    .Parameters.Add("@RowID", OleDbType.Numeric).Value = clsSession.RowID
                    .ExecuteNonQuery()
                End With
                objInternetSessionCommand.Dispose()
                chats.Dispose()
                ' The fully built session is assigned to the shared objMainSession only just
                ' before Start.
                objMainSession = playbackSession
                objMainSession.Start()
                frmLoading.Hide()
            End If
            Cursor.Current = Cursors.Default
            Application.DoEvents()
        Catch ex As Exception
            ' Any failure withdraws through a new Internet object, hides the loading form and
            ' falls back to a Just Row, as the cancel paths above do.
            Dim objInternet As New Internet
            objInternet.Withdraw()
            frmLoading.Hide()
            DisplayError("RunInternetRow", ex, False)
            frmDisplayMediator.EnableButtons(DisplayMediatorM.ButtonCode.All)
            clsJustRowSession.RunNextJustRow = True
            clsJustRowSession.RunJustRow()
        End Try
    End Sub
    ''' <summary>
    ''' Each timer tick refreshes the list of Internet sessions.
    ''' </summary>
    Private Sub tmrInternet_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrInternet.Tick
        RetrieveInternetSessions()
    End Sub

#Region " Display Internet List "

    ''' <summary>
    ''' Swaps the session list for the alert panel and disables btnRow; ShowSessionList reverses
    ''' each of these changes and also gives the list focus.
    ''' </summary>
    Private Sub ShowMessage(ByVal ConnectionMessage As ConnectionMessage)
        LsvSession.Visible = False
        ctlAlertMessage.ConnectionMessage = ConnectionMessage
        pnlTrainingAlert.BringToFront()
        pnlTrainingAlert.Visible = True
        btnRow.Enabled = False
        Me.Refresh()

    End Sub

    Private Sub ShowSessionList()

        pnlTrainingAlert.Visible = False
        LsvSession.BringToFront()
        LsvSession.Visible = True
        btnRow.Enabled = True
        LsvSession.Select()
        LsvSession.Focus()
        Me.Refresh()
    End Sub

#End Region
#End If
End Class
