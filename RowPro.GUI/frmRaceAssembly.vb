' Shows the waiting room for an internet race session: up to eight boats are listed with their
' connection status, and the server is polled until the session starts or the user withdraws.
' Callers open it through the ShowDialog overload that takes the Internet session, because Load
' and every refresh read that object. Load, the timer tick and the refresh control all run
' LoadBoatList. LoadBoatList pauses the timer while it talks to the server and restarts it unless
' the form is closing. The dialog ends with OK when the server reports the session in progress,
' and with Cancel when the user withdraws.
Option Strict Off
Option Explicit On

Imports com_solvonixwww
Imports System.ComponentModel

Public Class frmRaceAssembly

    Private lvExistingBoatList() As InternetBoat
    Private lvInternet As Internet
    Private blnFirstNetPass As Boolean = True
    Private blnClosing As Boolean = False
    Private strSessionID As String
    ''' <summary>
    ''' Reset at the start of each LoadBoatList pass and raised only inside GetImage, so it holds
    ''' the checked-in count of the latest pass.
    ''' </summary>
    Private intNumCheckedIn As Integer

    ''' <summary>
    ''' The session must be stored before the base ShowDialog runs, since the Load handler reads
    ''' lvInternet at once.
    ''' </summary>
    Overloads Function ShowDialog(ByVal InternetSession As Internet, ByRef owner As IWin32Window) As DialogResult
        Me.lvInternet = InternetSession
        Return Me.ShowDialog(owner)
    End Function

    Private Sub frmRaceAssembly_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Format Screen
        uclRaceClock.BackColor = pnlStartClock.BackColor
        uclRaceClock.StartClock(Now)

        'Set Data
        lblSessionName.Text = lvInternet.SelectedSession.Name
        If lvInternet.SelectedSession.Type = sessionType.QuickRace Then
            lblSessionStart.Text = "Now"
        Else
            ' Scheduled sessions show their start in UTC; a 14:30 start on a UTC+1 machine shows
            ' as "13:30 GMT".
            lblSessionStart.Text = Format(lvInternet.SelectedSession.Scheduled.ToUniversalTime, "HH:mm") & " GMT"
        End If

        Me.ShowLight(picStatus, 0)
        Me.LoadBoatList()
        tmrRefresh.Enabled = True
        tmrRefresh.Start()

    End Sub

    Private Sub tmrRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRefresh.Tick
        Call Me.LoadBoatList()
    End Sub

    Private Sub LoadBoatList()
        Dim intRowerLabel As Integer
        Dim strBoatName As String
        Dim lvBoat As New InternetBoat
        Dim intCountEx, intCountNew As Integer
        Dim blnUpdateList As Boolean = False
        Try
            ' The timer is held off for the whole network round trip, so a slow server cannot
            ' trigger a second overlapping refresh.
            tmrRefresh.Enabled = False
            Me.intNumCheckedIn = 0
            Me.ShowLight(picStatus, 1)
            ' Light 1 stays up while RefreshBoatList runs, then drops back to 0 once it returns,
            ' or turns to 2 in the Catch if the pass fails.
            lvInternet.RefreshBoatList()

            'Determine if the boatlist has changed...only update GUI if it has changed
            If IsNothing(lvExistingBoatList) Then
                blnUpdateList = True
            Else
                If lvExistingBoatList.Length <> lvInternet.BoatList.Length Then
                    blnUpdateList = True
                Else
                    For intCountEx = 0 To lvExistingBoatList.Length - 1
                        If lvExistingBoatList(intCountEx).BoatNo <> lvInternet.BoatList(intCountEx).BoatNo Then
                            blnUpdateList = True
                        End If
                    Next
                End If
            End If

            Me.ShowLight(picStatus, 0)

            For intCountNew = 0 To 7
                ' Boats fill the rows from the top down: boat 0 goes to row 8, boat 1 to row 7,
                ' and boat 7 to row 1.
                intRowerLabel = 8 - intCountNew 'Array always starts at zero

                If intCountNew <= lvInternet.BoatList.Length - 1 Then
                    'Create new lvBoat
                    lvBoat = New InternetBoat
                    lvBoat = lvInternet.BoatList(intCountNew)
                    strBoatName = lvBoat.rowers(0).Name
                    Select Case intRowerLabel
                        Case 8
                            lblRowerName8.Text = strBoatName
                            picRowerStatus8.Image = imlUserConnection.Images(Me.GetImage(lvBoat.State))
                            ' Only the boat in the first slot decides the Proceed button, which is
                            ' enabled when that boat's BoatNo is 0; this also moves focus through
                            ' btnProceed_EnabledChanged.
                            btnProceed.Enabled = lvBoat.BoatNo = 0
                            btnProceed.Refresh()
                        Case 7
                            lblRowerName7.Text = strBoatName
                            picRowerStatus7.Image = imlUserConnection.Images(Me.GetImage(lvBoat.State))
                        Case 6
                            lblRowerName6.Text = strBoatName
                            picRowerStatus6.Image = imlUserConnection.Images(Me.GetImage(lvBoat.State))
                        Case 5
                            lblRowerName5.Text = strBoatName
                            picRowerStatus5.Image = imlUserConnection.Images(Me.GetImage(lvBoat.State))
                        Case 4
                            lblRowerName4.Text = strBoatName
                            picRowerStatus4.Image = imlUserConnection.Images(Me.GetImage(lvBoat.State))
                        Case 3
                            lblRowerName3.Text = strBoatName
                            picRowerStatus3.Image = imlUserConnection.Images(Me.GetImage(lvBoat.State))
                        Case 2
                            lblRowerName2.Text = strBoatName
                            picRowerStatus2.Image = imlUserConnection.Images(Me.GetImage(lvBoat.State))
                        Case 1
                            lblRowerName1.Text = strBoatName
                            picRowerStatus1.Image = imlUserConnection.Images(Me.GetImage(lvBoat.State))
                    End Select
                    'Update the ready state
                    lvBoat.rowers(0).State = rowerState.ready
                Else
                    ' Slots past the end of the server list are blanked with image 3, so a boat
                    ' that has left no longer shows.
                    strBoatName = " "
                    Select Case intRowerLabel
                        Case 7
                            lblRowerName7.Text = strBoatName
                            picRowerStatus7.Image = imlUserConnection.Images(3)
                        Case 6
                            lblRowerName6.Text = strBoatName
                            picRowerStatus6.Image = imlUserConnection.Images(3)
                        Case 5
                            lblRowerName5.Text = strBoatName
                            picRowerStatus5.Image = imlUserConnection.Images(3)
                        Case 4
                            lblRowerName4.Text = strBoatName
                            picRowerStatus4.Image = imlUserConnection.Images(3)
                        Case 3
                            lblRowerName3.Text = strBoatName
                            picRowerStatus3.Image = imlUserConnection.Images(3)
                        Case 2
                            lblRowerName2.Text = strBoatName
                            picRowerStatus2.Image = imlUserConnection.Images(3)
                        Case 1
                            lblRowerName1.Text = strBoatName
                            picRowerStatus1.Image = imlUserConnection.Images(3)
                    End Select
                End If
                pnlRowerList.Refresh()
            Next

            'Modify the text on the start button
            If lvInternet.SelectedSession.Type = sessionType.QuickRace Then
                ' For a quick race only our own check-in counts, so a count of 1 offers to go on
                ' without the others.
                If intNumCheckedIn = 1 Then 'We are only counting ourself
                    btnProceed.Text = "Proceed without No-Shows "
                Else
                    btnProceed.Text = "Proceed to Start "
                End If

            Else
                ' Only boats in the checkedIn state add to the count, so with 5 boats of which 3
                ' are checked in and 2 ready, the button reads "Proceed without No-Shows".
                If intNumCheckedIn = lvInternet.BoatList.Length Then
                    btnProceed.Text = "Proceed to Start "
                Else
                    btnProceed.Text = "Proceed without No-Shows "
                End If
            End If

            btnProceed.Refresh()

            'Check to see if the server has progressed...if it has, then
            '   set the dialog result to okay.
            If lvInternet.GetSessionState(lvInternet.SelectedSession.Id) = sessionState.inProgress Then
                ' Once the server moves the session to inProgress, the form closes itself with OK,
                ' with no user action needed.
                Me.DialogResult = DialogResult.OK
                Me.Close()
                Me.Refresh()
            End If

        Catch ex As Exception
            ' Any failure in the pass, whether network or display, marks the top row with image 1
            ' and shows error light 2 instead of raising.
            picRowerStatus8.Image = imlUserConnection.Images(1)
            Me.ShowLight(picStatus, 2)
        Finally
            ' blnClosing is set by the Closing handler, so a pass that ends during closing does
            ' not restart the disposed timer.
            If Not blnClosing Then
                tmrRefresh.Enabled = True
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Maps a boat state to an image index in imlUserConnection, and also counts checked-in boats
    ''' as a side effect. Any state not listed falls out of the Select and returns the Integer
    ''' default 0, the same image as checkedIn, but it is not counted.
    ''' </summary>
    Private Function GetImage(ByVal BoatState As boatState) As Integer
        Select Case BoatState
            Case boatState.ready
                Return 2 'ready
            Case boatState.checkedIn
                intNumCheckedIn += 1
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Used in this form with index 0 when idle, 1 during a refresh and 2 after an error.
    ''' </summary>
    Private Sub ShowLight(ByVal PictureBox As PictureBox, ByVal ImageIndex As Integer)

        PictureBox.Visible = True
        PictureBox.Image = imlConnectionStatus.Images(ImageIndex)
        PictureBox.Refresh()
    End Sub
    
    Private Sub btnWithdrawDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWithdrawDefault.Click
        Dim blnWithdraw As Boolean

        ' The timer is stopped while the modal question is open, so no refresh can close the form
        ' underneath it; it resumes only if the user says No.
        tmrRefresh.Enabled = False
        blnWithdraw = MsgBox("Are you sure you want to withdraw from this Internet Session?", MsgBoxStyle.YesNo, "Withdraw from Session") = MsgBoxResult.Yes
        If blnWithdraw Then
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        Else
            tmrRefresh.Enabled = True
        End If

    End Sub

    Private Sub frmRaceAssembly_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' blnClosing is set before the timer is stopped and disposed, so any refresh still running
        ' sees it in its Finally block.
        Me.Hide()
        blnClosing = True
        tmrRefresh.Enabled = False
        tmrRefresh.Dispose()
        uclRaceClock.StopClock()
        Me.Close()

    End Sub

    Private Sub btnChat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChat.Click
        clsChat.DisplayForm(True)
    End Sub


    ''' <summary>
    ''' A manual refresh takes the same path as a timer tick, including the pause and restart of the
    ''' timer.
    ''' </summary>
    Private Sub uclInternetRefresh_InternetRefresh_Click() Handles uclInternetRefresh.InternetRefresh_Click
        Me.LoadBoatList()
    End Sub

    Private Sub btnProceed_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProceed.EnabledChanged
        ' Focus goes to Proceed when it becomes available, and otherwise goes to Chat.
        If btnProceed.Enabled = True Then
            btnProceed.Focus()
        Else
            btnChat.Focus()
        End If

    End Sub
End Class
