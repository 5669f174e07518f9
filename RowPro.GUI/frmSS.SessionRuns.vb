' Runs the end of each kind of rowing session on the setup form and starts venue, playback and
' online races. A run method builds a SessionM from the field of lanes, a 2D or 3D graphic and a
' playlist, then calls Start. The matching Finished method later reads the session status, saves
' rows and splits when the log allows it, shows frmPrompt, disposes the session and calls CloseSS.
' A finished main row goes on to the warm down, which ends in FinishedWarmDown. The form shares
' objMainSession, objWarmDownSession, clsSession and the graphic stored on RaceServerConnection
' with the check-in and display-mediator handlers.
Option Explicit On

Imports Rowpro.Realtime.Interop
Imports Rowpro.Realtime.Interop.SegmentM
Partial Public Class frmSS
    Inherits RowPro.Controls.Template


#Region "Session Setup: Main Session Manipulation"

    Public Sub FinishedMainSession()
        Dim blnUserQuit As Boolean = False
        Dim blnSaveStrokes As Boolean = False
        Dim blnSaveSplitToRegatta As Boolean = False

        Dim blnFinished As Boolean = True

        Try

            'SET DISPLAY MEDIATOR BACK TO SINGLES MODE
            frmDisplayMediator.SetChallengeMode(DisplayMediatorM.ChallengeModeM.SINGLES_MODE)

            ' Only FINISHED clears blnFinished; CANCELLED_BY_USER, MODEL_ERROR, USER_TERMINATED
            ' and any other status leave it True, which shows the stopped prompt and closes the
            ' screen without a warm down.
            Select Case objMainSession.GetStatusCode
                Case SessionM.SessionStatusCode.CANCELLED_BY_USER
                    blnFinished = True
                Case SessionM.SessionStatusCode.FINISHED
                    blnFinished = False
                Case SessionM.SessionStatusCode.MODEL_ERROR
                Case SessionM.SessionStatusCode.USER_TERMINATED
            End Select

            'CHECK IF WE ARE GOING TO START A WARM DOWN
            If Not blnFinished AndAlso clsSession.WarmDown > 0 Then
                ' A FINISHED row with a warm down set up calls SetUpWarmDown here, before the
                ' prompt is shown, and calls it again just before RunWarmDown further down.
                clsSession.SetUpWarmDown(objWarmDownSession, Me, clsSession.WarmDown, "Warm Down")
            End If

            If blnFinished = True Then

                'SAY GOODBYE AND ASK TO SAVE ROW...

                If clsSession.Origin = SessionOrigin.Internet Then
                    frmPrompt.AbortInternetSession()
                Else
                    frmPrompt.AbortMainRow()
                End If
                ' On this stopped path the prompt's check boxes are never read, so blnSaveStrokes
                ' and blnSaveSplitToRegatta stay False and any row saved below has no strokes and
                ' no regatta split.
                frmPrompt.ShowDialog(frmMain)

                'DISPLAY LOADING SCREEN ... 
                frmLoading.ShowForm(frmLoading.conLoadingImage.Graphics, "")
            Else

                'KEEP GOING ...
                Application.DoEvents()

                'KEEP GOING ...
                If clsSession.IntervalType = conIntervalType.Continuous Then
                    ' The save-strokes check box is offered only when UserID is positive and the
                    ' log has room. Otherwise StartWarmDown(False) is used and the box is hidden.
                    If clsSession.UserID > 0 Then
                        frmPrompt.StartWarmDown(True)

                        If blnCanAddToLog = False Then
                            frmPrompt.lblPrompt.Text = ml_string(1305, "You will not be able to save this row to your rowing log as you already have the maximum allowable entries in your log. Click OK or press Enter to continue.")
                        End If
                        frmPrompt.chkSaveStrokes.Visible = blnCanAddToLog

                    Else
                        frmPrompt.StartWarmDown(False)
                        frmPrompt.chkSaveStrokes.Visible = False
                    End If
                Else
                    frmPrompt.StartWarmDown(False)
                End If

                If clsSession.Origin = SessionOrigin.Internet Then
                    frmPrompt.FinishedInternetSession()
                End If

                frmPrompt.ShowDialog(frmMain)
                ' The prompt's check boxes are read only after ShowDialog returns, so they hold
                ' the user's final choice for the SaveRow call below.
                blnSaveStrokes = frmPrompt.chkSaveStrokes.Checked
                blnSaveSplitToRegatta = frmPrompt.chkSlide.Checked
            End If

            ' The row is saved whenever the log has room, whether the row finished or was stopped.
            ' Only the strokes and regatta flags depend on the prompt.
            If blnCanAddToLog Then

                'CREATE MAIN STROKE LOG
                clsSession.SaveRow(objMainSession, _
                                    0, _
                                    0, _
                                    blnSaveStrokes, _
                                    clsUser.Fullname, _
                                    blnSaveSplitToRegatta
                                )
            End If

            'DISPOSE MAIN SESSION...
            DisposeSession(objMainSession)

            'FINISH ...
            If blnFinished = True Or clsSession.Origin = SessionOrigin.Internet Then
                ' Internet sessions close here even when FINISHED, so they never reach the
                ' warm-down start below.
                CloseSS()
                Exit Sub
            Else
                'START WARM DOWN ...
                If clsSession.WarmDown > 0 Then
                    clsSession.SetUpWarmDown(objWarmDownSession, Me, clsSession.WarmDown, "Warm Down")
                    clsSession.RunWarmDown()
                Else
                    ' With no warm down set, FinishedWarmDown runs at once. It writes a
                    ' zero-filled warm-down split and shows the final prompt.
                    FinishedWarmDown()
                End If
            End If
        Catch ex As Exception
            DisplayError("SessionSetup:FinishedMainSession", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the whole-number mean heart rate of a segment's strokes to the database for the
    ''' current clsSession.RowID and the given StrokeID. An empty stroke list writes nothing.
    ''' </summary>
    Private Sub UpdateAverageHR(ByVal objSegmentResults As SegmentM.SegmentResults, ByVal StrokeID As Integer)

        Dim AverageHR As Integer
        Dim StrokeCount As Integer

        Dim Connection As OleDb.OleDbConnection
        Dim Command As OleDb.OleDbCommand

        Connection = New OleDb.OleDbConnection(db.DBConnectionString)
        Connection.Open()

        Command = New OleDb.OleDbCommand(db.sqlUpdateAverageHR, Connection)

        'SUM THE HEART RATEs AND COUNT STROKEs
        Dim objEnum As IEnumerator = objSegmentResults.StrokeList.GetEnumerator
        ' The list is walked twice with two enumerators: the first pass only counts strokes and
        ' the second sums their heart rates.
        While objEnum.MoveNext
            StrokeCount += 1
        End While
        objEnum = objSegmentResults.StrokeList.GetEnumerator

        While objEnum.MoveNext
            Application.DoEvents()
            AverageHR += CType(objEnum.Current, SegmentM.SegmentStroke).HeartRate

        End While

        Command.Parameters.Clear()
        If StrokeCount > 0 Then
            ' Example: heart rates 120, 130 and 141 sum to 391. Dividing by 3 gives 130.33, and
            ' CInt turns that into 130.
            Command.Parameters.Add("@AverageHR", OleDb.OleDbType.Double).Value = CInt(AverageHR / StrokeCount)
            ' OleDb parameters are bound by position, not by name. They must be added in the order
            ' the placeholders appear in db.sqlUpdateAverageHR.
            Command.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = clsSession.RowID
            Command.Parameters.Add("@StrokeID", OleDb.OleDbType.Numeric).Value = StrokeID
            db.ExecuteNonQuery(Command)
        End If
        Command.Dispose()
        Connection.Dispose()

    End Sub

#End Region

#Region "Session Setup: Warm Down Session Manipulation"

    ''' <summary>
    ''' Records the warm-down result as splits, disposes the warm-down session and shows the last
    ''' prompt before closing the screen. When WarmDown is 0 there is no warm-down session to read,
    ''' and one zero-filled split stands in for it.
    ''' </summary>
    Public Sub FinishedWarmDown()

        Dim blnFinished As Boolean = False

        If clsSession.WarmDown > 0 Then

            ' Here blnFinished defaults to False and only CANCELLED_BY_USER sets it; when WarmDown
            ' is 0 no status is checked, so it stays False and the FinishedSession prompt is shown.
            Select Case objWarmDownSession.GetStatusCode
                Case SessionM.SessionStatusCode.CANCELLED_BY_USER
                    blnFinished = True
                Case SessionM.SessionStatusCode.FINISHED
                    blnFinished = False
                Case SessionM.SessionStatusCode.MODEL_ERROR
                Case SessionM.SessionStatusCode.USER_TERMINATED
            End Select

            If blnCanAddToLog Then
                ' Each segment in the warm-down playlist becomes its own split, using that
                ' segment's GetResults(0) values, in playlist order.
                Dim oAL As ArrayList = objWarmDownSession.GetPlaylist()

                Dim e As IEnumerator
                e = oAL.GetEnumerator()
                While e.MoveNext
                    Dim tempSegment As SegmentM = CType(e.Current, SegmentM)
                    Dim results As SegmentResults = tempSegment.GetResults(0)
                    'CREATE A SPLIT ENTRY
                    clsSession.CreateSplit( _
                                            -1, _
                                            3, _
                                            results.Time, _
                                            results.Distance, _
                                            results.StrokeRate, _
                                            results.Pace, _
                                            results.HeartRate, _
                                            results.Calories, _
                                            results.Watts, _
                                            0)
                End While

            End If

        Else
            ' Even without a warm down, a split with every value set to 0 is written as long as
            ' the log has room.
            If blnCanAddToLog Then
                'CREATE A SPLIT ENTRY
                clsSession.CreateSplit( _
                                        -1, _
                                        3, _
                                        0, _
                                        0, _
                                        0, _
                                        0, _
                                        0, _
                                        0, _
                                        0, _
                                        0)
            End If
        End If

        'DISPOSE WARM DOWN SESSION...
        DisposeSession(objWarmDownSession)

        ' A CANCELLED_BY_USER warm down gets the abort prompt. Every other case, including no warm
        ' down at all, gets the completed-session prompt with the warm-down length filled in.
        If blnFinished = True Then
            frmPrompt.AbortWarmDown()
        Else
            ' GIVE ALL DETAILS ...
            frmPrompt.WarmDown = clsSession.WarmDown
            frmPrompt.FinishedSession()
        End If

        'CHECK IF A SESSION WAS INITIALISED (in which case we will have a RowID in the database)
        If db.GetInteger("SELECT COUNT(*) FROM [Row] WHERE RowID = " & clsSession.RowID) = 0 Then
            ' When no Row record exists for clsSession.RowID, the prompt text is replaced and the
            ' session-details button is hidden, because there is no report to open.
            frmPrompt.lblPrompt.Text = ml_string(1306, "You have completed your rowing Session.  As this session could not be saved to your log, there is no Session Report available.")
            frmPrompt.btnSessionDetails.Visible = False
        End If

        ' This check comes after the RowID check, so when both apply the full-log message is the
        ' text that is finally shown.
        If blnCanAddToLog = False Then
            frmPrompt.lblPrompt.Text = ml_string(1305, "You will not be able to save this row to your rowing log as you already have the maximum allowable entries in your log. Click OK or press Enter to continue.")
        End If

        'WAIT FOR CLICK ...
        frmPrompt.ShowDialog(frmMain)

        'DISPLAY LOADING SCREEN ... AND FADE
        frmLoading.ShowForm(frmLoading.conLoadingImage.Graphics, "")

        'CLOSE ...
        CloseSS()

    End Sub

#End Region

#Region "Session Setup: Venue Race"


    ''' <summary>
    ''' Builds a venue race from objVenueRace: one lane per boat, a graphic, the playlist and a
    ''' start message, then starts the session. Its end is handled by the clsMultiErgEnded object
    ''' given to SessionM.
    ''' </summary>
    Private Sub RunVenueRace()

        'DISPLAY LOADING SCREEN ... 
        frmLoading.ShowForm(frmLoading.conLoadingImage.Graphics, "")

        clsSession.Field.Reset()
        ' Lane numbers run from 1 to the boat count, and each one is also the key used to fetch
        ' its boat from objVenueRace.Boats.
        For LaneNo As Integer = 1 To objVenueRace.Boats.Count
            Dim objBoat As VenueRaceBoat = CType(objVenueRace.Boats.Item(LaneNo), VenueRaceBoat)
            ' Only a Gender of exactly "M" maps to MALE. Any other value, including an empty one,
            ' maps to FEMALE.
            clsSession.Field.Add(New clsLane_Crew(LaneNo, _
                        objBoat.Name, _
                        CType(IIf(objBoat.Gender = "M", SessionServer.GenderEnum.MALE, SessionServer.GenderEnum.FEMALE), SessionServer.GenderEnum), _
                        objBoat.VisualThemeID, objBoat.ErgList))
        Next LaneNo

        ' This empty list is replaced by GetFieldArray before it is ever used.
        Dim Field As New ArrayList

        clsSession.Format = objVenueRace.Format

        objMainSession = New SessionM(New clsMultiErgEnded(Me))

        'CREATE GRAPHIC ENGINE
        Dim objGraphic As SessionGraphicM
        If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Res2D Then
            objGraphic = clsSession.Get2DGraphic(True)
        Else
            ' The 3D graphic is sized by the erg count chosen in comVRErgs. The 2D graphic takes
            ' no count.
            objGraphic = clsSession.Get3DGraphic(CInt(comVRErgs.SelectedItem), True)
        End If

        Field = clsSession.Field.GetFieldArray(objVenueRace.Boats.Count)

        objMainSession.SetGraphic(objGraphic)
        ' The graphic is stored on the race connection so that the start form and the check-in
        ' handler can use this same graphic later.
        RaceServerConnection.GetInstance().SessionGraphic = objGraphic
        ' The field array is reversed before SetField, so the graphic receives the lanes in the
        ' opposite order to the one GetFieldArray returns.
        Field.Reverse()
        objGraphic.SetField(Field)
        objMainSession.SetTitle(clsSession.OriginTitle)

        objMainSession.SetStartMessage(ml_string(1934, "Press the Start button to start the race countdown for your ") & clsSession.OriginTitle)
        objMainSession.SetFinishMessage("")
        objMainSession.SetPlaylist(CreateSessionPlayList)
        'RESET CURSOR
        Cursor.Current = Cursors.Default
        objMainSession.SetSessionID(0)

        'START SESSION ...
        objMainSession.Start()
    End Sub

    ''' <summary>
    ''' Saves a finished venue race as one race holding a row per boat plus a row per erg, then
    ''' shows the matching prompt, disposes the session, resets the lanes and closes.
    ''' </summary>
    Public Sub FinishedVenueRace()

        Dim blnFinished As Boolean = True
        Select Case objMainSession.GetStatusCode
            Case SessionM.SessionStatusCode.CANCELLED_BY_USER
                blnFinished = True
            Case SessionM.SessionStatusCode.FINISHED
                blnFinished = False
            Case SessionM.SessionStatusCode.MODEL_ERROR
            Case SessionM.SessionStatusCode.USER_TERMINATED
        End Select

        ' Results are written only when the status was FINISHED and Repeats is 1;
        ' otherwise the abort prompt is shown and nothing is saved.
        If blnFinished = False And objVenueRace.Repeats = 1 Then

            'SAVE ROW TO DATABASE ...
            Dim intRaceID As Integer = clsSession.CreateRace(objVenueRace.Description, objVenueRace.Duration)

            ' For each lane, the boat's race row and saved row come first. Then each erg listed in
            ' the lane's ErgNos gets its own race row and saved row, named "Erg No " plus its
            ' number.
            For Each objLaneCrew As clsLane_Crew In clsSession.Field

                ' The boat is looked up by the lane's LaneNumber, the same key RunVenueRace used
                ' when it built the field.
                Dim objVenueRaceBoat As VenueRaceBoat = CType(objVenueRace.Boats.Item(objLaneCrew.LaneNumber), VenueRaceBoat)

                'CREATE A VISUAL
                Dim tmpVisual As New Visual
                tmpVisual.GetVisualFromTheme(objVenueRaceBoat.VisualThemeID)

                'CREATE RES ...
                clsSession.CreateRaceRow(intRaceID,
                                         objVenueRaceBoat.Name,
                                         objVenueRaceBoat.Gender,
                                         tmpVisual,
                                         0)

                'SAVE THE ROW
                clsSession.SaveRow(objMainSession, 0, _
                                   objLaneCrew.LaneNumber, _
                                   True, _
                                   objVenueRaceBoat.Name, _
                                   False)

                'NOW - CREATE RES FOR EACH ERG
                Dim res_rowid As Integer = clsSession.RowID
                ' clsSession.RowID is read right after the boat's SaveRow and kept in res_rowid.
                ' Every erg's CreateRaceRow in this lane then receives that same value, even
                ' though SaveRow runs again for each erg.
                For Each ErgNo As Integer In objLaneCrew.ErgNos
                    'CREATE RES ...
                    clsSession.CreateRaceRow(intRaceID,
                                             "Erg No " & ErgNo,
                                             objVenueRaceBoat.Gender,
                                             tmpVisual,
                                             res_rowid)

                    'SAVE THE ROW
                    clsSession.SaveRow(objMainSession, ErgNo, _
                                       0, _
                                       True, _
                                       "Erg No " & ErgNo, _
                                       False)
                Next ErgNo
            Next

            'SHOW SCREEN SAYING READY TO SAVE ...
            frmPrompt.FinishedVenueRaceSession()
            ' Both venue prompts are shown with no owner, unlike the main-session prompts, which
            ' are owned by frmMain.
            frmPrompt.ShowDialog()
        Else
            frmPrompt.AbortVenueRace()
            frmPrompt.ShowDialog()
        End If

        ' DISPOSE SESSION ...
        DisposeSession(objMainSession)
        frmPrompt = Nothing

        'DISPLAY LOADING SCREEN ... 
        frmLoading.ShowForm(frmLoading.conLoadingImage.Graphics, "")

        'RESET LANE ASSIGNMENTS
        clsSession.Field.ResetMe()

        'RESET SCREENS AND CLOSE
        CloseSS()

    End Sub
#End Region

#Region "Session Setup: Playback Race"
    ''' <summary>
    ''' Starts a playback race over a four-lane field, using the playback loading image and a
    ''' clsPlaybackEnded handler. The sequence otherwise follows RunVenueRace, but without a
    ''' reversed field.
    ''' </summary>
    Private Sub RunPlayback()

        'DISPLAY LOADING SCREEN ... 
        frmLoading.ShowForm(frmLoading.conLoadingImage.Playback, "")

        'GET GRAPHIC ENGINE 
        Dim objGraphic2D As C2DGraphicM
        ' Two typed variables are kept so that SetField is called on the same concrete graphic
        ' object that was passed to SetGraphic.
        Dim objGraphic3D As C3DGraphicM
        Dim Field As New ArrayList

        objMainSession = New SessionM(New clsPlaybackEnded(Me))

        If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Res2D Then
            objGraphic2D = clsSession.Get2DGraphic(False)
            objMainSession.SetGraphic(objGraphic2D)
        Else
            objGraphic3D = clsSession.Get3DGraphic(4, False)
            objMainSession.SetGraphic(objGraphic3D)
        End If

        ' Playback always uses four lanes, which matches the four given to Get3DGraphic above.
        Field = clsSession.Field.GetFieldArray(4)

        If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Res2D Then
            objGraphic2D.SetField(Field)
        Else
            objGraphic3D.SetField(Field)
        End If

        objMainSession.SetTitle(clsSession.OriginTitle)
        objMainSession.SetStartMessage(ml_string(1304, "Press the Play button below to start your ") & clsSession.OriginTitle)
        objMainSession.SetFinishMessage("")
        objMainSession.SetPlaylist(CreateSessionPlayList)

        'RESET CURSOR
        Cursor.Current = Cursors.Default
        objMainSession.SetSessionID(0)

        'START SESSION ...
        objMainSession.Start()

    End Sub
    ''' <summary>
    ''' Ends a playback: the session is disposed and frmPrompt is set up by hand as a completed
    ''' playback. Nothing is saved to the log.
    ''' </summary>
    Public Sub FinishedPlayback()

        ' DISPOSE SESSION ...
        DisposeSession(objMainSession)

        'SHOW SCREEN SAYING READY TO SAVE ...
        With frmPrompt
            .Text = ml_string(1303, "Playback Session")
            .pnlWarmUp.Visible = False
            .pnlWarmDown.Visible = False

            .lblMainRow.Text = ml_string(1302, "Playback Row")
            .lblMainRowStatus.Text = ml_string(851, "Completed")
            .lblPrompt.Visible = True
            .lblPrompt.Text = ml_string(1301, "Your Playback has finished. Click OK or press ENTER to set up a new Just Row.")
            ' Both the save-to-log and slide check boxes are hidden because a playback row is
            ' never saved.
            .chkSaveToLog.Visible = False
            .chkSlide.Visible = False

            .pnlMainRow.BackColor = Color.LightGreen
            .btnSessionDetails.Visible = False
            .ShowDialog()
        End With

        frmPrompt = Nothing

        'DISPLAY LOADING SCREEN ... 
        frmLoading.ShowForm(frmLoading.conLoadingImage.Graphics, "")

        'RESET LANE ASSIGNMENTS
        clsSession.Field.ResetMe()

        'RESET SCREENS AND CLOSE
        CloseSS()

    End Sub
#End Region

#Region "Screen Manipulation and Interpretation"

    ''' <summary>
    ''' Handles loss of the online server connection. It hides the loading screen so the message box
    ''' can be seen, goes offline, withdraws from the race, shows the internet abort prompt and
    ''' closes the screen.
    ''' </summary>
    Private Sub NetServerConnection_LostConnection()
        frmLoading.HideForm()

        'display a message box saying what has happened
        Messaging.MessageBox(ml_string(2002, "Connection Lost"), ml_string(2003, "RowPro has withdrawn you from the Online Rowing session because your connection to the Online Rowing Server was lost."), Messaging.MessageBoxStyle.Exclamation)

        'stop the chat client
        NetServerConnection.SetPresence(NetClientM.ChatPresenceM.OFFLINE)

        'reset the screens
        RaceServerConnection.Withdraw()

        frmPrompt.AbortInternetSession()
        frmPrompt.ShowDialog(frmMain)

        'DISPLAY LOADING SCREEN ...
        frmLoading.ShowForm(frmLoading.conLoadingImage.Graphics, "")

        'CLOSE ...
        CloseSS()
    End Sub 'NetServerConnection_LostConnection

    ''' <summary>
    ''' Shows the check-in form for the context sent by the display mediator. Internet sessions pass
    ''' the server race session, venue sessions pass the erg count from comVRErgs, and all other
    ''' origins pass 4 ergs. Context values not listed here are ignored.
    ''' </summary>
    Private Sub DisplayMediator_OnShowStartForm(ByVal context As RaceClientM.StartFormContext)
        Select Case context
            ' In singles mode the lost-connection handler is removed first, so a later drop in the
            ' server link no longer triggers the withdraw-and-close sequence.
            Case RaceClientM.StartFormContext.SINGLES_MODE

                'remove the event handler for
                RemoveHandler NetServerConnection.LostConnection, AddressOf NetServerConnection_LostConnection
                'could have missed this part
                If Not CheckInForm.GetInstance.Visible Then
                    'enable or disable the other buttons depending on the status of the current row
                    frmMain.EnableNonRowingButtons(False)

                    Select Case clsSession.Origin
                        Case SessionOrigin.Internet
                            CheckInForm.GetInstance().ShowDialog( _
                                RaceServerConnection.GetInstance().RaceSession, _
                                RaceServerConnection.GetInstance().SessionGraphic, _
                                frmCheckIn.FormStatus.Start, Me)
                        Case SessionOrigin.Venue
                            CheckInForm.GetInstance().ShowDialog( _
                                RaceServerConnection.GetInstance().SessionGraphic, _
                                CInt(comVRErgs.SelectedItem.ToString), _
                                frmCheckIn.FormStatus.Start, frmCheckIn.RaceType.VirtualRace, Me)
                        Case Else
                            CheckInForm.GetInstance().ShowDialog( _
                                RaceServerConnection.GetInstance().SessionGraphic, _
                                4, _
                                frmCheckIn.FormStatus.Start, frmCheckIn.RaceType.RaceStart, Me)
                    End Select
                Else
                    ' When the check-in form is already open it is not shown again; only its start
                    ' control is enabled.
                    CheckInForm.GetInstance.EnableStart()
                End If
            ' Championship mode shows the check-in form without checking whether it is already
            ' visible.
            Case RaceClientM.StartFormContext.CHAMPIONSHIP_MODE
                'enable or disable the other buttons depending on the status of the current row
                frmMain.EnableNonRowingButtons(False)
                Select Case clsSession.Origin
                    Case SessionOrigin.Internet
                        CheckInForm.GetInstance().ShowDialog( _
                            RaceServerConnection.GetInstance().RaceSession, _
                            RaceServerConnection.GetInstance().SessionGraphic, _
                            frmCheckIn.FormStatus.Start, Me)
                    Case SessionOrigin.Venue
                        'TO AVOID NULL REFERENCE, PASS GRAPHIC INTO 
                        CheckInForm.GetInstance().ShowDialog( _
                            RaceServerConnection.GetInstance().SessionGraphic, _
                            CInt(comVRErgs.SelectedItem.ToString), _
                            frmCheckIn.FormStatus.Start, frmCheckIn.RaceType.VirtualRace, Me)
                    Case Else
                        CheckInForm.GetInstance().ShowDialog( _
                        RaceServerConnection.GetInstance().SessionGraphic, _
                        4, _
                        frmCheckIn.FormStatus.Start, frmCheckIn.RaceType.RaceStart, Me)
                End Select
            ' When the championship is complete, internet and venue sessions show the check-in
            ' form in Results status.
            Case RaceClientM.StartFormContext.CHAMPIONSHIP_COMPLETE
                'enable or disable the other buttons depending on the status of the current row
                frmMain.EnableNonRowingButtons(False)
                Select Case clsSession.Origin
                    Case SessionOrigin.Internet
                        CheckInForm.GetInstance().ShowDialog(RaceServerConnection.GetInstance().RaceSession, _
                            RaceServerConnection.GetInstance().SessionGraphic, _
                            frmCheckIn.FormStatus.Results, Me)
                    Case SessionOrigin.Venue
                        'TO AVOID NULL REFERENCE, PASS GRAPHIC INTO 
                        CheckInForm.GetInstance().ShowDialog(RaceServerConnection.GetInstance().SessionGraphic, _
                            CInt(comVRErgs.SelectedItem.ToString), _
                            frmCheckIn.FormStatus.Results, frmCheckIn.RaceType.VirtualRace, Me)
                    Case Else
                        ' For other origins no form is shown. The connection is initialised for
                        ' the complete context, the session is ended and the non-rowing buttons
                        ' are enabled again.
                        RaceServerConnection.GetInstance().Initialise(RaceClientM.StartFormContext.CHAMPIONSHIP_COMPLETE)
                        RaceServerConnection.GetInstance().EndSession()
                        'THEY ARE NOT SEEN THE DONE SCREEN, FORCE THE END HERE...
                        'NOW - SHOULD BE PROCESSED BY OnRaceFinished event in Main Form
                        frmMain.EnableNonRowingButtons(True)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' The race clock starts only while the internet option button is checked. Server time events
    ''' at any other moment are ignored.
    ''' </summary>
    Private Sub NetServerConnection_OnServerTime(ByVal Result As Integer, ByRef Time As Date)
        If Me.ubtnInternet.Checked = True Then
            uclRaceClock.StartClock(Time)
        End If
    End Sub

    Private Sub NetServerConnection_CheckInForm_Closed(ByVal CheckInResult As NetServerConnection.CheckInResult)
        Select Case CheckInResult
            ' On RunRace the buttons come back and objMainSession takes the graphic stored on the
            ' race connection, which is the one set by RunRace_Session or RunVenueRace.
            Case NetServerConnection.CheckInResult.RunRace
                frmMain.EnableNonRowingButtons(True)

                'Pass in the object
                objMainSession.SetGraphic(RaceServerConnection.GetInstance().SessionGraphic)
            Case NetServerConnection.CheckInResult.Withdraw
                RaceServerConnection.Withdraw()
            Case NetServerConnection.CheckInResult.Finish
                'if finish it will be handled by raceclient event
        End Select
    End Sub

    ''' <summary>
    ''' Any change to the duration spinner switches the event type to distance and rebuilds the
    ''' splits. The IsNothing check skips all of this while clsSession is not yet set.
    ''' </summary>
    Private Sub nudDuration_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudDuration.ValueChanged
        If Not IsNothing(clsSession) Then
            clsSession.EventType = conEventType.Distance
            clsSession.Duration = CInt(nudDuration.Value)
            SetSplits(False)
        End If
    End Sub

#End Region

#Region "Internet Race Methods"
    ''' <summary>
    ''' Prepares an online race. A quick race is created on the server from the race name and
    ''' spinner value. For an existing race, the boats of the chosen session are entered instead.
    ''' Any failure withdraws from the race, hides the loading screen and shows the error.
    ''' </summary>
    Private Sub RunInternetRow()
        Try
            'DISPLAY LOADING SCREEN
            frmLoading.ShowForm(frmLoading.conLoadingImage.CheckIn, "")
            'stop the countdown

            StopInternetTimer()

            Cursor.Current = Cursors.Default
            'get the type of race
            If clsSession.SessionRaceType = clsSessionA.RaceType.Quick Then
                'quick race so have to set up with correct time/distance
                NetServerConnection.GetInstance().CreateQuickRace(Me.txtRaceName.Text, CInt(nudDuration.Value))

                'SET THE SESSION TYPE TO BE TIME/DIST
                clsSession.SessionType = 11

                'DO NOT set the parent race id - new race

                'Set the format correctly
                clsSession.Format = CStr(nudDuration.Value) & "m"
            Else
                Dim NetSession As com_solvonixwww.InternetSession
                ' Only the entry whose Id equals intSelectedNetSession gets its boats entered.
                ' When no entry matches, nothing else happens.
                For Each NetSession In lvExistingSessionList
                    If NetSession.Id = intSelectedNetSession Then
                        'existing race so have to set up with the values from the server

                        'SET THE SESSION TYPE TO BE TIME/DIST
                        clsSession.SessionType = 11
                        'add the race to the boats
                        NetServerConnection.EnterBoats(NetSession, False)
                    End If
                Next NetSession
            End If

        Catch ex As Exception
            RaceServerConnection.Withdraw()

            frmLoading.HideForm()
            DisplayError("RunInternetRow", ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Builds and starts an online race session from the server's race data and the local
    ''' lane-to-erg assignments, then records the row's session type and format. The race session
    ''' and graphic are stored on the race connection only after Start.
    ''' </summary>
    Public Sub RunRace_Session(ByVal RaceSession As com_solvonixwww.InternetSession, ByVal LocalBoatErgAssignment As Collection)
        'should run the session from the RaceSession passed
        Dim Connection As OleDb.OleDbConnection = Nothing

        Try
            Me.Refresh()
            Dim Field As New ArrayList
            ' This local variable hides the form's field of the same name. The session is built
            ' completely before it is copied into Me.objMainSession further down.
            Dim objMainSession As SessionM
            Dim intNumErgs As Integer
            Dim inti As Integer
            Dim i As Integer
            Dim objBoat As LocalErgLaneAssignment

            Field = New ArrayList
            objMainSession = New SessionM(New clsMainSessionEnded(Me))

            'always create a 2d graphic to display the current form to the volunteer
            'GET GRAPHIC ENGINE
            Dim objGraphic As SessionGraphicM
            ' The 3D graphic is always sized for 16 ergs here, whatever the number of local
            ' assignments.
            intNumErgs = 16
            inti = 1
            If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Res2D Then

                objGraphic = clsSession.Get2DGraphic(True)
            Else
                objGraphic = clsSession.Get3DGraphic(intNumErgs, True)
            End If
            'sets the main session's graphic for the first rower
            objMainSession.SetGraphic(objGraphic)

            ' Each local assignment adds one rower to the field, using the user's visual, its lane
            ' number and an ErgM built from its erg number.
            For Each objBoat In LocalBoatErgAssignment
                Field.Add( _
                    clsSession.GetRowerData( _
                        clsUser.Visual.GetRowerImage, _
                        clsUser.Visual.GetBoatImage(1, objBoat.LaneNo, 0, ""), _
                        clsUser.Visual.GetOarImage(1, 0), _
                        5, _
                        objBoat.LaneNo, _
                        New ErgM(objBoat.ErgNo, -1), _
                        0))
            Next objBoat

            objGraphic.SetField(Field)

            ' An HRMType other than 0, 1 or 2 matches no case, so no heart-rate display mode is
            ' set.
            Select Case clsUser.SessionDefaults.HRMType
                Case 0 'none
                    objGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.DONT_CHANGE)
                Case 1 'simulated
                    objGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.SHOW_SIMULATION)
                Case 2 'real
                    objGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.SHOW_HR_MONITOR)
            End Select

            Dim objTargets As SegmentM.SegmentTarget
            Dim Playlist As New ArrayList

            'GET TARGETS ...
            objTargets = New SegmentM.SegmentTarget
            ' The freshly created SegmentTarget is replaced at once by the field's targets.
            objTargets = clsSession.Field.GetTargets(True)

            clsSession.Duration = RaceSession.Duration.value
            Dim segSplitDuration As Integer
            Dim objSegment As SegmentM
            If RaceSession.Duration.unit = com_solvonixwww.UnitType.seconds Then
                'calculate the split duration (length of one interval)
                segSplitDuration = CInt(RaceSession.Duration.value / nudNumSplits.Value)
                'set the event_type in the database for calculating the score
                clsSession.EventType = conEventType.Time
                ' i is never assigned, so it is 0 and the expression i = 0 passes True. The last
                ' argument is the reverse of the user's UseOnlineRaceDisplay setting.
                objSegment = New TimeInternetRaceSegmentM(objMainSession, objTargets, _
                        CDbl(RaceSession.Duration.value), CDbl(segSplitDuration), i = 0, i, RaceSession.Name, CBool(Not UserSettings.GetInstance.GetSettingValue(clsUser.UserID, UserSettings.SettingType.UseOnlineRaceDisplay)))

            Else
                'calculate the split duration (length of one interval)
                segSplitDuration = CInt(RaceSession.Duration.value / nudNumSplits.Value)
                'set the event_type in the database for calculating the score
                clsSession.EventType = conEventType.Distance
                objSegment = New DistanceInternetRaceSegmentM(objMainSession, _
                    objTargets, _
                    CDbl(RaceSession.Duration.value), _
                    CDbl(segSplitDuration), i = 0, i, RaceSession.Name, CBool(Not UserSettings.GetInstance.GetSettingValue(clsUser.UserID, UserSettings.SettingType.UseOnlineRaceDisplay)))
            End If

            'INDICATE THIS IS A THE ACTIVE SPLIT
            objSegment.SetUserData(conSplitType.Active)
            ' The playlist holds only this one segment, tagged as the active split.
            Playlist.Add(objSegment)

            With objMainSession
                .SetTitle("Online Row")
                .SetStartMessage(GlobalStrings.GetInstance("Online Row"))
                .SetFinishMessage("")
                .SetPlaylist(Playlist)
            End With


            Dim Command As OleDb.OleDbCommand
            Connection = New OleDb.OleDbConnection(db.DBConnectionString)
            Connection.Open()

            'UPDATE THE ROW WITH SESSION AND FORMAT
            Command = New OleDb.OleDbCommand(db.sqlUpdateRow, Connection)
            Command.Parameters.Clear()
            ' These parameters are positional and must follow the placeholder order of
            ' db.sqlUpdateRow.
            Command.Parameters.Add("@SessionTypeID", OleDb.OleDbType.Numeric).Value = clsSession.SessionType
            ' A DBNull Format is written as a single space rather than as a null value.
            Command.Parameters.Add("@Format", OleDb.OleDbType.VarChar, 50).Value = CType(IIf(IsDBNull(clsSession.Format), " ", clsSession.Format), String)
            Command.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = clsSession.RowID
            Command.ExecuteNonQuery()
            Command.Dispose()
            Connection.Dispose()

            'START SESSION ...
            Me.objMainSession = objMainSession

            'Used in "FinishedMainSession"
            Me.objMainSession.SetSessionID(RaceSession.Id)
            ' The session ID is set from the server race ID before Start, and the race
            ' connection's RaceSession and graphic are filled in only after Start returns.
            Me.objMainSession.Start()
            'SET THE VARIABLE IN THE SERVERCONNECTION INSTANCE
            RaceServerConnection.GetInstance().RaceSession = RaceSession
            ' The graphic stored here is the one the check-in handler later passes back to
            ' objMainSession on RunRace.
            RaceServerConnection.GetInstance().SessionGraphic = objGraphic
            'RESET CURSOR
            Cursor.Current = Cursors.Default
            Application.DoEvents()
        Catch ex As Exception
            ' The catch closes the database connection and passes the error on to the caller,
            ' which withdraws, shows the error and closes the screen.
            If Connection IsNot Nothing Then Connection.Dispose()
            Throw
        End Try
    End Sub
#End Region

End Class
