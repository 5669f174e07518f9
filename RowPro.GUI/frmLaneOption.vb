' Lets the user choose what fills one lane of the session's field: a listed or quick pace boat,
' the pacesetter, a past row, a competitor row, themselves live with optional targets, or nothing.
' ShowMe reads the lane now in the field, checks the matching radio button and runs OptionChanged.
' OptionChanged stores that button's name in btnSelect.Tag, and both LoadList and btnSelect_Click
' branch on the Tag, so it has to be set first. LoadList fills lsvSelect from the database and
' keeps each row's Id as the item's ImageKey. btnSelect_Click turns the choice into a lane object,
' adds it to clsSession.Field and raises Lane_Changed. Clicking a list column rebuilds the ORDER
' BY text, saves it in the user settings and reloads the list.
Imports RowPro.RK.clsLane

Public Class frmLaneOption

#Region " Variables & Objects "

    ''' <summary>
    ''' Raised only when Select succeeds, carrying the lane object that was just added to the field.
    ''' </summary>
    Event Lane_Changed(ByVal Lane As Object)

    ''' <summary>
    ''' intLane is the lane number given to ShowMe, objLane is the lane already in the field when
    ''' the dialog opens, and objSelectedLane is the lane that btnSelect_Click builds.
    ''' </summary>
    Private intLane As Integer
    Private objLane As Object
    Private objSelectedLane As Object
    Private blnShowMessage As Boolean = False

    'load sort order
    Private gvintSortColIndex As Integer = 0
    ''' <summary>
    ''' Holds ORDER BY text such as "3 DESC". It is read from the user settings on Load and
    ''' rewritten on each column click, and LoadList appends it only when it passes a character
    ''' check.
    ''' </summary>
    Private gvstrSortBy As String
    Private gvstrSortDirection As String

#End Region

#Region "Form Load Event "

    Private Sub frmLaneOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Clears the designer default (Quick Pace Boat ticked) unless ShowMe opened a lane that
        ' holds a quick pace boat.
        Me.chkQuickPaceBoat.Checked = (objLane IsNot Nothing AndAlso objLane.LaneType = clsLane.conLaneType.QuickPaceBoat)

        ' Only the direction is recovered from the saved order. gvintSortColIndex stays at 0, so a
        ' first click on the second list column flips the loaded direction instead of starting at
        ' ASC.
        gvstrSortBy = UserSettings.GetInstance.GetSettingValue(clsUser.UserID, UserSettings.SettingType.LaneOptionSortOrder)

        If gvstrSortBy.Contains("DESC") Then
            gvstrSortDirection = "DESC"
        Else
            gvstrSortDirection = "ASC"
        End If

    End Sub

#End Region

#Region "Display Dialog "

    ''' <summary>
    ''' Prepares the controls from the lane already in the field, then blocks in ShowDialog until
    ''' the form closes. Load runs inside that call, after the setup here.
    ''' </summary>
    Public Sub ShowMe(ByVal Lane As Integer, ByVal owner As System.Windows.Forms.IWin32Window)

        intLane = Lane
        objLane = clsSession.Field.GetLane(Lane)
        lblTitle.Text = objLane.ShortDescription
        Me.Text = ml_string(1038, "Lane ") & Lane

        ' The live option is offered only in lane 4, and Pacesetter only when the field allows it.
        rdbMeLive.Enabled = (intLane = 4)
        rdbPacesetter.Enabled = clsSession.Field.AllowPaceSetter

        ' Each branch calls OptionChanged itself. If the button was already checked, setting
        ' Checked raises no CheckedChanged, and the direct call still makes the panels, Tag and
        ' list match the lane.
        Select Case objLane.LaneType
            Case clsLane.conLaneType.PaceBoat
                Me.rdbPaceBoat.Checked = True
                Me.chkQuickPaceBoat.Checked = False
                ' A plain pace boat gives the quick pace box a default of 130. A quick pace boat
                ' copies its own Pace and SPM instead.
                Me.ctlPaceBox.Time = 130
                Me.OptionChanged(Me.rdbPaceBoat)
            Case clsLane.conLaneType.QuickPaceBoat
                Me.rdbPaceBoat.Checked = True
                Me.chkQuickPaceBoat.Checked = True
                Me.ctlPaceBox.Time = CType(objLane, clsLane_QuickPaceBoat).Pace
                Me.ctlSPM.Value = CType(objLane, clsLane_QuickPaceBoat).SPM
                Me.OptionChanged(Me.rdbPaceBoat)
            Case clsLane.conLaneType.PaceSetter
                Me.rdbPacesetter.Checked = True
                Me.OptionChanged(Me.rdbPacesetter)
            Case clsLane.conLaneType.PastRow
                Me.rdbPastRow.Checked = True
                Me.OptionChanged(Me.rdbPastRow)
            Case clsLane.conLaneType.Competitor
                Me.rdbCompetitor.Checked = True
                Me.OptionChanged(Me.rdbCompetitor)
            Case clsLane.conLaneType.Myself
                Me.rdbMeLive.Checked = True
                Me.OptionChanged(Me.rdbMeLive)
            ' Every other lane type opens on Clear.
            Case Else
                Me.rdbClear.Checked = True
                Me.OptionChanged(Me.rdbClear)
        End Select

        Me.ShowDialog(owner)

    End Sub

