' Lets the user choose what occupies one lane of the session's field, then writes that choice back
' into the field. Show reads the lane's current type from clsSession.Field, ticks the matching
' radio button and calls OptionChanged. OptionChanged stores the chosen button's name in
' btnSelect.Tag and shows the panel, description or list for that option; for list options it
' calls LoadList, which fills the list from the database. btnSelect_Click switches on the same
' Tag, validates the input, builds the matching lane object, adds it to the field and raises
' Lane_Changed. intLane, btnSelect.Tag and blnShowMessage are the state these methods share.
Option Explicit On
Imports System.Data.OleDb
Imports RowPro.RK

Public Class frmLaneOption

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ' Clears the designer default, which has Quick Pace Boat ticked.
        chkQuickPaceBoat.Checked = False

    End Sub

    ''' <summary>
    ''' Lane number set by Show; it is used in the empty-lane text and passed to every lane object
    ''' that btnSelect_Click builds.
    ''' </summary>
    Private intLane As Integer
    ''' <summary>
    ''' The lane currently in the field, read once in Show to preset the controls.
    ''' </summary>
    Private objLane As Object
    Private objSelectedLane As Object
    ''' <summary>
    ''' True only while an error message box is open, so that frmLaneOption_Deactivate does not hide
    ''' the form behind it.
    ''' </summary>
    Private blnShowMessage As Boolean = False

    ''' <summary>
    ''' Raised after the new lane has been added to clsSession.Field, with the same object that was
    ''' added.
    ''' </summary>
    Public Event Lane_Changed(ByVal Lane As Object)

    Private Sub frmLaneOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' Presets the form from the existing lane, then opens it modally; the call returns once a
    ''' button handler or Deactivate hides the form.
    ''' </summary>
    Public Overloads Sub Show(ByVal Lane As Integer)
        intLane = Lane
        objLane = clsSession.Field.GetLane(Lane)

        lblTitle.Text = CStr(objLane.ShortDescription)
        Me.Text = "Lane " & CStr(Lane)

        rdbMeLive.Enabled = (intLane = 4)  'MeLive can only be in Lane 4

        rdbPacesetter.Enabled = clsSession.Field.AllowPaceSetter

        'Set the current selected option.
        Select Case objLane.LaneType
            ' The plain pace boat case resets the quick-pace box to 130, so values left over from
            ' an earlier lane are not shown.
            Case clsLane.conLaneType.PaceBoat
                rdbPaceBoat.Checked = True
                chkQuickPaceBoat.Checked = False
                Me.ctlPaceBox.Time = 130
                ' OptionChanged is called directly because CheckedChanged does not fire when the
                ' button was already checked, and Tag must still match the checked button.
                OptionChanged(rdbPaceBoat)
            Case clsLane.conLaneType.QuickPaceBoat
                rdbPaceBoat.Checked = True
                chkQuickPaceBoat.Checked = True

                ' A quick pace boat has no list entry, so its pace and SPM come back from the lane
                ' object into the controls.
                Me.ctlPaceBox.Time = CType(objLane, clsLane_QuickPaceBoat).Pace
                Me.ctlSPM.Value = CType(objLane, clsLane_QuickPaceBoat).SPM

                OptionChanged(rdbPaceBoat)
            Case clsLane.conLaneType.PaceSetter
                rdbPacesetter.Checked = True
                OptionChanged(rdbPacesetter)
            Case clsLane.conLaneType.PastRow
                rdbPastRow.Checked = True
                OptionChanged(rdbPastRow)
            Case clsLane.conLaneType.Competitor
                rdbCompetitor.Checked = True
                OptionChanged(rdbCompetitor)
            Case clsLane.conLaneType.Myself
                rdbMeLive.Checked = True
                OptionChanged(rdbMeLive)
            Case Else
                rdbClear.Checked = True
                OptionChanged(rdbClear)
        End Select

        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fires for the button being unchecked as well as the one being checked, and both calls go
    ''' through OptionChanged.
    ''' </summary>
    Private Sub rdbOption_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbClear.CheckedChanged, rdbMeLive.CheckedChanged, rdbCompetitor.CheckedChanged, rdbPacesetter.CheckedChanged, rdbPaceBoat.CheckedChanged, rdbPastRow.CheckedChanged
        OptionChanged(sender)
    End Sub

    ''' <summary>
    ''' sender is late bound, so it must expose name, Checked and BackColor. Both panels are hidden
    ''' first, so only the checked option's panel can end up visible.
    ''' </summary>
    Public Sub OptionChanged(ByVal sender As Object)

        'Set the tag of btnSelect to contain the name of the radio button chosen.
        btnSelect.Tag = sender.name

        'If a radiobutton has been turned off, then make everything invisible
        pnlQuickPaceBoat.Visible = False
        pnlMyself.Visible = False

        If sender.Checked Then
            ' These strings must match the radio button names exactly, because the same names are
            ' stored in btnSelect.Tag and matched again in LoadList and btnSelect_Click.
            Select Case sender.name
                Case "rdbPaceBoat"
                    pnlQuickPaceBoat.Visible = True
                    lsvSelect.Visible = True
                    lblDescription.Visible = False

                    LoadList()
                Case "rdbPacesetter"
                    lsvSelect.Visible = False
                    lblDescription.Visible = True
                    lblDescription.Text = "If you have any Pace Targets set for this row, the Pacesetter will row exactly to those targets.  So try to keep pace with the Pacesetter."
                Case "rdbPastRow"
                    lsvSelect.Visible = True
                    lblDescription.Visible = False
                    LoadList()
                Case "rdbCompetitor"
                    lsvSelect.Visible = True
                    lblDescription.Visible = False
                    LoadList()
                Case "rdbMeLive"
                    pnlMyself.Visible = True
                    ' With AllowPaceSetter on, the Myself targets panel is shown but cannot be
                    ' edited.
                    pnlMyself.Enabled = Not clsSession.Field.AllowPaceSetter
                    lsvSelect.Visible = False
                    lblDescription.Visible = False
                Case "rdbClear"
                    lsvSelect.Visible = False
                    lblDescription.Visible = True
                    lblDescription.Text = "Lane " & CStr(intLane) & " is currently empty." & vbCrLf & vbCrLf & "Click one of the buttons to the right to select a boat for Lane " & CStr(intLane) & "."
            End Select
        Else
            ' Only reached for the button being unchecked, which gets the form's background colour
            ' back.
            sender.BackColor = Me.BackColor
        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Fills lsvSelect for the option named in btnSelect.Tag, so OptionChanged must set Tag before
    ''' calling this. Each row's database Id is stored as the item's ImageIndex, which
    ''' btnSelect_Click later passes to the lane constructor.
    ''' </summary>
    Private Sub LoadList()
        Dim objLVI As ListViewItem
        Dim objConnection As OleDbConnection = Nothing
        Dim objReader As OleDbDataReader = Nothing
        Try

            Dim objDB As New clsDatabase
            Dim objFormula As clsFormula
            lsvSelect.Items.Clear()
            lsvSelect.Refresh()
            lsvSelect.Columns(0).Width = 90
            lsvSelect.Columns(1).Width = 90
            lsvSelect.Columns(2).Width = 255

            Dim objCommand As OleDbCommand

            objConnection = New OleDbConnection(DBConnectionString)
            objCommand = New OleDbCommand("", objConnection)

            ' OleDb parameters bind by position, so the order of each Add must match the
            ' placeholders in the query text from clsDatabase.
            Select Case btnSelect.Tag
                Case "rdbPastRow"
                    lsvSelect.Columns(1).Text = "Avg.Pace"
                    objCommand.Parameters.Add("@UserId", clsUser.UserID)
                    objCommand.Parameters.Add("@Distance", clsSession.Duration)
                    ' The same Duration is bound twice, once as is and once times 1000; a Duration
                    ' of 2000 gives @Distance 2000 and @Time 2000000, and the query decides which
                    ' one it matches.
                    objCommand.Parameters.Add("@Time", clsSession.Duration * 1000)
                    objCommand.CommandText = objDB.sqlGetUserRowsByDuration

                Case "rdbCompetitor"
                    lsvSelect.Columns(1).Text = "Avg.Pace"
                    objCommand.Parameters.Add("@UserId", clsUser.UserID)
                    objCommand.Parameters.Add("@Distance", clsSession.Duration)
                    objCommand.Parameters.Add("@Time", clsSession.Duration * 1000)
                    objCommand.CommandText = objDB.sqlGetOthersRowsByDuration

                Case "rdbPaceBoat"
                    lsvSelect.Columns(1).Text = "Type"
                    objCommand.Parameters.Add("@Duration", clsSession.Duration)
                    objCommand.Parameters.Add("@SessionType", clsSession.EventType)
                    objCommand.CommandText = objDB.sqlGetPaceBoatsByDuration

            End Select

            objConnection.Open()

            objFormula = New clsFormula

            objReader = objCommand.ExecuteReader

            While objReader.Read

                Select Case btnSelect.Tag
                    Case "rdbPastRow", "rdbCompetitor"
                        ' AveragePace is multiplied by 500 before formatting, so a stored 240 is
                        ' passed to MillisecondsToString as 120000.
                        objLVI = New ListViewItem(New String() {CStr(objReader("FormattedDate")), objFormula.MillisecondsToString(CDec(objReader("AveragePace") * 500), 0), CStr(objReader("Detail"))}, CInt(objReader("Id")))

                    Case "rdbPaceBoat"
                        ' Pace boat rows fill the three columns with user name, type and name,
                        ' matching the "Type" header set above.
                        objLVI = New ListViewItem(New String() {CStr(objReader("UserName")), CStr(objReader("Type")), CStr(objReader("Name"))}, CInt(objReader("Id")))

                End Select

                lsvSelect.Items.AddRange(New ListViewItem() {objLVI})
            End While

            'Position at the top the list to the first item unless it's already
            'highlighted, so the user can hit enter without having to select an item
            If lsvSelect.Items.Count > 0 Then
                lsvSelect.Items(0).Selected = True
            End If

            objConnection.Close()
            objConnection.Dispose()

            'Make sure that the last item is visible so we know that scrolling down does something
            If lsvSelect.Items.Count > 0 Then
                lsvSelect.EnsureVisible(lsvSelect.Items.Count - 1)
                lsvSelect.Items(lsvSelect.Items.Count - 1).Selected = True
                lsvSelect.EnsureVisible(lsvSelect.Items.Count - 1)
            End If
        Catch ex As Exception
            ' The flag is raised around MsgBox because the message box takes focus, which fires
            ' Deactivate; without the flag the form would hide behind the error.
            blnShowMessage = True
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, ex.Source)
            blnShowMessage = False
        Finally
            If objReader IsNot Nothing Then objReader.Close()
            If objConnection IsNot Nothing Then objConnection.Dispose()
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Clicking away from the form closes it without saving, just like Cancel.
    ''' </summary>
    Private Sub frmLaneOption_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        If Not blnShowMessage Then
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Err.Raise throws to btnSelect_Click's handler. The second argument becomes ex.Source, which
    ''' is used as the message box title, and the third becomes the message text.
    ''' </summary>
    Private Sub CheckSelectedItem(ByVal Type As String)
        If lsvSelect.Items.Count = 0 Then
            ' An empty list is reported before a missing selection, so the user is told there is
            ' nothing to pick rather than that nothing was picked.
            Err.Raise(10001, "No " & Type & "'s Available", "There are no " & Type & "'s available to select.  Please try another option.")
        Else
            If lsvSelect.SelectedItems.Count = 0 Then
                Err.Raise(10002, "No " & Type & " Selected", "You have not selected a " & Type & ".  Please select one and then press the Select button.")
            End If
        End If
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Try

            ' sender is btnSelect, so this switches on the radio button name that OptionChanged
            ' stored in its Tag.
            Select Case sender.tag
                Case "rdbPaceBoat"
                    'Check to see if the user has selected Quick Pace Boat instead
                    If chkQuickPaceBoat.Checked Then
                        ' A quick pace boat is built from the pace and SPM controls, so no list
                        ' row is needed.
                        objSelectedLane = New clsLane_QuickPaceBoat(intLane, ctlPaceBox.Time, ctlSPM.Value)
                    Else
                        CheckSelectedItem(rdbPaceBoat.Text)
                        ' ImageIndex holds the database Id that LoadList put there.
                        objSelectedLane = New clsLane_PaceBoat(intLane, lsvSelect.SelectedItems(0).ImageIndex)
                    End If
                Case "rdbPacesetter"
                    objSelectedLane = New clsLane_PaceSetter(intLane)
                Case "rdbPastRow"
                    CheckSelectedItem(rdbPastRow.Text)
                    objSelectedLane = New clsLane_PastRow(intLane, lsvSelect.SelectedItems(0).ImageIndex)
                Case "rdbCompetitor"
                    CheckSelectedItem(rdbCompetitor.Text)
                    objSelectedLane = New clsLane_Competitor(intLane, lsvSelect.SelectedItems(0).ImageIndex)
                Case "rdbMeLive"

                    'Check Min.Targets less than Max.Targets, if Max.Targets actually exist
                    If picBadPace.Visible And chkPaceTargets.Checked Then
                        Err.Raise(10003, "Invalid Pace Targets", "Minimum Pace must be less than Maximum Pace.  Please change the Pace values and then press the Select button.")
                    End If
                    If picBadSPM.Visible And chkSPMTargets.Checked Then
                        Err.Raise(10004, "Invalid SPM Targets", "Minimum SPM must be less than Maximum SPM.  Please change the SPM values and then press the Select button.")
                    End If
                    If picBadHR.Visible And chkHRTargets.Checked Then
                        Err.Raise(10005, "Invalid HR Targets", "Minimum HR must be less than Maximum HR.  Please change the HR values and then press the Select button.")
                    End If

                    ' Each unticked target pair is passed as 0 for both its minimum and its
                    ' maximum.
                    objSelectedLane = New clsLane_Myself(intLane, _
                        IIf(chkPaceTargets.Checked, ctlPaceMin.Time, 0), _
                        IIf(chkPaceTargets.Checked, ctlPaceMax.Time, 0), _
                        IIf(chkSPMTargets.Checked, ctlSPMMin.Value, 0), _
                        IIf(chkSPMTargets.Checked, ctlSPMMax.Value, 0), _
                        IIf(chkHRTargets.Checked, ctlHRMin.Value, 0), _
                        IIf(chkHRTargets.Checked, ctlHRMax.Value, 0))
                Case "rdbClear"
                    objSelectedLane = New clsLane_Empty(intLane)
            End Select

            ' Any Err.Raise above jumps straight to the Catch, so the field is updated and the
            ' event raised only when validation passes.
            clsSession.Field.Add(objSelectedLane)

            RaiseEvent Lane_Changed(objSelectedLane)

            Me.Hide()

        Catch ex As Exception
            blnShowMessage = True
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, ex.Source)
            blnShowMessage = False
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides picBadPace, which btnSelect_Click checks before it accepts Myself targets,
    ''' and beeps when the image is shown.
    ''' </summary>
    Private Sub ctlPace_Pace_Changed(ByVal sender As Object) Handles ctlPaceMin.Pace_Changed, ctlPaceMax.Pace_Changed
        If ctlPaceMin.Time <= ctlPaceMax.Time Then
            picBadPace.Visible = True
            Beep()
        Else
            picBadPace.Visible = False
        End If
        Me.Refresh()
    End Sub

    Private Sub ctlSPM_Number_Changed(ByVal sender As Object) Handles ctlSPMMin.Number_Changed, ctlSPMMax.Number_Changed
        ' Equal values count as invalid, so a minimum of 20 with a maximum of 20 shows picBadSPM.
        If ctlSPMMin.Value >= ctlSPMMax.Value Then
            picBadSPM.Visible = True
            Beep()
        Else
            picBadSPM.Visible = False
        End If
        Me.Refresh()
    End Sub

    Private Sub ctlHR_Number_Changed(ByVal sender As Object) Handles ctlHRMin.Number_Changed, ctlHRMax.Number_Changed
        ' Uses the same rule as SPM: a heart rate minimum equal to or above the maximum shows
        ' picBadHR and blocks the Myself option while its box is ticked.
        If ctlHRMin.Value >= ctlHRMax.Value Then
            picBadHR.Visible = True
            Beep()
        Else
            picBadHR.Visible = False
        End If
        Me.Refresh()
    End Sub

End Class
