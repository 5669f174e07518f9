''' <summary>
''' A dialog shown between the stages of a rowing session (warm up, main row, warm down, then
''' finished or stopped), with a variant for Internet sessions. The caller sets WarmUp, WarmDown and
''' CanAddToLog, then calls one stage method such as StartMainRow, StartWarmDown, FinishedSession or
''' an Abort method. That method sets the title and prompt text and colours each stage panel: green
''' for completed, orange for none, coral for stopped. Start methods can arm a countdown that closes
''' the dialog with OK at zero, and btnPause holds or resumes it. The chosen user is kept in
''' intUserID and read back through UserID; ReLoad clears the panels so one instance can be reused.
''' </summary>
Public Class frmPrompt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts from clsUser.UserID and is replaced by the combo box selection; 0 means no user,
    ''' which hides the details button on load and changes the finished prompt text.
    ''' </summary>
    Private intUserID As Integer = 0
    Private intWarmUp As Integer
    Private intWarmDown As Integer
    ''' <summary>
    ''' Created on the first details click and kept for later clicks; btnOK disposes it and clears
    ''' it so the next click builds a new one.
    ''' </summary>
    Private frmRowingLogEntries As frmReportViewer
    ''' <summary>
    ''' True while the combo box is rebound, so SelectedIndexChanged events raised by the binding do
    ''' not overwrite intUserID.
    ''' </summary>
    Private blnLoading As Boolean
    Private blnCanAddToLog As Boolean = False

    ''' <summary>
    ''' Countdown value shown in lblSeconds, lowered by one on each timer tick.
    ''' </summary>
    Private intSeconds As Integer
    ''' <summary>
    ''' Flips on each btnPause click; True means the countdown is held.
    ''' </summary>
    Private blnPause As Boolean = False

    ''' <summary>
    ''' Untyped, so the Boolean from the checkbox is returned as Object.
    ''' </summary>
    Public ReadOnly Property SaveJustRow()
        Get
            SaveJustRow = chkSaveToLog.Checked
        End Get
    End Property
    Public ReadOnly Property UserID()
        Get
            UserID = intUserID
        End Get
    End Property
    Public Property CanAddToLog() As Boolean
        Get
            CanAddToLog = blnCanAddToLog
        End Get
        Set(ByVal Value As Boolean)
            blnCanAddToLog = Value
        End Set
    End Property
    ''' <summary>
    ''' WarmUp and WarmDown are only compared with zero, to choose between Completed and None for
    ''' their panels.
    ''' </summary>
    Public Property WarmUp()
        Get
            WarmUp = intWarmUp
        End Get
        Set(ByVal Value)
            intWarmUp = Value
        End Set
    End Property
    Public Property WarmDown()
        Get
            WarmDown = intWarmDown
        End Get
        Set(ByVal Value)
            intWarmDown = Value
        End Set
    End Property
    ''' <summary>
    ''' The form is shown before the chat window is hidden and the user list is filled.
    ''' </summary>
    Private Sub frmPrompt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        intUserID = clsUser.UserID
        ' Both conditions are evaluated because Or does not short-circuit; FinishedSession is what
        ' makes the button visible again.
        If UserID = 0 Or CanAddToLog = False Then
            btnSessionDetails.Visible = False
        End If
        ' Save Strokes follows the user's session default but is forced off when SessionOrigin is
        ' 5, and the chat button appears only when SessionOrigin is 10.
        chkSaveStrokes.Checked = clsUser.SessionDefaults.SaveStrokes And clsSession.SessionOrigin <> 5
        Me.Show()

        clsChat.DisplayForm(False)
        LoadUserList()
        btnChat.Visible = clsSession.SessionOrigin = 10
    End Sub

    ''' <summary>
    ''' Repeats the Load set-up without showing the form, then resets all three stage panels to the
    ''' default Control colour and blank status text.
    ''' </summary>
    Public Sub ReLoad()
        intUserID = clsUser.UserID
        If UserID = 0 Or CanAddToLog = False Then
            btnSessionDetails.Visible = False
        End If
        chkSaveStrokes.Checked = clsUser.SessionDefaults.SaveStrokes And clsSession.SessionOrigin <> 5

        clsChat.DisplayForm(False)
        LoadUserList()
        btnChat.Visible = clsSession.SessionOrigin = 10
        ' This hides the details button whatever the check above decided.
        btnSessionDetails.Visible = False
        lblWarmUpStatus.Text = ""
        pnlWarmUp.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        lblMainRowStatus.Text = ""
        pnlMainRow.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        lblWarmDownStatus.Text = ""
        pnlWarmDown.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Me.Refresh()
    End Sub

    Private Sub tmrAutoAdvance_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAutoAdvance.Tick
        ' For example, with AutoAdvance at 10 the first tick shows 9 and the tenth tick reaches 0
        ' and closes the dialog.
        intSeconds -= 1
        lblSeconds.Text = CStr(intSeconds)
        lblSeconds.Refresh()
        ' Setting DialogResult closes the form when it is shown modally. An automatic advance
        ' returns OK, the same as btnOK, so the caller moves on to the next stage.
        If intSeconds = 0 Then
            tmrAutoAdvance.Enabled = False
            ' The viewer is disposed only when the details button is visible, which
            ' FinishedSession sets.
            If btnSessionDetails.Visible Then
                Me.frmRowingLogEntries.Dispose()
            End If
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Public Sub LoadUserList()

        Dim intUserNumber As Integer

        blnLoading = True
        ' DisplayMember is Login, so FindStringExact below searches logins for the user's full
        ' name.
        comWhoAreYou.DataSource = clsUser.GetUserList(False, User.UserOrigin.RowPro)
        comWhoAreYou.DisplayMember = "Login"
        comWhoAreYou.ValueMember = "UserID"
        blnLoading = False
        If clsUser.UserID <> 0 Then
            ' FindStringExact matches the whole Login, ignoring case, and returns -1 when nothing
            ' matches, which leaves the list with no selection.
            intUserNumber = comWhoAreYou.FindStringExact(Trim(clsUser.FirstNames & " " & clsUser.Surname))
            comWhoAreYou.SelectedIndex = intUserNumber
        End If
        ' Gives the combo box focus.
        comWhoAreYou.Select()
    End Sub

    Private Sub btnSessionDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSessionDetails.Click
        Cursor.Current = Cursors.WaitCursor
        ' OK stays disabled until the modal viewer closes, so btnOK_Click cannot dispose the
        ' viewer while it is being loaded or shown.
        btnSessionDetails.Enabled = False
        btnOK.Enabled = False

        ' The loading form stays up while ShowSession builds the report for clsSession.RowID and
        ' is hidden before the viewer opens modally.
        modInit.frmLoading.ShowForm(frmLoading.conLoadingImage.Report)
        If IsNothing(frmRowingLogEntries) Then
            frmRowingLogEntries = New frmReportViewer
        End If
        frmRowingLogEntries.ShowSession(clsSession.RowID, True)

        modInit.frmLoading.Hide()

        frmRowingLogEntries.ShowDialog()
        btnSessionDetails.Enabled = True
        btnOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Only the warm up panel is marked stopped; the other panels and the countdown are left as
    ''' they are.
    ''' </summary>
    Public Sub AbortWarmUp()

        Me.Text = "Session Stopped"

        lblPrompt.Text = "Your rowing Session has been stopped."
        lblWarmUpStatus.Text = "Stopped"
        pnlWarmUp.BackColor = System.Drawing.Color.LightCoral
        Me.Refresh()


    End Sub
    ''' <summary>
    ''' With blnShowTimer, the countdown panel and timer are active only when AutoAdvance is above
    ''' 0, so a value of 0 means no automatic advance; otherwise both are turned off.
    ''' </summary>
    Private Sub WarmUpDone(ByVal blnShowTimer As Boolean)
        If blnShowTimer Then
            pnlAutoAdvance.Visible = clsUser.AutoAdvance > 0
            tmrAutoAdvance.Enabled = clsUser.AutoAdvance > 0
            intSeconds = clsUser.AutoAdvance
            lblSeconds.Text = CStr(intSeconds)
        Else
            pnlAutoAdvance.Visible = False
            tmrAutoAdvance.Enabled = False
        End If
        If WarmUp > 0 Then
            lblWarmUpStatus.Text = "Completed"
            pnlWarmUp.BackColor = System.Drawing.Color.LightGreen
        Else
            lblWarmUpStatus.Text = "None"
            pnlWarmUp.BackColor = System.Drawing.Color.Orange
        End If
        Me.Refresh()
    End Sub

    Public Sub StartMainRow()
        Me.Text = "Start Main Row"
        lblMainRow.Text = " Main Row"
        lblPrompt.Text = "Click OK or press ENTER when you are ready to start your main row."
        WarmUpDone(True)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The warm up panel is marked from WarmUp with the countdown off, and the main row is marked
    ''' stopped.
    ''' </summary>
    Public Sub AbortMainRow()
        Me.Text = "Session Stopped"
        lblPrompt.Text = "Your rowing Session has been stopped."
        WarmUpDone(False)
        lblMainRowStatus.Text = "Stopped"
        pnlMainRow.BackColor = System.Drawing.Color.LightCoral
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The details button is made visible here for every user, and all three stages are marked.
    ''' </summary>
    Public Sub FinishedSession()
        chkSaveStrokes.Visible = False
        btnSessionDetails.Visible = True
        Me.Text = "Session Finished"

        If UserID = 0 Then
            lblPrompt.Text = "You have completed your rowing Session.  If you would like to save rows to a log then you will need to create a user, either in the Control Panel or the Session Setup screen."
        Else
            lblPrompt.Text = "You have completed your rowing Session.  You can choose to view your Session Report now if you wish, or view it later from your Rowing Log."
        End If

        WarmUpDone(False)
        lblMainRowStatus.Text = "Completed"
        pnlMainRow.BackColor = System.Drawing.Color.LightGreen
        WarmDownDone()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' blnSave decides whether Save Strokes is offered and whether the prompt mentions it.
    ''' </summary>
    Public Sub StartWarmDown(ByVal blnSave As Boolean)
        chkSaveStrokes.Visible = blnSave
        Me.Text = "Start Warm Down"

        If blnSave Then
            lblPrompt.Text = "If you wish to save the stroke data from this row so you can row against it in the future then select Save Strokes.  Otherwise click OK or press ENTER when you are ready to start your warm down."
        Else
            lblPrompt.Text = "Click OK or press ENTER when you are ready to start your warm down."
        End If

        WarmUpDone(True)
        lblMainRowStatus.Text = "Completed"
        pnlMainRow.BackColor = System.Drawing.Color.LightGreen
        Me.Refresh()
    End Sub

    Public Sub AbortWarmDown()
        chkSaveStrokes.Visible = False
        Me.Text = "Session Stopped"
        lblPrompt.Text = "Your rowing Session has been stopped."
        WarmUpDone(False)
        lblMainRowStatus.Text = "Completed"
        pnlMainRow.BackColor = System.Drawing.Color.LightGreen
        lblWarmDownStatus.Text = "Stopped"
        pnlWarmDown.BackColor = System.Drawing.Color.LightCoral
        Me.Refresh()
    End Sub

    Private Sub WarmDownDone()
        If WarmDown > 0 Then
            lblWarmDownStatus.Text = "Completed"
            pnlWarmDown.BackColor = System.Drawing.Color.LightGreen
        Else
            lblWarmDownStatus.Text = "None"
            pnlWarmDown.BackColor = System.Drawing.Color.Orange
        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The warm up and warm down panels are hidden, and only the main row panel is marked.
    ''' </summary>
    Public Sub AbortInternetSession()
        chkSaveStrokes.Visible = False
        Me.Text = "Internet Session Stopped"
        lblPrompt.Text = "Your Internet Session has been stopped."

        pnlWarmUp.Visible = False
        pnlWarmDown.Visible = False
        lblMainRowStatus.Text = "Completed"
        pnlMainRow.BackColor = System.Drawing.Color.LightGreen
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Unlike FinishedSession, Save Strokes is shown and the details button is left as it was.
    ''' </summary>
    Public Sub FinishedInternetSession()
        chkSaveStrokes.Visible = True
        Me.Text = "Internet Session Finished"
        If UserID = 0 Then
            lblPrompt.Text = "You have completed your Internet Session.  If you would like to save rows to a log then you will need to create a user, either in the Control Panel or the Session Setup screen."
        Else
            lblPrompt.Text = "You have completed your Internet Session.  You can choose to view your Session Report now if you wish, or view it later from your Rowing Log."
        End If

        pnlWarmUp.Visible = False
        pnlWarmDown.Visible = False
        lblMainRowStatus.Text = "Completed"
        pnlMainRow.BackColor = System.Drawing.Color.LightGreen

        Me.Refresh()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Stop the countdown so it cannot set DialogResult again after OK has already been
        ' chosen.
        tmrAutoAdvance.Enabled = False
        ' The viewer only exists after a finished session, when this button is visible.
        If btnSessionDetails.Visible Then
            If Not IsNothing(frmRowingLogEntries) Then frmRowingLogEntries.Dispose()
            frmRowingLogEntries = Nothing
        End If
    End Sub

    Private Sub chkSaveToLog_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveToLog.CheckedChanged
        ' The user picker and Save Strokes appear only while saving to the log is ticked.
        lblUser.Visible = chkSaveToLog.Checked
        comWhoAreYou.Visible = chkSaveToLog.Checked
        chkSaveStrokes.Visible = chkSaveToLog.Checked
        If chkSaveToLog.Checked = True Then
            ' With no selection SelectedValue is Nothing, and CInt turns that into 0, the no-user
            ' value.
            intUserID = CInt(Me.comWhoAreYou.SelectedValue)
        End If
    End Sub

    Private Sub comWhoAreYou_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comWhoAreYou.SelectedIndexChanged
        If Not blnLoading Then
            intUserID = CInt(Me.comWhoAreYou.SelectedValue)
        End If
    End Sub
    ''' <summary>
    ''' While the loading form is visible, activating this form activates the loading form instead,
    ''' so it stays in front during report loading.
    ''' </summary>
    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        ' When this form is activated, ask that the current frmLoading be brought to the front as well
        If modInit.frmLoading.Visible Then
            e = Nothing
            modInit.frmLoading.Activate()
        End If
    End Sub

    Private Sub btnChat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChat.Click
        ' Shows the chat window that Load and ReLoad hide.
        clsChat.DisplayForm(True)
    End Sub

    Private Sub btnPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPause.Click
        ' Resuming re-enables the timer from the remaining intSeconds rather than restarting the
        ' count; image 0 shows running and image 1 shows paused.
        If blnPause Then
            btnPause.ImageIndex = 0
            tmrAutoAdvance.Enabled = True
        Else
            btnPause.ImageIndex = 1
            tmrAutoAdvance.Enabled = False
        End If
        btnPause.Refresh()
        blnPause = Not blnPause
    End Sub
End Class