#End Region

#Region "Option Radio Button - Selection "

    Private Sub rdbOption_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbPaceBoat.CheckedChanged, rdbPacesetter.CheckedChanged, rdbPastRow.CheckedChanged, rdbCompetitor.CheckedChanged, rdbClear.CheckedChanged, rdbMeLive.CheckedChanged

        ' The event fires for the button that loses its check and for the one that gains it. Only
        ' the gaining one acts, so a switch runs OptionChanged once.
        If sender.Checked Then Me.OptionChanged(sender)

    End Sub

    ''' <summary>
    ''' Makes sender the only checked option, records it in the Tag, then shows the panel, list or
    ''' description that belongs to it. A listed option reloads the list.
    ''' </summary>
    Public Sub OptionChanged(ByVal sender As Object)

        Dim ctl As Control

        ' Only radio buttons that sit directly in the form's Controls are unchecked here. Buttons
        ' nested inside a panel are not visited.
        For Each ctl In Me.Controls
            If TypeOf ctl Is RadioButton Then
                If ctl.Name <> sender.Name Then
                    DirectCast(ctl, RadioButton).Checked = False
                End If
            End If
        Next

        ' Must happen before LoadList below, which picks its query from the Tag.
        Me.btnSelect.Tag = sender.name

        ' Both panels are hidden first, so only the chosen option's panel can show.
        Me.pnlQuickPaceBoat.Visible = False
        Me.pnlMyself.Visible = False

        If sender.Checked Then

            Select Case sender.name
                Case "rdbPaceBoat"
                    Me.pnlQuickPaceBoat.Visible = True
                    Me.lsvSelect.Visible = True
                    Me.lblDescription.Visible = False
                    Me.LoadList()

                Case "rdbPacesetter"
                    Me.lsvSelect.Visible = False
                    Me.lblDescription.Visible = True
                    Me.lblDescription.Text = ml_string(1039, "If you have any Pace Targets set for this row, the Pacesetter will row exactly to those targets.  So try to keep pace with the Pacesetter.")

                Case "rdbPastRow"
                    Me.lsvSelect.Visible = True
                    Me.lblDescription.Visible = False
                    Me.LoadList()

                Case "rdbCompetitor"
                    Me.lsvSelect.Visible = True
                    Me.lblDescription.Visible = False
                    Me.LoadList()

                Case "rdbMeLive"
                    Me.pnlMyself.Visible = True
                    ' The target inputs can be edited only when the field does not allow the
                    ' pacesetter.
                    Me.pnlMyself.Enabled = Not clsSession.Field.AllowPaceSetter
                    Me.lsvSelect.Visible = False
                    Me.lblDescription.Visible = False

                Case "rdbClear"
                    Me.lsvSelect.Visible = False
                    Me.lblDescription.Visible = True
                    ' {0} is a line break and {1} the lane number. For lane 3 the text reads "Lane
                    ' 3 is currently empty.", then a blank line, then the instruction.
                    Me.lblDescription.Text = String.Format(ml_string(1040, "Lane {1} is currently empty.{0}{0}Click one of the buttons to the right to select a boat for Lane {1}."), ControlChars.NewLine, intLane)
            End Select

        Else
            ' Reached only when OptionChanged is called directly with an unchecked button, because
            ' the CheckedChanged handler filters those out.
            sender.BackColor = Me.BackColor

        End If

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Queries the rows for the option recorded in btnSelect.Tag, fills the three list columns and
    ''' preselects the last row.
    ''' </summary>
    Private Sub LoadList()

        Dim strList() As String
        Dim clsListItem As ListViewItem
        Dim clsCmd As RowPro.OleDb.OleDbCommand
        Dim clsDR As RowPro.OleDb.OleDbDataReader
        Dim clsCn As RowPro.OleDb.OleDbConnection
        Dim sqlSort As String

        Try

            ' The list is cleared before the query, so a failure leaves it empty or partly filled.
            Me.lsvSelect.Items.Clear()
            Me.lsvSelect.Refresh()

            Me.lsvSelect.Columns(0).Text = ml_string(491, "Date")
            Me.lsvSelect.Columns(0).Width = 90
            Me.lsvSelect.Columns(1).Width = 90
            Me.lsvSelect.Columns(2).Width = 255

            clsCn = New RowPro.OleDb.OleDbConnection(db.DBConnectionString)
            clsCmd = New RowPro.OleDb.OleDbCommand("", clsCn)

            ' The sort text is joined into the SQL, so it is added only if it holds nothing but
            ' word characters, spaces, commas, dots and brackets, as "3 DESC" does. If it is still
            ' Nothing, & "" turns it into an empty string, the + fails, and no ORDER BY is added.
            If System.Text.RegularExpressions.Regex.IsMatch(gvstrSortBy & "", "^[\w\s,\.\[\]]+$") Then
                sqlSort = " ORDER BY  " & gvstrSortBy
            Else
                sqlSort = ""
            End If

            ' LoadList is called only for the three options handled here.
            Select Case Me.btnSelect.Tag
                Case "rdbPastRow"

                    Me.lsvSelect.Columns(1).Text = "Avg.Pace"
                    clsCmd.Parameters.AddWithValue("@UserId", clsUser.UserID)
                    clsCmd.Parameters.AddWithValue("@Distance", clsSession.Duration)
                    ' @Time is Duration times 1000, so a Duration of 2000 gives 2000000.
                    clsCmd.Parameters.AddWithValue("@Time", clsSession.Duration * 1000)
                    clsCmd.CommandText = db.sqlGetUserRowsByDuration & sqlSort

                Case "rdbCompetitor"
                    Me.lsvSelect.Columns(1).Text = "Avg.Pace"
                    clsCmd.Parameters.AddWithValue("@UserId", clsUser.UserID)
                    clsCmd.Parameters.AddWithValue("@Distance", clsSession.Duration)
                    clsCmd.Parameters.AddWithValue("@Time", clsSession.Duration * 1000)
                    clsCmd.CommandText = db.sqlGetOthersRowsByDuration & sqlSort

                Case "rdbPaceBoat"
                    Me.lsvSelect.Columns(0).Text = ml_string(270, "UserName")
                    Me.lsvSelect.Columns(1).Text = ml_string(224, "Type")
                    clsCmd.Parameters.AddWithValue("@Duration", clsSession.Duration)
                    clsCmd.Parameters.AddWithValue("@SessionType", clsSession.EventType)
                    clsCmd.CommandText = db.sqlGetPaceBoatsByDuration & sqlSort
            End Select

            ' The connection opens only after the command text and parameters are set.
            clsCn.Open()

            Dim clsFormula As clsFormula = New clsFormula

            clsDR = clsCmd.ExecuteReader()

            While clsDR.Read()

                Select Case Me.btnSelect.Tag

                    Case "rdbPastRow", "rdbCompetitor"

                        ReDim strList(2)
                        strList(0) = clsDR.Item("FormattedDate")
                        ' AveragePace is multiplied by 500 before MillisecondsToString formats it.
                        strList(1) = clsFormula.MillisecondsToString(clsDR.Item("AveragePace") * 500, 1)
                        strList(2) = clsDR.Item("Detail")

                        ' The row Id is stored as the item's ImageKey, and btnSelect_Click reads
                        ' it back with CInt to build the lane.
                        clsListItem = New ListViewItem(strList, clsDR.Item("Id").ToString)
                        Me.lsvSelect.Items.AddRange(New ListViewItem() {clsListItem})

                    Case "rdbPaceBoat"

                        ReDim strList(2)
                        strList(0) = clsDR.Item("UserName")
                        strList(1) = clsDR.Item("Type")
                        strList(2) = clsDR.Item("Name")

                        clsListItem = New ListViewItem(strList, clsDR.Item("Id").ToString)
                        Me.lsvSelect.Items.AddRange(New ListViewItem() {clsListItem})

                End Select
            End While

            clsCn.Close()
            clsCn.Dispose()

            'select the last one in the list
            If Me.lsvSelect.Items.Count > 0 Then
                Me.lsvSelect.EnsureVisible(Me.lsvSelect.Items.Count - 1)
                Me.lsvSelect.Items(Me.lsvSelect.Items.Count - 1).Selected = True
                Me.lsvSelect.EnsureVisible(Me.lsvSelect.Items.Count - 1)
            End If

        Catch ex As Exception
            ' Database errors appear in a message box and leave the dialog open.
            Messaging.MessageBox(ex.Source, ex.Message, Messaging.MessageBoxStyle.Hand)
        Finally
            ' The reader is closed and the connection disposed on both the success and the error
            ' path.
            If clsDR IsNot Nothing Then clsDR.Close()
            If clsCn IsNot Nothing Then clsCn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Raises 10001 when the list is empty and 10002 when nothing is selected. Err.Raise puts the
    ''' formatted title into Source and the text into Message, and btnSelect_Click shows both.
    ''' </summary>
    Private Sub CheckSelectedItem(ByVal Type As String)

        If Me.lsvSelect.Items.Count = 0 Then
            Err.Raise(10001, String.Format(ml_string(1325, "No {0}'s Available"), Type), String.Format(ml_string(1324, "There are no {0}'s available to select.  Please try another option."), Type))

        ElseIf Me.lsvSelect.SelectedItems.Count = 0 Then
            Err.Raise(10002, String.Format(ml_string(1045, "No {0} Selected"), Type), String.Format(ml_string(1046, "You have not selected a {0}.  Please select one and then press the Select button."), Type))

        End If

    End Sub

