#Region "JustRowSession capture status of default playlist"


''' <summary>
''' Need to use mutex to force shared variables to be synchronised for all threads
''' when running the code in release mode.  The mutex ensures that the shared variables
''' do not work in isolation for each thread.
''' </summary>
''' <remarks></remarks>
Public Class JustRowSession
    ''' <summary>
    ''' Serialises the null check and creation in GetInstance so concurrent callers get the same
    ''' single instance.
    ''' </summary>
    Private Shared _mu As New System.Threading.Mutex
    Private Shared _justrowsession As JustRowSession
    Friend intRowID As Integer
    Private intUserID As Integer
    Private objStartSession As Rowpro.Realtime.Interop.SessionM
    Private blnSaveJustRow As Boolean = False
    Private blnResetVenuePMs As Boolean = False
    Private blnRunNextJustRow As Boolean = True
    Private blnSuppressPrompt As Boolean = False
    Private blnNeedToShowDialog As Boolean = False
    Private blnPMFound As Boolean = False
    ''' <summary>
    ''' Moves NotStarted to Started in RunJustRow, Started to Aborting in AbortJustRow, and to
    ''' Disposed after a normal end in uclJustRowEnded.
    ''' </summary>
    Private objSessionState As State = State.NotStarted
    ''' <summary>
    ''' When False, the next AbortJustRow does nothing except set it back to True, so only one
    ''' abort is skipped.
    ''' </summary>
    Private blnAllowAbort As Boolean = True

    'Sets up singleton object	
    Private Sub New()
        'Ensure singleton class
    End Sub

    ''' <summary>
    ''' Returns the one shared instance and creates it on first use. Callers all read and write
    ''' the same flags through it.
    ''' </summary>
    Public Shared Function GetInstance() As JustRowSession
        ' The release is in Finally so the mutex is freed even if construction throws. The
        ' same thread that waited must release it.
        _mu.WaitOne()
        Try
            If _justrowsession Is Nothing Then
                _justrowsession = New JustRowSession
            End If
        Finally
            _mu.ReleaseMutex()
        End Try
        Return _justrowsession
    End Function

    Public Enum State
        NotStarted = 0
        Started = 1
        Aborting = 2
        Disposed = 3
    End Enum

    Public Property SessionState() As State
        Get
            Return objSessionState
        End Get
        Set(ByVal value As State)
            objSessionState = value
        End Set
    End Property

    Public Property StartSession() As Rowpro.Realtime.Interop.SessionM
        Get
            Return objStartSession
        End Get
        Set(ByVal value As Rowpro.Realtime.Interop.SessionM)
            objStartSession = value
        End Set
    End Property

    Public Property UserID() As Integer
        Get
            Return intUserID
        End Get
        Set(ByVal value As Integer)
            intUserID = value
        End Set
    End Property

    Public Property RowID() As Integer
        Get
            Return intRowID
        End Get
        Set(ByVal value As Integer)
            intRowID = value
        End Set
    End Property

    Public Property PMFound() As Boolean
        Get
            Return blnPMFound
        End Get
        Set(ByVal value As Boolean)
            blnPMFound = value
        End Set
    End Property

    ''' <summary>
    ''' Ensures just rows are not repeatedly restarted again after a new user creation during screen switches.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property RunNextJustRow() As Boolean
        Get
            Return blnRunNextJustRow
        End Get
        Set(ByVal value As Boolean)
            blnRunNextJustRow = value
        End Set
    End Property

    Public Property SaveJustRow() As Boolean
        Get
            Return blnSaveJustRow
        End Get
        Set(ByVal value As Boolean)
            blnSaveJustRow = value
        End Set
    End Property

    Public Property ResetVenuePMs() As Boolean
        Get
            Return blnResetVenuePMs
        End Get
        Set(ByVal value As Boolean)
            blnResetVenuePMs = value
            ' Any assignment, False included, also suppresses the save prompt. The prompt
            ' stays suppressed until uclJustRowEnded clears it after the next normal end.
            blnSuppressPrompt = True 'Avoids the just row save prompt
        End Set
    End Property

    Public Property SuppressPrompt() As Boolean
        Get
            Return blnSuppressPrompt
        End Get
        Set(ByVal value As Boolean)
            blnSuppressPrompt = value
        End Set
    End Property

