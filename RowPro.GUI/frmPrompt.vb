''' <summary>
''' Shows a prompt between the warm-up, main-row and warm-down stages of a rowing session and at its
''' end, telling the rower what happened and waiting for OK. The caller sets WarmUp, WarmDown and
''' CanAddToLog, then calls one Start, Abort or Finished method, which sets the title, the prompt
''' and the status panels (green Completed, orange None, light coral Stopped); WarmUpDone and
''' WarmDownDone fill the warm-up and warm-down panels from those properties. Start methods can arm
''' a countdown that closes the dialog with OK when it reaches zero, and the pause button stops and
''' resumes it. The user combobox and save-to-log checkbox decide the UserID and SaveJustRow values
''' the caller reads back.
''' </summary>
Public Class frmPrompt
#Region "Private Members"

    ''' <summary>
    ''' Starts as the default user from clsUser at Load, then follows the combobox; 0 means no user,
    ''' which changes the finished-session prompt.
    ''' </summary>
    Private intUserID As Integer = 0
    Private intWarmUp As Integer
    Private intWarmDown As Integer
    ''' <summary>
    ''' Report viewer created on the first Session Details click and reused on later clicks until OK
    ''' or the countdown disposes it.
    ''' </summary>
    Private frmRowingLogEntries As frmReportViewer
    ''' <summary>
    ''' True only while the combobox is being bound, so its SelectedIndexChanged handler leaves
    ''' intUserID alone.
    ''' </summary>
    Private blnLoading As Boolean
    Private blnCanAddToLog As Boolean = False
    ''' <summary>
    ''' Seconds left on the auto-advance countdown; the timer closes the dialog when a tick brings
    ''' it to exactly 0.
    ''' </summary>
    Private intSeconds As Integer
    ''' <summary>
    ''' True while the countdown is paused; btnPause_Click flips it after acting on the old value.
    ''' </summary>
    Private blnPause As Boolean = False

#End Region

    ''' <summary>
    ''' Reflects the save-to-log checkbox, so the caller learns whether a Just Row should be logged.
    ''' </summary>
    Public ReadOnly Property SaveJustRow()
        Get
            Return Me.chkSaveToLog.Checked
        End Get
    End Property
    ''' <summary>
    ''' Returns the user picked here, which can differ from clsUser.UserID once the combobox or
    ''' save-to-log checkbox changes it.
    ''' </summary>
    Public ReadOnly Property UserID()
        Get
            UserID = intUserID
        End Get
    End Property
    ''' <summary>
    ''' Read only in Load and ReLoad, so it must be set before either runs to decide whether Session
    ''' Details may show.
    ''' </summary>
    Public Property CanAddToLog() As Boolean
        Get
            Return blnCanAddToLog
        End Get

        Set(value As Boolean)
            blnCanAddToLog = value
        End Set

    End Property
    ''' <summary>
    ''' Untyped property backed by an Integer; WarmUpDone treats any value above 0 as a completed
    ''' warm-up.
    ''' </summary>
    Public Property WarmUp()
        Get
            Return intWarmUp
        End Get
        Set(ByVal Value)
            intWarmUp = Value
        End Set
    End Property
    ''' <summary>
    ''' Untyped property backed by an Integer; WarmDownDone treats any value above 0 as a completed
    ''' warm-down.
    ''' </summary>
    Public Property WarmDown()
        Get
            Return intWarmDown
        End Get
        Set(ByVal Value)
            intWarmDown = Value
        End Set
    End Property

