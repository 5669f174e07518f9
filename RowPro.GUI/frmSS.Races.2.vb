Imports RowProEngine.RowProPM
Imports Rowpro.Equipment
Imports Rowpro.Realtime.Callback
Imports Rowpro.Realtime.Interop

Partial Public Class frmSS
    Inherits System.Windows.Forms.Form

#Region " Member Variables and ENUMS "

    ''' <summary>
    ''' The current mode is kept in btnQuickRace.Tag as one of these values.
    ''' </summary>
    Private Enum RaceType
        Scheduled = 0
        Quick = 1
    End Enum

#End Region

#Region " Controls "

    Friend WithEvents pnlGraphic As System.Windows.Forms.Panel

    Friend WithEvents btnRow As System.Windows.Forms.Button

    Friend WithEvents btnQuickRace As System.Windows.Forms.Button
    Friend WithEvents btnChat As System.Windows.Forms.Button

#End Region

#Region "Re-written routines"


#Region " Internet Session connections "

    'v3.2.0.0 CR2298 Added ShowLight() and Connection.InternetConnectionM() message structure
    Private Sub ShowLight(ByVal PictureBox As PictureBox, ByVal ImageIndex As Integer)
        ' Image index 0 is shown on success, 1 while connecting or loading, and 2 on failure.
        PictureBox.Visible = True
        PictureBox.Image = Me.imlConnectionStatus.Images.Item(ImageIndex)
        PictureBox.Refresh()
    End Sub

    'v3.2.0.0 CR2298 Amended so displays the connection animation whilst attempting to connect
    'v3.2.0.0 CR0867 using imlConnectionStatus image lists and Timer().  Also set control if unable to conect
    'v3.2.0.0 CR2311 don't allow guests to view internet sessions.
    'v3.2.0.0 CR2311 start the clock when login is complete.
    Private Sub EstablishingInternetConnection()
        ' The timer is stopped before reconnecting so no refresh tick runs during the check.
        ' Clearing the stored list makes the next load rebuild the view.
        StopInternetTimer()
        lvExistingSessionList = Nothing
        ShowLight(Me.picStatus, 1)
        ' A UserID of 0 is the guest user. No connection is tried, and btnQuickRace and btnChat
        ' keep their current state.
        If clsUser.UserID = 0 Then
            ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, "You can not use Guest User to row Internet Races." & ControlChars.CrLf & "Please select another user and try again.", "", ""))
        Else
            ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, "Please Wait: checking " & ControlChars.CrLf & "Internet connection...", "", ""))
            Dim objConnectionMessage As ConnectionMessage = Connection.InternetConnection(RowProEngine.RowProPM.clsConnection.ConnectionType.RaceServer)

            With objConnectionMessage
                Select Case .Type

                    Case ConnectionMessage.MessageType.Success
                        uclRaceClock.StartClock()
                        Me.Refresh()
                        ShowLight(Me.picStatus, 0)
                        ' Only scheduled mode loads the list and restarts the refresh timer. Quick
                        ' race mode just re-enables its button.
                        If Me.btnQuickRace.Tag = RaceType.Scheduled Then
                            ShowMessage(objConnectionMessage)
                            RetrieveInternetSessions()
                            StartInternetTimer()
                        End If
                        ' SelectRaceType reads btnQuickRace.Enabled afterwards as the sign that
                        ' the connection succeeded.
                        Me.btnQuickRace.Enabled = True
                    Case Else
                        Me.btnQuickRace.Enabled = False
                        Me.Refresh()
                        ShowLight(Me.picStatus, 2)
                        ShowMessage(objConnectionMessage)
                End Select

            End With

            ' The chat button follows the chat connection, whatever the race server result.
            Me.btnChat.Enabled = Chat.Connected

        End If

    End Sub

    'v3.2.0.0 CR0867 using imlConnectionStatus image lists and Timer()
    Private Sub StartInternetTimer()
        tmrInternet.Enabled = True
        tmrInternet.Start()
    End Sub

    'v3.2.0.0 CR0867 using imlConnectionStatus image lists and Timer()
    Private Sub StopInternetTimer()
        tmrInternet.Stop()
        tmrInternet.Enabled = False
        Me.picStatus.Visible = False
        Me.picStatus.Refresh()
    End Sub

    'v3.2.0.0 CR2298 Restructured to set connection status image.
    'v3.2.0.0 CR0867 using imlConnectionStatus image list and Timer()
    'Fixes to use lvInternet control properly
    Private Sub RetrieveInternetSessions()

        'exit if we're still retrieving information from server
        If blnLoading Then Exit Sub

        'ok, declare variables
        Dim objLVI As ListViewItem
        Dim intCount As Integer
        Dim lvTemp As String()

        ' Any exception while loading goes to the Catch, which re-runs the connection check and
        ' shows its result.
        Try
            Dim blnLoadedSessions As Boolean = False
            Dim objSession As New SessionServer.InternetSession

            '-- now in progress of loading
            blnLoading = True
            ShowLight(Me.picStatus, 1)

            '-- set column widths
            Me.LsvSession.Columns.Item(0).Width = 190
            Me.LsvSession.Columns.Item(1).Width = 70
            Me.LsvSession.Columns.Item(2).Width = 100
            ' Column 3 receives the session Id and is hidden at width 0. Columns 4 and 5 get no
            ' text and are hidden as well.
            Me.LsvSession.Columns.Item(3).Width = 0
            Me.LsvSession.Columns.Item(4).Width = 0
            Me.LsvSession.Columns.Item(5).Width = 0

            lvInternet.RefreshSessionList()

            ' The view is rebuilt only if the count differs or any Id differs at the same
            ' position. For example, old Ids 5,7,9 against new Ids 5,9,7 trigger a rebuild, while
            ' an identical list keeps the current items and selection.
            If IsNothing(lvExistingSessionList) Then
                blnLoadedSessions = True
            Else
                If lvExistingSessionList.Length <> lvInternet.SessionList.Length Then
                    blnLoadedSessions = True
                Else
                    For intCount = 0 To lvExistingSessionList.Length - 1
                        If lvExistingSessionList(intCount).Id <> lvInternet.SessionList(intCount).Id Then
                            blnLoadedSessions = True
                        End If
                    Next
                End If
            End If

            If blnLoadedSessions Or blnFirstNetPass Then

                '-- add sessions
                LsvSession.Items.Clear()
                LsvSession.SmallImageList = imgListIcons
                For Each objSession In lvInternet.SessionList

                    ' Durations in seconds go through MillisecondsToString. Other units show the
                    ' raw value plus "m", so 30 becomes "30m". Start times are shown in UTC, for
                    ' example "18:30 GMT".
                    If objSession.Duration.unit = SessionServer.UnitType.seconds Then
                        Dim objFormula As New clsFormula
                        lvTemp = New String() {objSession.Name, objFormula.MillisecondsToString(objSession.Duration.value, 0), Format(objSession.Scheduled.ToUniversalTime(), "HH:mm") & " GMT", CStr(objSession.Id)}
                        ' objSession.Type is used as the image index into imgListIcons.
                        objLVI = New ListViewItem(lvTemp, objSession.Type)
                    Else
                        lvTemp = New String() {objSession.Name, objSession.Duration.value & "m", Format(objSession.Scheduled.ToUniversalTime(), "HH:mm") & " GMT", CStr(objSession.Id)}
                        objLVI = New ListViewItem(lvTemp, objSession.Type)
                    End If

                    ' Reselects the session whose Id matches intSelectedNetSession after the
                    ' rebuild.
                    If intSelectedNetSession = CInt(objSession.Id) Then objLVI.Selected = True

                    LsvSession.Items.AddRange(New System.Windows.Forms.ListViewItem() {objLVI})

                Next

                ' With no sessions the stored list is cleared, so every later refresh rebuilds the
                ' view and shows this message again.
                If LsvSession.Items.Count = 0 Then
                    ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, "No Internet Sessions are currently available for this user.", "", ""))
                    lvExistingSessionList = Nothing
                Else
                    ' If the remembered session is gone, the first row is selected so there is
                    ' always a selection.
                    If LsvSession.SelectedItems.Count = 0 Then LsvSession.Items.Item(0).Selected = True
                    ShowSessionList()
                    lvExistingSessionList = lvInternet.SessionList
                End If
                blnFirstNetPass = False

            End If
            Me.ShowLight(Me.picStatus, 0)
            blnLoading = False
        Catch ex As Exception

            'given CR1460 throw the connection error and stop trying to run a race
            EstablishingInternetConnection()
            blnLoading = False
            Exit Sub

        End Try
    End Sub

    'v3.2.0.0 CR2224 Amended to enable the user to select amongst the existing scheduled races before a specific quick race
    'v3.2.0.0 CR2224 Added Code for timer
    'v3.2.0.0 CR2311 Altered logic for display of quick race button
    Private Sub UclInternetRefresh_InternetRefresh_Click() Handles UclInternetRefresh.InternetRefresh_Click
        ' Refresh goes back to scheduled mode, which reconnects and forces a rebuild of the list.
        SelectRaceType(RaceType.Scheduled)
    End Sub
    ''' <summary>
    ''' Only a race server launch shows the internet controls. From any other origin the internet
    ''' controls are hidden again if they are showing. Either way the new mode ends up in
    ''' btnQuickRace.Tag.
    ''' </summary>
    Private Sub SelectRaceType(ByVal RaceType As RaceType)

        If clsSession.SessionOrigin = frmResultsMedia.LaunchPoint.RaceServer Then

            '-- sets screen appearance
            pnlStartType.Enabled = False
            pnlWarmUpDn.Enabled = False
            pnlSplit.Enabled = True
            pnlGraphic.Enabled = False

            If RaceType = RaceType.Quick Then

                '-- quick race info screen reset
                uclRaceClock.StopClock()
                StopInternetTimer()
                LsvSession.SendToBack()
                LsvSession.Visible = False
                UclInternetRefresh.Visible = False
                picStatus.Visible = False
                pnlQuickRace.BringToFront()
                pnlQuickRace.Visible = True
                pnlQuickRace.Refresh()
                btnQuickRace.Text = "Return to Race List "
                btnRow.Enabled = True
                txtRaceName.Focus()

            Else

                ' Set before connecting so the list is redrawn even if the server returns the same
                ' sessions.
                blnFirstNetPass = True
                btnQuickRace.Tag = RaceType
                EstablishingInternetConnection()

                'v3.2.0.0 CR2311 check user opted for quick race only if list of scheduled races is created.
                If btnQuickRace.Enabled Then

                    pnlQuickRace.SendToBack()
                    pnlQuickRace.Visible = False
                    picStatus.Visible = True
                    ' The list is brought forward only when it has rows.
                    If Me.LsvSession.Items.Count > 0 Then
                        LsvSession.BringToFront()
                        LsvSession.Visible = True
                        LsvSession.Refresh()
                    End If
                    btnQuickRace.Text = "Create Quick Race "

                End If

                UclInternetRefresh.Visible = True

            End If

            btnQuickRace.Visible = True
            btnChat.Visible = True
            btnQuickRace.Refresh()

        ElseIf btnQuickRace.Visible Then

            '-- if just generic race screen then return to normal setup
            UclInternetRefresh.Visible = False
            pnlQuickRace.Visible = False
            btnQuickRace.Visible = False
            btnChat.Visible = False
            LsvSession.Visible = True
            LsvSession.BringToFront()
            LsvSession.Refresh()

        End If

        ' The mode is stored for every origin; scheduled mode also stores it before connecting.
        btnQuickRace.Tag = RaceType

    End Sub

    'v3.2.0.0 CR2311 Altered logic to select QuickRace after displaying Race List.
    Private Sub btnQuickRace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuickRace.Click
        ' The button toggles between the two modes.
        If CInt(btnQuickRace.Tag) = RaceType.Quick Then
            SelectRaceType(RaceType.Scheduled)
        Else
            SelectRaceType(RaceType.Quick)
        End If
    End Sub