#Region "JustRow subroutine and helper classes"
    ''' <summary>
    ''' Builds a one-segment playlist and starts it. When the session ends,
    ''' uclJustRowEnded.Execute calls this again, so just rows repeat until RunNextJustRow is
    ''' False at an end.
    ''' </summary>
    Public Sub RunJustRow()
        'Set up the activity manager
        Dim objRowerDataM As New Rowpro.Realtime.Interop.ErgM(0, -1)

        Dim objPlaylist As ArrayList
        Dim objField As ArrayList
        ' The uclJustRowEnded passed here is the command run when this session ends, which
        ' drives the save prompt and the restart.
        Dim objJustRowSession As New Rowpro.Realtime.Interop.SessionM(New uclJustRowEnded)
        Dim objTarget As New Rowpro.Realtime.Interop.SegmentM.SegmentTarget
        Dim objSegmentM As Rowpro.Realtime.Interop.SegmentM
        Dim objGraphic2D As Rowpro.Realtime.Interop.C2DGraphicM
        Dim objGraphic3D As Rowpro.Realtime.Interop.C3DGraphicM
        Dim blnResult As Boolean
        Dim objAssignments As ArrayList
        Dim clsAssignment As clsErgAssignment

        ' Marks the shared session as a just row with no format and no training plan.
        ' CreateRow writes the same origin, event and session type ids.
        clsSession.Origin = SessionOrigin.JustRow
        clsSession.EventType = conEventType.JustRow
        clsSession.Format = ""
        clsSession.SessionType = conSessionType.JustRow
        clsSession.TrainingPlanSessionID = 0
        blnUseBroadcastCameraWork = (Config.UseBroadcastCamerawork <> 0)

        clsSession.CleanUpRowingLog()

        'Reset venue if just returned to an erg playback
        'reinitialise ergs concept of venue
        'set to max as session typically starts with a rosters assigned venue layout
        objAssignments = New ArrayList
        ' Only the first session after a venue reset takes every assignment in the layout;
        ' later sessions take the normal assignments.
        If blnResetVenuePMs Then
            objAssignments = Config.ErgFloorPlan.GetAllAssignments(Config.ActiveRowerLayout)
        Else
            objAssignments = Config.ErgFloorPlan.GetAssignments(Config.ActiveRowerLayout)
        End If

        ' The 2D and 3D branches are the same apart from the graphic type, and the 3D graphic
        ' also gets the assignment count. A change to one branch has to be copied to the
        ' other.
        If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Res2D Then
            objGraphic2D = clsSession.Get2DGraphic(False)
            objJustRowSession.SetGraphic(objGraphic2D)

            'Set Field
            If Config.StartUpMode = frmMain.ErgMode.SingleErg.ToString Then
                objField = New ArrayList
                ' Single-erg mode shows one lane. The lane type is conLaneType.User only when
                ' a user is logged on (UserID > 0); otherwise it is 0.
                objField.Add(clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(IIf((clsUser.UserID > 0), conLaneType.User, 0), 4, 0, ""), clsUser.Visual.GetOarImage(IIf((clsUser.UserID > 0), conLaneType.User, 0), 0), IIf((clsUser.UserID > 0), conLaneType.User, 0), 4, objRowerDataM, 0))
            Else
                For Each clsAssignment In objAssignments
                    ' Every assigned serial number gets its erg number before the field is
                    ' built. The result is stored but never checked.
                    blnResult = Rowpro.Realtime.Interop.DeviceManagerM.Instance().SetErgNumber(clsAssignment.SerialNo, clsAssignment.ErgNo)
                Next
                clsSession.Field.ResetVenue(objAssignments.Count)
                objField = clsSession.Field.GetFieldArray(objAssignments.Count)
                ' The display receives the lanes in the reverse of the order GetFieldArray
                ' returns.
                objField.Reverse()
            End If
            objGraphic2D.SetField(objField)

            Select Case clsUser.SessionDefaults.HRMType
                ' Only HRMType values 0, 1 and 2 set a mode; any other value leaves the
                ' graphic's existing heart rate mode.
                Case 0 : objGraphic2D.SetHeartRateDisplayMode(Rowpro.Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.HRMax)
                Case 1 : objGraphic2D.SetHeartRateDisplayMode(Rowpro.Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.HRPlusMinus)
                Case 2 : objGraphic2D.SetHeartRateDisplayMode(Rowpro.Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.HRPercent)
            End Select
        Else
            objGraphic3D = clsSession.Get3DGraphic(objAssignments.Count, False)
            objJustRowSession.SetGraphic(objGraphic3D)

            'Set Field
            If Config.StartUpMode = frmMain.ErgMode.SingleErg.ToString Then
                objField = New ArrayList
                objField.Add(clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(IIf((clsUser.UserID > 0), conLaneType.User, 0), 4, 0, ""), clsUser.Visual.GetOarImage(IIf((clsUser.UserID > 0), conLaneType.User, 0), 0), IIf((clsUser.UserID > 0), conLaneType.User, 0), 4, objRowerDataM, 0))
            Else
                For Each clsAssignment In objAssignments
                    blnResult = Rowpro.Realtime.Interop.DeviceManagerM.Instance().SetErgNumber(clsAssignment.SerialNo, clsAssignment.ErgNo)
                Next
                clsSession.Field.ResetVenue(objAssignments.Count)
                objField = clsSession.Field.GetFieldArray(objAssignments.Count)
                objField.Reverse()
            End If
            objGraphic3D.SetField(objField)

            Select Case clsUser.SessionDefaults.HRMType
                Case 0 : objGraphic3D.SetHeartRateDisplayMode(Rowpro.Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.HRMax)
                Case 1 : objGraphic3D.SetHeartRateDisplayMode(Rowpro.Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.HRPlusMinus)
                Case 2 : objGraphic3D.SetHeartRateDisplayMode(Rowpro.Realtime.Interop.SessionGraphicM.HeartRateDisplayMode.HRPercent)
            End Select
        End If

        ' All target bounds are zero, so a just row has no stroke rate, pace or heart rate
        ' target.
        objTarget.StrokeRateHi = 0.0
        objTarget.StrokeRateLo = 0.0
        objTarget.PaceHi = 0.0
        objTarget.PaceLo = 0.0
        objTarget.HeartRateHi = 0.0
        objTarget.HeartRateLo = 0.0
        objTarget.HeartRateText = GlobalStrings.GetInstance().NoHRCue
        objPlaylist = New ArrayList

        ' Or evaluates both sides. A venue reset gets a count-up segment even in multi-erg
        ' mode, and the flag is cleared here so that only one session is affected.
        If Config.StartUpMode = frmMain.ErgMode.SingleErg.ToString Or blnResetVenuePMs = True Then
            objSegmentM = New Rowpro.Realtime.Interop.CountUpSegmentM(objJustRowSession, objTarget, 0.0)
            blnResetVenuePMs = False
        Else
            objSegmentM = New Rowpro.Realtime.Interop.RaceWarmUpSegmentM(objJustRowSession, objTarget, "Warm Up", 0.0)
        End If
        objPlaylist.Add(objSegmentM)

        With objJustRowSession
            .SetTitle("Just Row")
            .SetStartMessage(GlobalStrings.GetInstance()("Just Row"))
            .SetFinishMessage("")
            .SetPlaylist(objPlaylist)
        End With

        blnRunNextJustRow = True 'In case repeated by accidental click

        ' From here StartSession is this new session, and both AbortJustRow and
        ' uclJustRowEnded act on it. Session id 0 is used because CreateRow makes a separate
        ' row id when the row is saved.
        objStartSession = objJustRowSession
        objStartSession.SetSessionID(0)
        objStartSession.Start()
        ' The state is set only after Start returns, so an exception in Start leaves the
        ' previous state in place.
        objSessionState = State.Started
        frmLoading.HideForm()
        MainForm.EnableRowingButtons(True, False)
        frmMain.EnableNonRowingButtons(True)
        frmMain.BringToFront()

        If Config.ResolutionLevel <> clsConfig.ResolutionLevelType.Res2D Then
            ' With 3D the mediator is handed an FPS check. With 2D the cursor is restored and
            ' pending messages are processed.
            frmDisplayMediator.AdjustFPS(New uclCheckFPS)
        Else
            Cursor.Current = Cursors.Default
            Application.DoEvents()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Sets AllowAbort to false so that the next time it attempts to abort
    ''' the just row the behaviour is ignored.  It is supposed to be called
    ''' when the manager has already been aborted during a screen change
    ''' so that only the necessary switch from Watch is initiated, not the abort.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub IgnoreAbort()
        ' Affects only the next call to AbortJustRow, which then resets the flag itself.
        blnAllowAbort = False
    End Sub

    ''' <summary>
    ''' Facilitated by IgnoreAbort(), this sub ensures that the subsequent abort
    ''' is not ignored and thus allows subsequent justrows to run.  It is the 
    ''' responsibility of the code calling IgnoreAbort() to call AllowAbort() as soon as 
    ''' it is necessary to reset this flag.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AllowAbort()
        ' Also re-enables the automatic restart in case an ended session had consumed a False
        ' RunNextJustRow.
        blnRunNextJustRow = True
        blnAllowAbort = True
    End Sub

    ''' <summary>
    ''' Needs RunJustRow to have run at least once, because objStartSession is used without a
    ''' null check.
    ''' </summary>
    Public Sub AbortJustRow()
        Dim intCount As Integer
        If blnAllowAbort = True Then
            objSessionState = State.Aborting
            objStartSession.Abort()
            ' The loop only ends when other code moves the state away from Aborting. Display
            ' commands are processed on each pass so the abort can complete.
            Do Until objSessionState <> State.Aborting
                ' The count is checked before each 100 ms sleep, so the error is raised after
                ' about 5 seconds (50 x 100 ms) of waiting.
                If intCount = 50 Then
                    ' write to error log
                    Err.Raise(26000, MLString.ml_string(842, "Aborting Just Row"), String.Format(MLString.ml_string(843, _
                                                         "RowPro experienced a problem setting up this row for you.  If the problem persists, please contact {0}"), GlobalStrings.GetInstance().AssistEmail))
                End If
                frmDisplayMediator.ProcessCommands()
                Threading.Thread.Sleep(100)
                intCount += 1
            Loop
        Else
            ' Re-arms the flag so the abort after this skipped one runs normally.
            blnAllowAbort = True
        End If
    End Sub

    ''' <summary>
    ''' Only used from the one place within uclJustRowEnded at the moment.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function CreateRow() As Integer
        'Using the session ID as a RowID is wrong because too many 
        'JustRows may have been run to allow the sessionID to be captured
        'in the database.  Instead.  A new row has to be 
        'captured in the database so that the row can be linked with the CP.
        'Only bother if a user is logged on

        If intUserID > 0 Then
            Dim conDBConnection As New OleDb.OleDbConnection(db.DBConnectionString)
            Dim trnDBTransaction As OleDb.OleDbTransaction
            Dim cmdDBCommand As OleDb.OleDbCommand

            ' The id is taken before the connection and transaction are opened, so it is not
            ' part of the transaction.
            intRowID = db.GetNextID("Row", "RowID")

            Try
            'Open DB connections and start a transaction
            conDBConnection.Open()
            ' Both inserts share one transaction, so the row and its user link are committed
            ' together.
            trnDBTransaction = conDBConnection.BeginTransaction(IsolationLevel.ReadCommitted)

            'Create the row for the user
            cmdDBCommand = New OleDb.OleDbCommand(db.sqlCreateRow, conDBConnection)
            cmdDBCommand.Transaction = trnDBTransaction
            With cmdDBCommand.Parameters
                .Clear()
                ' OLE DB parameters are positional. They must be added in the same order as
                ' the placeholders in sqlCreateRow, whatever their names.
                .Add("@RowID", OleDb.OleDbType.Numeric).Value = intRowID
                .Add("@RowerTypeID", OleDb.OleDbType.Numeric).Value = 1
                .Add("@SessionOriginID", OleDb.OleDbType.Numeric).Value = SessionOrigin.JustRow
                .Add("@EventTypeID", OleDb.OleDbType.Numeric).Value = conEventType.JustRow
                .Add("@SessionTypeID", OleDb.OleDbType.Numeric).Value = conSessionType.JustRow
                .Add("@Format", OleDb.OleDbType.VarChar, 50).Value = ""
                ' Weight is stored in kilograms whatever unit the user entered.
                .Add("@Weight", OleDb.OleDbType.Numeric).Value = formula.WeightInKg(clsUser.Weight, clsUser.WeightUnit)
                .Add("@HairColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Hair
                .Add("@SkinColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Skin
                .Add("@ShirtColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Shirt
                .Add("@ShortsColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Shorts
                .Add("@BoatColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Boat
                .Add("@OarImage", OleDb.OleDbType.VarChar, 50).Value = clsUser.Visual.OarEmblem
                .Add("@UserID", OleDb.OleDbType.Numeric).Value = intUserID
            End With
            db.ExecuteNonQuery(cmdDBCommand)

            ' The same command, connection and transaction are reused. The parameters are
            ' rebuilt in the order sqlCreateUserRow expects: UserID, then RowID.
            cmdDBCommand.CommandText = db.sqlCreateUserRow
            With cmdDBCommand.Parameters
                .Clear()
                .Add("@UserID", OleDb.OleDbType.Numeric).Value = intUserID
                .Add("@RowID", OleDb.OleDbType.Numeric).Value = intRowID
            End With
            db.ExecuteNonQuery(cmdDBCommand)

            'Commit the changes
            trnDBTransaction.Commit()

            Finally
            'Finished with the command
            If Not cmdDBCommand Is Nothing Then cmdDBCommand.Dispose()
            If Not trnDBTransaction Is Nothing Then trnDBTransaction.Dispose()
            conDBConnection.Dispose()
            End Try
        End If

        Return intRowID
    End Function

End Class
#End Region


#Region "JustRow Helper classes"
#Region " uclCheckFPS"
Public Class uclCheckFPS
    Inherits Rowpro.Realtime.Interop.CommandM

    Public Sub New()

        MyBase.New()

    End Sub

    ''' <summary>
    ''' Run by the display once it has measured the frame rate; the rate is kept for About, the
    ''' error report and the system info.
    ''' </summary>
    Public Overrides Sub Execute()
        intFPS = CInt(frmDisplayMediator.QueryFPS())
    End Sub

    Private Sub ShowWelcomeForm(ByVal WelcomeText As String)
        Dim WelcomeForm As frmResPrompt

        WelcomeForm = New frmResPrompt
        WelcomeForm.btnSettings.Visible = False
        WelcomeForm.Width = 700
        WelcomeForm.Height = 500

        WelcomeForm.btnOK.Top = WelcomeForm.Height - WelcomeForm.btnOK.Height - 40
        WelcomeForm.btnOK.Left = WelcomeForm.Width - WelcomeForm.btnOK.Width - 24
        WelcomeForm.rtbPrompt.Width = WelcomeForm.Width - 16
        WelcomeForm.rtbPrompt.Height = WelcomeForm.Height - 96
        WelcomeForm.rtbPrompt.Visible = True

        WelcomeForm.TopMost = False
        WelcomeForm.Text = MLString.ml_string(848, "New User Welcome Information")
        WelcomeForm.BackColor = Color.White

        WelcomeForm.rtbPrompt.Rtf = WelcomeText

        WelcomeForm.ShowDialog()

        WelcomeForm.Dispose()
    End Sub
End Class
#End Region

#Region " uclJustRowEnded"

''' <summary>
''' Is displayed when a Just Row has ended
''' </summary>
''' <remarks>Very similar to uclSetupComplete in uclSessionSetup.vb</remarks>
Public Class uclJustRowEnded
    Inherits Rowpro.Realtime.Interop.CommandM
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Once a warmup ends, execute is called and next steps occur concurrently
    ''' in a separate thread to this one. 
    ''' </summary>
    Public Overrides Sub Execute()

        Cursor.Current = Cursors.WaitCursor

        ' Only a normal end (Ended) leads to cleanup and a restart. Aborted and Failed leave
        ' the session and its state untouched.
        Select Case (JustRowSession.GetInstance.StartSession.GetStatusCode())

            Case Rowpro.Realtime.Interop.SessionM.SessionStatusCode.Running
                ' This should be impossible

            Case Rowpro.Realtime.Interop.SessionM.SessionStatusCode.Ended 'Finished Ok
                'If it is applicable, invoke the prompt window proper and
                'disable just row prompts after that prompt window
                Dim blnShowPrompt As Boolean

                ' A suppressed prompt or a pending restart skip means no prompt. In that case
                ' nothing is saved for this session.
                If JustRowSession.GetInstance.RunNextJustRow And Not JustRowSession.GetInstance.SuppressPrompt Then
                    blnShowPrompt = True
                Else
                    blnShowPrompt = False
                End If

                ' Even when allowed, the prompt only appears if the session recorded some
                ' rowing.
                If blnShowPrompt And clsSession.HaveRowed(JustRowSession.GetInstance.StartSession) Then
                    Dim PromptForm As frmPrompt
                    PromptForm = New frmPrompt
                    With PromptForm

                        .Text = MLString.ml_string(849, "Just Row Session")
                        .pnlWarmUp.Visible = False
                        .pnlWarmDown.Visible = False
                        .lblMainRow.Text = MLString.ml_string(850, "Just Row")
                        .lblMainRowStatus.Text = MLString.ml_string(851, "Completed")
                        .chkSaveToLog.Checked = False
                        .chkSlide.Visible = UserSettings.GetInstance.GetSettingValue(clsUser.UserID, UserSettings.SettingType.EverUseSlides)
                        .chkSlide.Checked = UserSettings.GetInstance.GetSettingValue(clsUser.UserID, UserSettings.SettingType.MainlyRowWithSlides)
                        ' The checks run in order: a full log first, then the user count, then
                        ' the licence type. Licence types not listed leave the save checkbox
                        ' unchecked and the prompt label unchanged.
                        If RowProLicense.GetInstance.CanAddToLog Then
                            ' The user table count must be more than 1 before saving is
                            ' offered.
                            If db.GetTableCount("User", " ") > 1 Then
                                Select Case RowProLicense.GetInstance.LicenseType
                                    Case RowProLicense.LicenseTypeOf.NewLocked
                                        .lblPrompt.Text = MLString.ml_string(852, "As you do not have access to full functionality then this row cannot be saved to a log.  Please purchase a RowPro license.")
                                        .lblPrompt.Visible = True
                                        .chkSaveToLog.Visible = False
                                        .chkSlide.Visible = False
                                    Case RowProLicense.LicenseTypeOf.GymEdition, _
                                         RowProLicense.LicenseTypeOf.HomeEdition, _
                                         RowProLicense.LicenseTypeOf.SchoolEdition, _
                                         RowProLicense.LicenseTypeOf.Evaluation
                                        .lblPrompt.Visible = False
                                        .chkSaveToLog.Visible = True
                                        .chkSaveToLog.Checked = True
                                End Select
                            Else
                                .lblPrompt.Text = MLString.ml_string(853, "As there are no users in the system, this row cannot be saved to a log.  Please create a user in the Control Center or in the Session Setup screen.")
                                .lblPrompt.Visible = True
                                .chkSaveToLog.Visible = False
                            End If
                        Else
                            .lblPrompt.Text = MLString.ml_string(854, "Your rowing log already has the maximum number of entries. Please purchase a copy of RowPro Home Edition.")
                            .lblPrompt.Visible = True
                            .chkSaveToLog.Visible = False
                        End If

                        .pnlMainRow.BackColor = Color.LightGreen
                        .btnSessionDetails.Visible = False

                        ' The cursor is restored before the modal dialog, since the wait
                        ' cursor was set at the start of Execute.
                        Cursor.Current = Cursors.Default

                        .ShowDialog()
                        Application.DoEvents()
                    End With

                    ' The results are read after the dialog closes, and saving needs both a
                    ' positive user id and SaveJustRow.
                    JustRowSession.GetInstance.SaveJustRow = PromptForm.SaveJustRow
                    JustRowSession.GetInstance.UserID = PromptForm.UserID
                    'Don't save if there is no user
                    If JustRowSession.GetInstance.UserID > 0 AndAlso JustRowSession.GetInstance.SaveJustRow = True Then
                        ' CreateRow has to run before SaveRow so that clsSession.RowID holds
                        ' the new row's id when the row is saved; the splits go to the same user.
                        clsSession.UserID = JustRowSession.GetInstance.UserID
                        clsSession.RowID = JustRowSession.GetInstance.CreateRow 'Original Row
                        clsSession.SaveRow(JustRowSession.GetInstance.StartSession, 0, 0, PromptForm.chkSaveStrokes.Checked, clsUser.Fullname, PromptForm.chkSlide.Checked)
                    End If
                    PromptForm.Dispose()
                End If

                ' The loading form is shown only when another just row is about to be started.
                If JustRowSession.GetInstance.RunNextJustRow Then
                    If Config.ResolutionSwitch = "f" Then
                        frmLoading.ShowForm(frmLoading.conLoadingImage.Optimization, "")
                    Else
                        frmLoading.ShowForm(frmLoading.conLoadingImage.Graphics, "")
                    End If
                End If

                'Leave the prompt behaviour metadata alone for another justrow
                'so that it can be used after previous screens have gone through a 
                'prompt and been removed from the display
                JustRowSession.GetInstance.SuppressPrompt = False
                ' The ended session is disposed before RunJustRow replaces StartSession with a
                ' new one.
                DisposeSession(JustRowSession.GetInstance.StartSession)
                JustRowSession.GetInstance.SessionState = JustRowSession.State.Disposed

                'Now tidy up by commencing another just row
                '  NOTE ***** If you exit the application or commence an explicit trainingplan,
                '  this just row should be aborted otherwise you get an exception of some kind *****
                If JustRowSession.GetInstance.RunNextJustRow Then
                    JustRowSession.GetInstance.RunJustRow()
                Else
                    ' When the restart is skipped, the flag is re-armed so the next normal end
                    ' restarts again.
                    JustRowSession.GetInstance.RunNextJustRow = True
                End If

            Case Rowpro.Realtime.Interop.SessionM.SessionStatusCode.Aborted
                'do nothing

            Case Rowpro.Realtime.Interop.SessionM.SessionStatusCode.Failed
                'Aborts, errors, normal endrow
        End Select


    End Sub


End Class
#End Region

#End Region