#Region "Event Handlers"

    Private Sub frmPrompt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'assign default user id
        intUserID = clsUser.UserID
        ' Or evaluates both sides; the button is hidden if there is no user or logging is not
        ' allowed.
        If Me.UserID = 0 Or Me.blnCanAddToLog = False Then btnSessionDetails.Visible = False
        ' The stroke-saving default applies only when the session did not come from Just Row; for
        ' Just Row the box starts unchecked.
        chkSaveStrokes.Checked = clsUser.SessionDefaults.SaveStrokes And clsSession.Origin <> SessionOrigin.JustRow

        'display the form
        Me.Show()

        'load the user list
        Me.LoadUserList()

        'set the focus on OK button so they can press ENTER if they wish
        Me.btnOK.Select()
    End Sub
    ''' <summary>
    ''' Prepares a reused instance for another session: repeats the Load setup, then clears all
    ''' three stage panels back to a blank state.
    ''' </summary>
    Public Sub ReLoad()
        ' '' ''assign default user id
        intUserID = clsUser.UserID
        If Me.UserID = 0 Or Me.blnCanAddToLog = False Then btnSessionDetails.Visible = False
        chkSaveStrokes.Checked = clsUser.SessionDefaults.SaveStrokes And clsSession.Origin <> SessionOrigin.JustRow

        ''load the user list
        Me.LoadUserList()
        ' Hides Session Details whatever the check above decided; FinishedSession is what shows it
        ' again.
        btnSessionDetails.Visible = False
        Me.lblWarmUpStatus.Text = ""
        ' Restores the system Control colour so no Completed or Stopped colour carries over from
        ' the last session.
        Me.pnlWarmUp.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Me.lblMainRowStatus.Text = ""
        Me.pnlMainRow.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Me.lblWarmDownStatus.Text = ""
        Me.pnlWarmDown.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Me.Refresh()
    End Sub

    Private Sub tmrAutoAdvance_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAutoAdvance.Tick
        'take one from the tally
        intSeconds -= 1

        'display counter
        Me.lblSeconds.Text = intSeconds
        ' Repaints at once so each new count is visible while the message loop is busy.
        Me.lblSeconds.Refresh()

        'if count is down to 0 then click OK
        If intSeconds = 0 Then
            ' Stops the timer first so no further tick can run the count below zero.
            Me.tmrAutoAdvance.Enabled = False
            If btnSessionDetails.Visible = True AndAlso frmRowingLogEntries IsNot Nothing Then frmRowingLogEntries.Dispose()
            ' Setting DialogResult closes the modal dialog. Auto-advance returns OK, the same
            ' as btnOK, so the caller moves on to the next stage.
            Me.DialogResult = DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' Binds the login list and then reselects the current default user, which raises
    ''' SelectedIndexChanged with loading off and so sets intUserID.
    ''' </summary>
    Public Sub LoadUserList()
        'set loading to true so that the combobox does not raise SelectedIndexChanged event 
        blnLoading = True

        'set datasource
        Me.comWhoAreYou.DataSource = clsUser.GetUserList(False, User.UserOrigin.RowPro)
        ' Logins are shown while UserID is the value, so SelectedValue yields the user's ID.
        Me.comWhoAreYou.DisplayMember = "Login"
        Me.comWhoAreYou.ValueMember = "UserID"

        'set loading to false
        blnLoading = False


        'set the selected user to be the previously selected user
        If clsUser.UserID <> 0 Then
            ' Skipped when there is no default user, leaving whatever row the binding selected and
            ' intUserID unchanged.
            Me.comWhoAreYou.SelectedValue = clsUser.UserID
        End If

        'set focus to the combobox
        Me.comWhoAreYou.[Select]()
    End Sub

    ''' <summary>
    ''' Builds the report for the current row behind a loading form and shows it modally.
    ''' </summary>
    Private Sub btnSessionDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSessionDetails.Click
        'set cursor to be the busy cursor
        Cursor.Current = Cursors.WaitCursor
        Me.btnSessionDetails.Enabled = False
        ' Both buttons stay disabled until the viewer closes, so OK cannot dispose the viewer
        ' while it is open.
        Me.btnOK.Enabled = False

        'display the loading form
        frmLoading.ShowForm(frmLoading.conLoadingImage.Report, "")


        'show rowing log entries for this row
        If (frmRowingLogEntries Is Nothing) Then frmRowingLogEntries = New frmReportViewer
        ' The viewer is created only if none is cached, and the report is loaded before the
        ' loading form is hidden.
        frmRowingLogEntries.ShowSession(clsSession.RowID, True)

        'hide the loading form
        frmLoading.HideForm()

        'display the screen
        frmRowingLogEntries.ShowDialog()

        ' Runs only after ShowDialog returns, when the viewer has been closed.
        Me.btnSessionDetails.Enabled = True
        Me.btnOK.Enabled = True

    End Sub

#End Region

#Region "Subs"

    ''' <summary>
    ''' Marks only the warm-up panel as stopped; it does not touch the countdown or the other
    ''' panels.
    ''' </summary>
    Public Sub AbortWarmUp()
        Me.Text = MLString.ml_string(1111, "Session Stopped")
        Me.lblPrompt.Text = MLString.ml_string(1112, "Your rowing Session has been stopped.")
        Me.lblWarmUpStatus.Text = MLString.ml_string(1113, "Stopped")
        Me.pnlWarmUp.BackColor = Color.LightCoral
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Shared by the Start, Abort and Finished methods: arms or stops the countdown, then sets the
    ''' warm-up panel from WarmUp.
    ''' </summary>
    Private Sub WarmUpDone(ByVal blnShowTimer As Boolean)
        'display auto advance timer if appropriate
        If blnShowTimer Then
            ' With AutoAdvance 10 the panel shows, the timer runs and the label starts at 10; with
            ' AutoAdvance 0 neither the panel nor the timer is turned on.
            Me.pnlAutoAdvance.Visible = (clsUser.AutoAdvance > 0)
            Me.tmrAutoAdvance.Enabled = (clsUser.AutoAdvance > 0)
            intSeconds = clsUser.AutoAdvance
            Me.lblSeconds.Text = intSeconds
        Else
            ' Stop and finish prompts never auto-advance, so the countdown is hidden and halted.
            Me.pnlAutoAdvance.Visible = False
            Me.tmrAutoAdvance.Enabled = False
        End If

        'set text
        If Me.WarmUp > 0 Then
            Me.lblWarmUpStatus.Text = MLString.ml_string(851, "Completed")
            Me.pnlWarmUp.BackColor = Color.LightGreen
        Else
            Me.lblWarmUpStatus.Text = MLString.ml_string(148, "None")
            Me.pnlWarmUp.BackColor = Color.Orange
        End If

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Prompt before the main row; warm-up is shown as done and the countdown can start.
    ''' </summary>
    Public Sub StartMainRow()
        Me.Text = MLString.ml_string(1114, "Start Main Row")
        Me.lblMainRow.Text = MLString.ml_string(607, "Main Row")
        Me.lblPrompt.Text = MLString.ml_string(1116, "Click OK or press ENTER when you are ready to start your main row.")

        'display countdown
        WarmUpDone(True)

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Main row stopped: the countdown is cancelled, the warm-up panel is filled in, and the main
    ''' row is marked Stopped.
    ''' </summary>
    Public Sub AbortMainRow()
        Me.Text = MLString.ml_string(1111, "Session Stopped")
        Me.lblPrompt.Text = MLString.ml_string(1112, "Your rowing Session has been stopped.")

        'display countdown
        WarmUpDone(False)

        Me.lblMainRowStatus.Text = MLString.ml_string(1113, "Stopped")
        Me.pnlMainRow.BackColor = Color.LightCoral

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' End of a full session: hides the save options, shows Session Details and fills all three
    ''' stage panels.
    ''' </summary>
    Public Sub FinishedSession()
        Me.chkSaveStrokes.Visible = False
        Me.chkSlide.Visible = False
        Me.btnSessionDetails.Visible = True
        Me.Text = MLString.ml_string(1117, "Session Finished")

        ' With no user the prompt explains that a user must be created before rows can be logged.
        If Me.UserID = 0 Then
            Me.lblPrompt.Text = MLString.ml_string(1118, "You have completed your rowing Session.  If you would like to save rows to a log then you will need to create a user, either in the Control Panel or the Session Setup screen.")
        Else
            Me.lblPrompt.Text = MLString.ml_string(1119, "You have completed your rowing Session.  You can choose to view your Session Report now if you wish, or view it later from your Rowing Log.")
        End If

        WarmUpDone(False)

        Me.lblMainRowStatus.Text = MLString.ml_string(851, "Completed")
        Me.pnlMainRow.BackColor = Color.LightGreen

        WarmDownDone()

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Prompt before the warm-down; blnSave decides whether the stroke-saving options are offered.
    ''' </summary>
    Public Sub StartWarmDown(ByVal blnSave As Boolean)
        Me.chkSaveStrokes.Visible = blnSave

        ' The slide box appears only when saving is offered and the user ever uses slides; its
        ' tick comes from the MainlyRowWithSlides setting.
        Me.chkSlide.Visible = (blnSave AndAlso UserSettings.GetInstance().GetSettingValue(clsUser.UserID, UserSettings.SettingType.EverUseSlides))
        Me.chkSlide.Checked = UserSettings.GetInstance().GetSettingValue(clsUser.UserID, UserSettings.SettingType.MainlyRowWithSlides)

        Me.Text = MLString.ml_string(1120, "Start Warm Down")

        If blnSave = True Then
            Me.lblPrompt.Text = MLString.ml_string(604, "If you wish to save the stroke data from this row so you can row against it in the future then select Save Strokes.  Otherwise click OK or press ENTER when you are ready to start your warm down.")
        Else
            Me.lblPrompt.Text = MLString.ml_string(1121, "Click OK or press ENTER when you are ready to start your warm down.")
        End If
        ' Arms the countdown and refreshes the warm-up panel before the main row is marked
        ' complete.
        WarmUpDone(True)

        Me.lblMainRowStatus.Text = MLString.ml_string(851, "Completed")
        Me.pnlMainRow.BackColor = Color.LightGreen

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Warm-down stopped: the main row still counts as Completed, only the warm-down shows Stopped.
    ''' </summary>
    Public Sub AbortWarmDown()
        Me.chkSaveStrokes.Visible = False
        Me.chkSlide.Visible = False
        Me.Text = MLString.ml_string(1111, "Session Stopped")
        Me.lblPrompt.Text = MLString.ml_string(1112, "Your rowing Session has been stopped.")
        WarmUpDone(False)
        Me.lblMainRowStatus.Text = MLString.ml_string(851, "Completed")
        Me.pnlMainRow.BackColor = Color.LightGreen
        Me.lblWarmDownStatus.Text = MLString.ml_string(1113, "Stopped")
        Me.pnlWarmDown.BackColor = Color.LightCoral

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Mirrors the warm-up rule: WarmDown above 0 shows Completed in green, otherwise None in
    ''' orange.
    ''' </summary>
    Private Sub WarmDownDone()
        'set text
        If Me.WarmDown > 0 Then
            Me.lblWarmDownStatus.Text = MLString.ml_string(851, "Completed")
            Me.pnlWarmDown.BackColor = Color.LightGreen
        Else
            Me.lblWarmDownStatus.Text = MLString.ml_string(148, "None")
            Me.pnlWarmDown.BackColor = Color.Orange
        End If

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Hides the warm-up and warm-down panels and marks the main row Completed, even though the
    ''' session was stopped.
    ''' </summary>
    Public Sub AbortInternetSession()
        Me.chkSaveStrokes.Visible = False
        Me.chkSlide.Visible = False
        Me.Text = MLString.ml_string(1122, "Internet Session Stopped")
        Me.lblPrompt.Text = MLString.ml_string(1123, "Your Internet Session has been stopped.")
        Me.pnlWarmUp.Visible = False
        Me.pnlWarmDown.Visible = False
        Me.lblMainRowStatus.Text = MLString.ml_string(851, "Completed")
        Me.pnlMainRow.BackColor = Color.LightGreen
        Me.Refresh()

    End Sub

    Public Sub FinishedInternetSession()
        ' Stroke saving is offered without checking any save flag, unlike StartWarmDown.
        Me.chkSaveStrokes.Visible = True

        Me.chkSlide.Visible = UserSettings.GetInstance().GetSettingValue(clsUser.UserID, UserSettings.SettingType.EverUseSlides)
        Me.chkSlide.Checked = UserSettings.GetInstance().GetSettingValue(clsUser.UserID, UserSettings.SettingType.MainlyRowWithSlides)

        Me.Text = MLString.ml_string(1124, "Internet Session Finished")
        If Me.UserID = 0 Then
            Me.lblPrompt.Text = MLString.ml_string(1125, "You have completed your Internet Session.  If you would like to save rows to a log then you will need to create a user, either in the Control Panel or the Session Setup screen.")
        Else
            Me.lblPrompt.Text = MLString.ml_string(1126, "You have completed your Internet Session.  You can choose to view your Session Report now if you wish, or view it later from your Rowing Log.")
        End If

        ' Only the main-row panel stays visible for an Internet session.
        Me.pnlWarmUp.Visible = False
        Me.pnlWarmDown.Visible = False
        Me.lblMainRowStatus.Text = MLString.ml_string(851, "Completed")
        Me.pnlMainRow.BackColor = Color.LightGreen

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Shows the main row as a stopped Venue Race and hides every save and report option.
    ''' </summary>
    Public Sub AbortVenueRace()
        Me.Text = MLString.ml_string(1904, "Venue Race Session")
        Me.pnlWarmUp.Visible = False
        Me.pnlWarmDown.Visible = False
        Me.lblPrompt.Visible = True
        Me.lblPrompt.Text = MLString.ml_string(1905, "Your Venue Race has been stopped.")
        Me.lblMainRow.Text = MLString.ml_string(1906, "Venue Race")
        Me.lblMainRowStatus.Text = MLString.ml_string(1113, "Stopped")
        Me.pnlMainRow.BackColor = Color.LightCoral
        Me.chkSaveToLog.Visible = False
        Me.btnSessionDetails.Visible = False
        Me.chkSaveStrokes.Visible = False
        Me.chkSlide.Visible = False

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Same layout as AbortVenueRace but marked Completed, and the prompt tells the user OK leads
    ''' to a new Just Row.
    ''' </summary>
    Public Sub FinishedVenueRaceSession()
        Me.Text = MLString.ml_string(1904, "Venue Race Session")
        Me.pnlWarmUp.Visible = False
        Me.pnlWarmDown.Visible = False
        Me.lblPrompt.Visible = True
        Me.lblPrompt.Text = MLString.ml_string(1907, "Your Venue Race session has finished. Click OK or press ENTER to set up a new Just Row.")
        Me.lblMainRow.Text = MLString.ml_string(1906, "Venue Race")
        Me.lblMainRowStatus.Text = MLString.ml_string(851, "Completed")
        Me.pnlMainRow.BackColor = Color.LightGreen
        Me.chkSaveToLog.Visible = False
        Me.chkSlide.Visible = False
        Me.btnSessionDetails.Visible = False

        Me.Refresh()

    End Sub

#End Region

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Stops the countdown so it cannot fire after OK has been pressed.
        Me.tmrAutoAdvance.Enabled = False
        ' The cached viewer is disposed and dropped when OK ends a finished session, so the next Session
        ' Details click builds a new one.
        If btnSessionDetails.Visible = True Then
            If frmRowingLogEntries IsNot Nothing Then frmRowingLogEntries.Dispose()
            frmRowingLogEntries = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Shows the login, stroke and slide options only while logging is chosen; the slide settings
    ''' are read for clsUser.UserID, not the user picked in the combobox.
    ''' </summary>
    Private Sub chkSaveToLog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSaveToLog.CheckedChanged
        'show or hide the login box
        Me.lblUser.Visible = Me.chkSaveToLog.Checked
        Me.comWhoAreYou.Visible = Me.chkSaveToLog.Checked
        Me.chkSaveStrokes.Visible = Me.chkSaveToLog.Checked

        'show or hide the 'Save as Slides' box
        Me.chkSlide.Visible = (Me.chkSaveToLog.Checked AndAlso UserSettings.GetInstance().GetSettingValue(clsUser.UserID, UserSettings.SettingType.EverUseSlides))
        Me.chkSlide.Checked = UserSettings.GetInstance().GetSettingValue(clsUser.UserID, UserSettings.SettingType.MainlyRowWithSlides)

        ' Ticking the box takes the combobox user; unticking it leaves intUserID as it was and
        ' clears the slide tick.
        If Me.chkSaveToLog.Checked Then
            'save userid
            intUserID = Me.comWhoAreYou.SelectedValue

            'Set check box according to default settings for user
            chkSlide.Checked = UserSettings.GetInstance().GetSettingValue(clsUser.UserID, UserSettings.SettingType.MainlyRowWithSlides)
        Else
            Me.chkSlide.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Tracks the picked user except while LoadUserList is rebinding the list.
    ''' </summary>
    Private Sub comWhoAreYou_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comWhoAreYou.SelectedIndexChanged
        If blnLoading = False Then
            intUserID = Me.comWhoAreYou.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' While the loading form is visible, activation is passed to it; MyBase.OnActivated is not
    ''' called on either path, so this form's Activated event is not raised.
    ''' </summary>
    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        'do not allow this form to be activated
        If frmLoading.Visible Then
            e = Nothing
            frmLoading.Activate()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Pausing halts the timer but keeps intSeconds, so resuming continues from the same count.
    ''' </summary>
    Private Sub btnPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPause.Click
        'pause the count down unpause the count down
        If blnPause Then
            ' Resuming restores the "II" pause label in Arial Black and black text.
            btnPause.Font = New Font("Arial Black", 14, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            btnPause.Text = "II"
            btnPause.ForeColor = Color.Black

            tmrAutoAdvance.Enabled = True
        Else
            ' Pausing switches to a green Wingdings 3 glyph to show the button will resume.
            btnPause.Font = New Font("Wingdings 3", 14, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            btnPause.Text = "u"
            btnPause.ForeColor = Color.Green

            tmrAutoAdvance.Enabled = False
        End If

        btnPause.Refresh()
        ' Flipped last, so the branch above acts on the state before this click.
        blnPause = Not blnPause
    End Sub
End Class