#End Region

#Region "Button - Select "

    ''' <summary>
    ''' btnSelect has DialogResult OK, but when a check fails the message is shown and the dialog
    ''' stays open. The lane is added to the field before Lane_Changed is
    ''' raised.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click

        Try

            Select Case Me.btnSelect.Tag

                Case "rdbPaceBoat"
                    ' A quick pace boat is built from the pace and SPM inputs and skips the list
                    ' check.
                    If Me.chkQuickPaceBoat.Checked Then
                        objSelectedLane = New clsLane_QuickPaceBoat(intLane, Me.ctlPaceBox.Time, Me.ctlSPM.Value)
                    Else
                        ' The check must come before SelectedItems(0), which fails when nothing is
                        ' selected.
                        Me.CheckSelectedItem(rdbPaceBoat.Text)
                        objSelectedLane = New clsLane_PaceBoat(intLane, CInt(Me.lsvSelect.SelectedItems(0).ImageKey))
                    End If

                Case "rdbPacesetter"
                    objSelectedLane = New clsLane_PaceSetter(intLane)

                Case "rdbPastRow"
                    Me.CheckSelectedItem(rdbPastRow.Text)
                    objSelectedLane = New clsLane_PastRow(intLane, CInt(Me.lsvSelect.SelectedItems(0).ImageKey))

                Case "rdbCompetitor"
                    Me.CheckSelectedItem(rdbCompetitor.Text)
                    objSelectedLane = New clsLane_Competitor(intLane, CInt(Me.lsvSelect.SelectedItems(0).ImageKey))

                Case "rdbMeLive" 'Check Min/Max Pace
                    ' The picBad flags come from the target handlers below. A bad range blocks
                    ' Select only if its targets box is ticked.
                    If Me.picBadPace.Visible And Me.chkPaceTargets.Checked Then Err.Raise(10003, ml_string(1047, "Invalid Pace Targets"), ml_string(1048, "Minimum Pace must be less than Maximum Pace.  Please change the Pace values and then press the Select button."))
                    If Me.picBadSPM.Visible And Me.chkSPMTargets.Checked Then Err.Raise(10004, ml_string(1049, "Invalid SPM Targets"), ml_string(1050, "Minimum SPM must be less than Maximum SPM.  Please change the SPM values and then press the Select button."))
                    If Me.picBadHR.Visible And Me.chkHRTargets.Checked Then Err.Raise(10005, ml_string(1051, "Invalid HR Targets"), ml_string(1052, "Minimum HR must be less than Maximum HR.  Please change the HR values and then press the Select button."))
                    ' Each unticked target group passes 0 for both minimum and maximum. With only
                    ' SPM ticked at 20 and 28, the lane gets pace 0,0, SPM 20,28 and HR 0,0.
                    objSelectedLane = New clsLane_Myself(intLane, IIf(Me.chkPaceTargets.Checked(), Me.ctlPaceMin.Time(), 0), IIf(Me.chkPaceTargets.Checked(), Me.ctlPaceMax.Time(), 0), IIf(Me.chkSPMTargets.Checked(), Me.ctlSPMMin.Value(), 0), IIf(Me.chkSPMTargets.Checked(), Me.ctlSPMMax.Value(), 0), IIf(Me.chkHRTargets.Checked(), Me.ctlHRMin.Value(), 0), IIf(Me.chkHRTargets.Checked(), Me.ctlHRMax.Value(), 0))

                Case "rdbClear"
                    objSelectedLane = New clsLane_Empty(intLane)

            End Select

            clsSession.Field.Add(objSelectedLane)

            RaiseEvent Lane_Changed(objSelectedLane)

        Catch ex As Exception
            ' blnShowMessage is True only while the message box is open.
            blnShowMessage = True
            Messaging.MessageBox(ex.Source, ex.Message, Messaging.MessageBoxStyle.Hand)
            blnShowMessage = False
            ' Setting None cancels the close that btnSelect's OK result would cause.
            Me.DialogResult = DialogResult.None
        End Try

    End Sub

