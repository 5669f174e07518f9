''' <summary>
''' The Control Center's Internet tab: registers the current user with the Oarbits session
''' server (Oarbits.Logon) and lists the scheduled online sessions, where the user can register
''' for one or withdraw, or host a scheduled race of their own (Oarbits.SaveSession). frmCC
''' calls Refresh each time the tab is shown.
''' </summary>
Public Class uclOarbitsMain

    ''' <summary>
    ''' Must follow InitializeComponent, because ml_UpdateControls writes to the designer's controls
    ''' and fills the unit list; each call to it appends the two unit entries again.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ml_UpdateControls()
    End Sub

    ''' <summary>
    ''' The list is emptied before anything else, so a Guest user or a failed logon never leaves
    ''' sessions from an earlier visit on screen.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        lsvSessions.Items.Clear()

        ' UserID 0 is the Guest user, for whom the whole tab is disabled.
        Me.Enabled = (clsUser.UserID <> 0)
        If clsUser.UserID = 0 Then
            ShowMessage(ml_string(2123, "Not available for the Guest user."))
            Exit Sub
        End If

        ' The wait cursor covers the server logon and the session download, which only happens
        ' when Oarbits.Logon returns Success.
        Cursor.Current = Cursors.WaitCursor
        Select Case Oarbits.Logon()
            Case ConnectionMessage.MessageType.Success
                ShowMessage(ml_string(1270, "You are successfully connected to the Oarbits server."))
                LoadSessions()
            Case ConnectionMessage.MessageType.InvalidLogin
                ShowMessage(ml_string(834, "You are not a registered Internet User.  Please go to the Internet section of the RowPro Control Center and register yourself for Internet rowing."))
            Case ConnectionMessage.MessageType.UnauthorizedCopy
                ShowMessage(ml_string(835, "The Product Key in this copy of RowPro is invalid and has been Deactivated."))
            Case Else
                ShowMessage(ml_string(1890, "Unable to Connect"))
        End Select
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each call replaces the label's previous message, so a later message such as "no sessions"
    ''' overwrites the success text.
    ''' </summary>
    Private Sub ShowMessage(ByVal Message As String)
        ctlInternetConnectionLabel.ConnectionMessage = New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, Message, "", "")
    End Sub

    ''' <summary>
    ''' A Nothing result keeps the success message with an empty list, while an empty array shows
    ''' the "no sessions" message.
    ''' </summary>
    Private Sub LoadSessions()
        Dim objOarbits As New Oarbits
        Dim Sessions() As SessionServer.InternetSession = objOarbits.Sessions
        If Sessions Is Nothing Then Exit Sub

        For Each item As SessionServer.InternetSession In Sessions
            ' Columns are name, scheduled time in general date format, "Registered" only when the
            ' player is registered (blank otherwise), and description.
            Dim lsiItem As New ListViewItem(New String() {item.Name, Format(item.Scheduled, "g"), IIf(item.PlayerStatus = SessionServer.SessionPlayerStatus.registered, ml_string(2124, "Registered"), ""), item.Description})
            ' The session Id in Tag is what RegisterSelected sends to the server.
            lsiItem.Tag = item.Id
            lsvSessions.Items.Add(lsiItem)
        Next
        If lsvSessions.Items.Count = 0 Then
            ShowMessage(ml_string(1938, "No Online Sessions are currently available for this user."))
        End If
    End Sub

    ''' <summary>
    ''' Register True signs up for the first selected session and False withdraws; with nothing
    ''' selected it returns without reloading.
    ''' </summary>
    Private Sub RegisterSelected(ByVal Register As Boolean)
        If lsvSessions.SelectedItems.Count = 0 Then Exit Sub
        Try
            Dim objOarbits As New Oarbits
            objOarbits.Register(CInt(lsvSessions.SelectedItems(0).Tag), Register)
        Catch ex As Exception
            Messaging.MessageBox(ml_string(278, "Internet Connection"), ex.Message, Messaging.MessageBoxStyle.Exclamation)
        End Try
        ' Runs after success or failure, logging on again and reloading so the Status column shows
        ' the server's current state.
        Refresh()
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        RegisterSelected(True)
    End Sub

    Private Sub btnWithdraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWithdraw.Click
        RegisterSelected(False)
    End Sub

    Private Sub btnHost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHost.Click
        Try
            Dim objOarbits As New Oarbits
            ' The unit list holds meters then seconds, in the order of SessionServer.UnitType.
            objOarbits.SaveSession(0, txtHostName.Text, txtHostDescription.Text, CType(cboHostUnit.SelectedIndex, SessionServer.UnitType), CInt(nudHostDuration.Value), dtpHostScheduled.Value, chkHostRestricted.Checked)
        Catch ex As Exception
            Messaging.MessageBox(ml_string(278, "Internet Connection"), ex.Message, Messaging.MessageBoxStyle.Exclamation)
        End Try
        ' Reloads the list so a newly hosted session can appear.
        Refresh()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Refresh()
    End Sub

    ''' <summary>
    ''' Each text comes from ml_string by ID with an English fallback; IDs 2125, 2126 and 2128 serve
    ''' both a column and a host label.
    ''' </summary>
    Public Sub ml_UpdateControls()
        colName.Text = ml_string(2125, "Session")
        colScheduled.Text = ml_string(2126, "Scheduled")
        colStatus.Text = ml_string(2127, "Status")
        colDescription.Text = ml_string(2128, "Description")
        btnRegister.Text = ml_string(2129, "Register")
        btnWithdraw.Text = ml_string(2130, "Withdraw")
        btnRefresh.Text = ml_string(2131, "Refresh")
        grpHost.Text = ml_string(2132, "Host a Scheduled Race")
        lblHostName.Text = ml_string(2125, "Session")
        lblHostDescription.Text = ml_string(2128, "Description")
        lblHostDuration.Text = ml_string(2133, "Duration")
        lblHostScheduled.Text = ml_string(2126, "Scheduled")
        chkHostRestricted.Text = ml_string(2134, "Restricted")
        btnHost.Text = ml_string(2135, "Host")
        cboHostUnit.Items.AddRange(New String() {ml_string(2136, "Meters"), ml_string(2137, "Seconds")})
        ' Index 0 makes Meters the default unit.
        cboHostUnit.SelectedIndex = 0
    End Sub

End Class