#End Region

#End Region

#Region " Chat Button Click "
    'v3.2.0.0 CR2298 Added code
    Private Sub btnChat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChat.Click
        clsChat.DisplayForm(True)
    End Sub

#End Region

#Region " Validate quick race "

    'v3.2.0.0 CR2224 Added code
    Private Function InvalidQuickRace() As Boolean
        ' Returns True when the race must not start. A name of only spaces counts as empty, and
        ' the check applies only to a quick race launched from the race server.
        If clsSession.SessionOrigin = frmResultsMedia.LaunchPoint.RaceServer AndAlso btnQuickRace.Tag = RaceType.Quick AndAlso Trim(Me.txtRaceName.Text) = "" Then
            MsgBox("Please enter a name for your Quick Race.", MsgBoxStyle.Exclamation, "No Race Name")
            Return True
        Else
            Return False
        End If

    End Function

#End Region

    ''' <summary>
    ''' Wraps FinishedMainSession as a CommandM. Execute calls it on the form given to the
    ''' constructor.
    ''' </summary>
    Public Class clsMainSessionEnded
        Inherits CommandM

        Private f As frmSS

        Public Sub New(ByVal f As frmSS)
            Me.f = f
        End Sub

        Public Overrides Sub Execute()
            f.FinishedMainSession()
        End Sub

    End Class

    ''' <summary>
    ''' Same pattern for FinishedWarmUp.
    ''' </summary>
    Public Class clsWarmUpEnded
        Inherits CommandM

        Private f As frmSS

        Public Sub New(ByVal f As frmSS)
            Me.f = f
        End Sub

        Public Overrides Sub Execute()
            f.FinishedWarmUp()
        End Sub
    End Class

    ''' <summary>
    ''' Same pattern for FinishedWarmDown.
    ''' </summary>
    Public Class clsWarmDownEnded
        Inherits CommandM

        Private f As frmSS

        Public Sub New(ByVal f As frmSS)
            Me.f = f
        End Sub

        Public Overrides Sub Execute()
            f.FinishedWarmDown()
        End Sub

    End Class

    ''' <summary>
    ''' Same pattern for FinishedPlayback.
    ''' </summary>
    Public Class clsPlaybackEnded
        Inherits CommandM

        Private f As frmSS

        Public Sub New(ByVal f As frmSS)
            Me.f = f
        End Sub

        Public Overrides Sub Execute()
            f.FinishedPlayback()
        End Sub

    End Class

End Class