#End Region

#Region "Quick Pace Boat Controls "

    ''' <summary>
    ''' Editing the pace or the SPM ticks Quick Pace Boat, so Select builds a quick pace boat from
    ''' these values rather than from the list.
    ''' </summary>
    Private Sub ctlPaceBox_Pace_Changed(ByVal sender As Object) Handles ctlPaceBox.Pace_Changed
        Me.chkQuickPaceBoat.Checked = True
    End Sub

    Private Sub ctlSPM_Number_Changed1(ByVal sender As Object) Handles ctlSPM.Number_Changed
        Me.chkQuickPaceBoat.Checked = True
    End Sub

#End Region

#Region "Boat Targets "

    ''' <summary>
    ''' Flags pace when Min Time is less than or equal to Max Time. Min 125 with Max 130 is flagged,
    ''' while Min 130 with Max 125 clears the flag. Every change beeps while the flag is set.
    ''' </summary>
    Private Sub ctlPace_Pace_Changed(ByVal sender As Object) Handles ctlPaceMin.Pace_Changed, ctlPaceMax.Pace_Changed
        If Me.ctlPaceMin.Time <= Me.ctlPaceMax.Time Then
            Me.picBadPace.Visible = True
            Beep()
        Else
            Me.picBadPace.Visible = False
        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Equal values count as bad, so 24 and 24 shows the SPM flag.
    ''' </summary>
    Private Sub ctlSPM_Number_Changed(ByVal sender As Object) Handles ctlSPMMin.Number_Changed, ctlSPMMax.Number_Changed
        If Me.ctlSPMMin.Value >= Me.ctlSPMMax.Value Then
            Me.picBadSPM.Visible = True
            Beep()
        Else
            Me.picBadSPM.Visible = False
        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Works like the SPM check: the flag shows whenever the minimum is not below the maximum.
    ''' </summary>
    Private Sub ctlHR_Number_Changed(ByVal sender As Object) Handles ctlHRMin.Number_Changed, ctlHRMax.Number_Changed
        If Me.ctlHRMin.Value >= Me.ctlHRMax.Value Then
            Me.picBadHR.Visible = True
            Beep()
        Else
            Me.picBadHR.Visible = False
        End If
        Me.Refresh()
    End Sub

#End Region

#Region "ListView Column Click Sort "

    ''' <summary>
    ''' Turns a column click into an ordinal ORDER BY for the query, saves it and reloads the list.
    ''' </summary>
    Private Sub lsvSelect_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvSelect.ColumnClick

        'Sort and cache in settings
        Try

            ' A click on the column sorted last flips the direction, and a click on any other
            ' column starts at ASC.
            If gvintSortColIndex = (e.Column - 1) Then

                If gvstrSortDirection = "ASC" Then
                    gvstrSortDirection = "DESC"
                Else
                    gvstrSortDirection = "ASC"
                End If
            Else
                gvstrSortDirection = "ASC"
            End If

            gvintSortColIndex = e.Column - 1
            ' Columns 0, 1 and 2 become indexes -1, 0 and 1, and then ordinals 2, 3 and 4. For
            ' example, a first click on the third column gives index 1, which differs from 0, so
            ' the order is "4 ASC". Clicking it again gives "4 DESC".
            Select Case gvintSortColIndex
                Case -1
                    gvstrSortBy = "2 " & gvstrSortDirection
                Case 0
                    gvstrSortBy = "3 " & gvstrSortDirection
                Case 1
                    gvstrSortBy = "4 " & gvstrSortDirection
            End Select

            ' Saved before the reload, so Load restores the direction the next time the dialog
            ' opens.
            UserSettings.GetInstance.SetSettingValue(clsUser.UserID, UserSettings.SettingType.LaneOptionSortOrder, gvstrSortBy)

            LoadList()

        Catch ex As Exception
            ' Errors here only beep. LoadList shows its own errors inside LoadList.
            Beep()
        End Try

    End Sub

#End Region

End Class
