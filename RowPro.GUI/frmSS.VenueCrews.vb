' Drives the venue-race crew setup of the session form. A ListView of ergs is filled from a loaded
' race, and the erg-count and crew-size combos are kept so one always divides the other. Boat
' pictures and per-crew theme boxes are drawn over the list. Name, gender and theme edits are
' written straight into subitems 2, 3 and 4 of the selected rows. The blnCheckingErgs and
' blnCheckingCrew flags stop the two combo handlers from re-running each other's checks. Control
' captions are localised through ml_string, and nested command classes call back into the form
' when realtime phases end.
Option Explicit On 
Option Strict Off

Imports com_solvonixwww

Partial Public Class frmSS
    Inherits RowPro.Controls.Template

#Region "VenueRace Declarations"
    ''' <summary>
    ''' Copies objVenueRace into the controls and then fills the list rows in boat-then-erg order
    ''' using a running index i. The crew combo is set before the loop so that GetCrewSize reflects
    ''' this race. Rows past the list's count are skipped, but i still advances. Setting the two
    ''' combos may raise their SelectedIndexChanged handlers, which re-check counts and redraw the
    ''' crew pictures.
    ''' </summary>
    Private Sub OpenQuickVenueRace()
        txtVRName.Text = objVenueRace.Description
        If objVenueRace.EventType = modInit.conEventType.Distance Then
            SetVREventType(modInit.conEventType.Distance)
            nudVRDurationDistance.Value = objVenueRace.Duration
        Else
            SetVREventType(modInit.conEventType.Time)
            txtVRDurationTime.Time = objVenueRace.Duration
        End If
        comVRErgs.SelectedItem = objVenueRace.NoErgs

        comVRCrew.SelectedItem = objVenueRace.Crew

        Dim i As Integer = 0

        For Each _VenueRaceBoat As VenueRaceBoat In objVenueRace.Boats
            For Each _VenueRaceErg As VenueRaceErg In _VenueRaceBoat.Ergs
                If i < lsvErgSetup.Items.Count Then
                    ' The theme's display text is looked up per erg from the VisualTheme table by
                    ' the erg's VisualThemeID, and is then shown in column 4 and in the theme box.
                    Dim strTheme As String = db.GetString("SELECT Description FROM VisualTheme WHERE VisualThemeID = " & _VenueRaceErg.VisualThemeID)
                    lsvErgSetup.Items.Item(i).SubItems(2).Text = _VenueRaceErg.Name
                    If _VenueRaceErg.Gender = "F" Then
                        lsvErgSetup.Items.Item(i).SubItems(3).Text = "Female"
                    Else
                        lsvErgSetup.Items.Item(i).SubItems(3).Text = "Male"
                    End If
                    lsvErgSetup.Items.Item(i).SubItems(4).Text = strTheme
                    ' A theme box is drawn only for the first seat of each boat. With crew 4x,
                    ' ErgIDs 1, 5 and 9 give 0 Mod 4 = 0, 4 Mod 4 = 0 and 8 Mod 4 = 0. This needs
                    ' a non-zero crew size, because Integer Mod 0 throws.
                    If (_VenueRaceErg.ErgID - 1) Mod GetCrewSize() = 0 Then
                        DrawThemeTextBox(i, strTheme, True)
                    End If
                End If
                i += 1

            Next
        Next
    End Sub

    ''' <summary>
    ''' Opens the floating edit panel only for a selected row that is a boat's first seat and lies
    ''' within the chosen erg count. Any other row hides the panel and beeps. For example, with 2x
    ''' and 6 ergs, indices 0, 2 and 4 open the editor, while 1, 3 and 5 beep.
    ''' </summary>
    Private Sub ShowCrewEdit()
        Dim lvsRowers As ListViewItem
        For Each lvsRowers In lsvErgSetup.SelectedItems
            If lvsRowers.Index Mod GetCrewSize() = 0 And _
                lvsRowers.Index < comVRErgs.SelectedItem.ToString() Then
                Dim _location As Rectangle = lvsRowers.Bounds

                ' Moves the panel to the vertical position of the clicked row, so the editor
                ' appears beside it.
                pnlVRErgSelected.Top = 54 + _location.Top
                pnlVRErgSelected.Visible = True

                lblVRErgNo.Text = lvsRowers.SubItems(1).Text
                txtVRErgName.Text = lvsRowers.SubItems(2).Text
                If lvsRowers.SubItems(3).Text = "Male" Then
                    rdbVRErgMale.Checked = True
                Else
                    rdbVRErgFemale.Checked = True
                End If
                ' Selects the combo entry whose text exactly matches column 4. If no entry
                ' matches, FindStringExact returns -1 and the combo ends up with no selection.
                comVRErgTheme.SelectedIndex = comVRErgTheme.FindStringExact(lvsRowers.SubItems(4).Text)
                comVRErgTheme.Enabled = (lvsRowers.Index Mod GetCrewSize() = 0)
                txtVRErgName.Focus()
                txtVRErgName.Select()
            Else
                HideCrewEdit()
                Beep()
            End If
        Next
    End Sub

    Private Sub txtVRName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVRName.Enter
        HideCrewEdit()

    End Sub

    ''' <summary>
    ''' The ListView is the working store here, so each keystroke writes the name into column 2 of
    ''' every selected row. No separate save step exists in this code.
    ''' </summary>
    Private Sub txtVRErgName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVRErgName.TextChanged
        Dim lvsRowers As ListViewItem
        For Each lvsRowers In lsvErgSetup.SelectedItems
            lvsRowers.SubItems(2).Text = txtVRErgName.Text
        Next
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler. Only the button that becomes checked acts, so the
    ''' uncheck event of the other button cannot overwrite the gender. The sender's control name
    ''' decides which text is written.
    ''' </summary>
    Private Sub rdbVRErg_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbVRErgMale.CheckedChanged, rdbVRErgFemale.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            Dim lvsRowers As ListViewItem
            For Each lvsRowers In lsvErgSetup.SelectedItems
                If CType(sender, RadioButton).Name = "rdbVRErgMale" Then
                    lvsRowers.SubItems(3).Text = "Male"
                Else
                    lvsRowers.SubItems(3).Text = "Female"
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Maps the crew combo text to seats per boat. No selection or any other text gives 0. Callers
    ''' use the result as a Mod divisor.
    ''' </summary>
    Private Function GetCrewSize() As Integer
        Select Case comVRCrew.SelectedItem
            Case "1x"
                Return 1
            Case "2x"
                Return 2
            Case "4x"
                Return 4
            Case "8x"
                Return 8
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Wired to each theme box at creation time. The box's Tag holds its row index, so clicking a
    ''' box selects that first-seat row and opens the editor for it.
    ''' </summary>
    Private Sub txtBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        lsvErgSetup.Items(CInt(CType(sender, TextBox).Tag)).Selected = True
        ShowCrewEdit()
    End Sub

    'Draws the colored text box showing the theme for that rower
    Private Sub DrawThemeTextBox(ByVal Index As Integer, ByVal Theme As String, Optional ByVal Show As Boolean = True)
        ' One box exists per row index, stored in the ListView's Controls under the key "txtBox"
        ' plus the index. An existing box is reused, with only its text, image and visibility
        ' updated. A new box is created only the first time.
        Dim txtTheme As New TextBox
        If (lsvErgSetup.Controls.ContainsKey("txtBox" & Index)) Then
            txtTheme = CType(lsvErgSetup.Controls.Find("txtBox" & Index, False)(0), TextBox)
            txtTheme.Text = Theme
            Dim mTheme As New TextBoxMarginCustomise
            mTheme.Image = clsUser.Visual.GetThemeImageByDescription(Theme).DotNet.ExportBitmap
            mTheme.Attach(txtTheme)
            txtTheme.BringToFront()
            txtTheme.Visible = Show
        Else
            ' A new box is placed at x 363 on the row's top edge and keeps that position. A box
            ' that is reused later is not moved.
            Dim _location As Rectangle = lsvErgSetup.GetItemRect(Index)

            pnlVRErgSelected.Top = 54 + _location.Top
            txtTheme.Name = "txtBox" & Index
            txtTheme.BackColor = Color.White
            txtTheme.Text = Theme
            txtTheme.BorderStyle = BorderStyle.None
            txtTheme.Location = New Point(363, _location.Top)
            ' The Tag is read back by txtBox_Click to find the row.
            txtTheme.Tag = Index
            AddHandler txtTheme.Click, AddressOf txtBox_Click
            Dim mTheme As New TextBoxMarginCustomise
            mTheme.Image = clsUser.Visual.GetThemeImageByDescription(Theme).DotNet.ExportBitmap
            mTheme.Attach(txtTheme)
            lsvErgSetup.Controls.Add(txtTheme)
            txtTheme.BringToFront()
            txtTheme.Visible = Show
        End If
    End Sub

    ''' <summary>
    ''' Applies the chosen theme to every selected row, both as column 4 text and as a visible theme
    ''' box, because Show defaults to True.
    ''' </summary>
    Private Sub comVRErgTheme_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comVRErgTheme.SelectedIndexChanged
        ' Loop through all selected ErgLugitems
        For Each lsvRower As ListViewItem In lsvErgSetup.Items
            If lsvRower.Selected Then
                Dim CrewSize As Integer = GetCrewSize()
                DrawThemeTextBox(lsvRower.Index, comVRErgTheme.Text)
                lsvRower.SubItems(4).Text = comVRErgTheme.Text
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets the gender text of every unselected row to Male. A row that is currently selected keeps
    ''' its value.
    ''' </summary>
    Private Sub btnAllMale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAllMale.Click
        Dim lsvRower As ListViewItem
        For Each lsvRower In lsvErgSetup.Items
            If Not lsvRower.Selected Then
                lsvRower.SubItems(3).Text = "Male"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same as btnAllMale_Click but writes Female, again leaving selected rows unchanged.
    ''' </summary>
    Private Sub btnAllFemale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAllFemale.Click
        Dim lsvRower As ListViewItem
        For Each lsvRower In lsvErgSetup.Items
            If Not lsvRower.Selected Then
                lsvRower.SubItems(3).Text = "Female"
            End If
        Next
    End Sub
    Private Sub comVRErgs_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles comVRErgs.Enter
        HideCrewEdit()
    End Sub
    ''' <summary>
    ''' Sets blnCheckingErgs so that when CheckErgs changes the crew combo, the crew handler skips
    ''' its own CheckCrews and redraw. Without this guard, the two handlers would keep adjusting
    ''' each other.
    ''' </summary>
    Private Sub comVRErgs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comVRErgs.SelectedIndexChanged
        If Not blnCheckingCrew Then
            blnCheckingErgs = True
            LoadErgCrew()
            CheckErgs()
            DrawCrewPictures()
            blnCheckingErgs = False
        End If
    End Sub

    Private Sub comVRCrew_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles comVRCrew.Enter
        HideCrewEdit()
    End Sub
    ''' <summary>
    ''' This handler mirrors the erg handler: blnCheckingCrew stops the erg handler from reloading
    ''' the crew and re-checking while CheckCrews moves the erg combo.
    ''' </summary>
    Private Sub comVRCrew_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comVRCrew.SelectedIndexChanged

        If Not blnCheckingErgs Then
            blnCheckingCrew = True
            CheckCrews()
            DrawCrewPictures()
            blnCheckingCrew = False
        End If
    End Sub
    ''' <summary>
    ''' Steps the erg combo back one entry at a time until the selected count is a multiple of the
    ''' crew size. For example, with 4x and 6 selected, it moves to earlier entries until it reaches
    ''' one divisible by 4. If the index runs out of range or the crew size is 0, the exception
    ''' falls back to the first entry.
    ''' </summary>
    Private Sub CheckCrews()
        Try
            While CInt(comVRErgs.SelectedItem) Mod GetCrewSize() <> 0
                comVRErgs.SelectedIndex -= 1
            End While
        Catch ex As Exception
            comVRErgs.SelectedIndex = 0
        End Try
    End Sub
    ''' <summary>
    ''' Handles the opposite case by stepping the crew combo back until the erg count divides
    ''' evenly. For example, with 6 ergs and 4x, 6 Mod 4 = 2, so it moves back. If the earlier entry
    ''' is 2x, then 6 Mod 2 = 0 ends the loop. A failure selects the first crew entry.
    ''' </summary>
    Private Sub CheckErgs()
        Try
            While (CDbl(comVRErgs.SelectedItem.ToString()) Mod GetCrewSize()) <> 0
                comVRCrew.SelectedIndex -= 1
            End While
        Catch ex As Exception
            comVRCrew.SelectedIndex = 0
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the boat images beside the list: one picture per full boat, aligned with that
    ''' boat's first-seat row. 1x has no case here, so it gets no pictures. The rows are then
    ''' restyled so that only first seats within the erg count show their details.
    ''' </summary>
    Private Sub DrawCrewPictures()
        'clear all the pictures up to 8
        For i As Integer = 1 To 8
            ' Removes the pictures by the names CreateCrewPicture gives them. Only picCrew1 to
            ' picCrew8 are removed, which matches the at most eight boats created below.
            pnlCrewGraphic.Controls.RemoveByKey("picCrew" & i)
        Next i

        If lsvErgSetup.Items.Count > 0 Then
            Dim _location As Rectangle = lsvErgSetup.GetItemRect(0)
            Dim intTopLocation As Integer = _location.Top
            _location = lsvErgSetup.GetItemRect(0)
            ' Each picture is offset by 40 percent of a row's height below its row's top. With
            ' 20-pixel rows, that is 8 pixels.
            Dim intStartPos As Integer = CInt(_location.Height * 0.4)
            Dim intNum As Integer

            Select Case comVRCrew.SelectedItem
                Case "2x"
                    ' Boats are counted as floor(ergs / 2). For example, 8 ergs give 4 pictures,
                    ' at the rows with indices 0, 2, 4 and 6.
                    intNum = Math.Floor(comVRErgs.SelectedItem / 2)
                    For i As Integer = 1 To intNum
                        _location = lsvErgSetup.GetItemRect((i - 1) * 2)
                        ' Y is measured from row 0's top so the images line up with the rows as
                        ' they are laid out in the list.
                        CreateCrewPicture(i, _location.Top - intTopLocation + intStartPos, My.Resources.crew_2x)
                    Next
                Case "4x"
                    intNum = Math.Floor(comVRErgs.SelectedItem / 4)
                    For i As Integer = 1 To intNum
                        _location = lsvErgSetup.GetItemRect((i - 1) * 4)
                        CreateCrewPicture(i, _location.Top - intTopLocation + intStartPos, My.Resources.crew_4x)
                    Next
                Case "8x"
                    intNum = Math.Floor(comVRErgs.SelectedItem / 8)
                    For i As Integer = 1 To intNum
                        _location = lsvErgSetup.GetItemRect((i - 1) * 8)
                        CreateCrewPicture(i, _location.Top - intTopLocation + intStartPos, My.Resources.crew_8x)

                    Next

            End Select
        End If
        For Each lvsRowers As ListViewItem In lsvErgSetup.Items
            'Change Text Colour
            If lvsRowers.Index Mod GetCrewSize() <> 0 Or lvsRowers.Index >= comVRErgs.SelectedItem.ToString() Then
                lvsRowers.UseItemStyleForSubItems = False
                lvsRowers.SubItems(2).ForeColor = Color.White
                lvsRowers.SubItems(3).ForeColor = Color.White
                lvsRowers.SubItems(4).ForeColor = Color.White
                DrawThemeTextBox(lvsRowers.Index, lvsRowers.SubItems(4).Text, False)
            Else
                lvsRowers.UseItemStyleForSubItems = True
                DrawThemeTextBox(lvsRowers.Index, lvsRowers.SubItems(4).Text, True)

            End If
        Next
        ' Forces a repaint so the per-subitem colour changes appear.
        lsvErgSetup.Invalidate()

    End Sub

    ''' <summary>
    ''' Adds one 18-pixel-wide picture at x 3, with its height taken from the image itself. It is
    ''' named picCrew plus the boat number so that DrawCrewPictures can remove it by key.
    ''' </summary>
    Private Sub CreateCrewPicture(ByVal Number As Integer, ByVal y As Integer, ByVal Image As Image)
        Dim picCrew As New PictureBox

        picCrew.Name = "picCrew" & Number
        picCrew.BackColor = Color.White
        picCrew.Image = Image

        picCrew.TabStop = False
        picCrew.Location = New Point(3, y)
        picCrew.SizeMode = PictureBoxSizeMode.StretchImage
        picCrew.Size = New Size(18, Image.Height)
        pnlCrewGraphic.Controls.Add(picCrew)
        pnlCrewGraphic.Refresh()

    End Sub


    ''' <summary>
    ''' Writes the distance to both the race and the session and then recalculates the splits. Both
    ''' values must stay in step.
    ''' </summary>
    Private Sub nudVRDuration_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        objVenueRace.Duration = CInt(nudVRDurationDistance.Value)
        clsSession.Duration = CInt(nudVRDurationDistance.Value)

        SetSplits(False)
    End Sub

    Private Sub txtVRDurationTime_Pace_Changed(ByVal sender As Object) Handles txtVRDurationTime.Pace_Changed
        ' Skips the update when no race object is loaded yet.
        If Not IsNothing(objVenueRace) Then
            objVenueRace.Duration = CInt(txtVRDurationTime.Time)
            clsSession.Duration = CInt(txtVRDurationTime.Time)

            SetSplits(False)
        End If
    End Sub

    Private Sub nudVRDuration_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudVRDurationDistance.Enter
        HideCrewEdit()
    End Sub

    ''' <summary>
    ''' Hides the editor and clears the list selection. It is called when focus moves to the name,
    ''' duration or combo controls, so that edits cannot continue against a row that is no longer in
    ''' view.
    ''' </summary>
    Private Sub HideCrewEdit()
        pnlVRErgSelected.Visible = False
        lsvErgSetup.SelectedItems.Clear()
    End Sub

#End Region

    ''' <summary>
    ''' Sets each caption from ml_string, which pairs a numeric string id with English text. Some
    ''' ids are shared, such as 221 for both duration labels and 1489/1491 for the M/F buttons and
    ''' radio buttons, so those controls receive the same text.
    ''' </summary>
    Private Sub ml_UpdateControls()
        Me.Text = ml_string(243, "Session Setup")
        btnAllFemale.Text = ml_string(1491, "F")
        tipSessionSetup.SetToolTip(btnAllFemale, ml_string(1490, "Set all rowers to female."))
        btnAllMale.Text = ml_string(1489, "M")
        tipSessionSetup.SetToolTip(btnAllMale, ml_string(1488, "Set all rowers to male."))
        btnErgAssignment.Text = ml_string(1495, "Indoor Rower Layout")
        btnRace.Text = ml_string(621, "Race")
        btnSaveVenueRace.Text = ml_string(1500, "Save Venue Race")
        btnUsers.Text = ml_string(34, "Users...")
        btnWorkout.Text = ml_string(622, "Workout")
        chkShowAllCustom.Text = ml_string(222, "List for all users")
        chkUseBroadcastCameraWork.Text = ml_string(1353, "Use Broadcast Camerawork")
        Label2.Text = ml_string(33, "Current User")
        Label4.Text = ml_string(638, "Create a Quick Row")
        Label40.Text = ml_string(1496, "Crew")
        Label5.Text = ml_string(637, "Row Name")
        Label7.Text = ml_string(634, "A Quick Row is an Online row that you intend to row immediately.  To create a Quick Row, fill in the details below and click the Row button.")
        lblVRDurationUnit.Text = ml_string(527, "m")
        lblVRDuration.Text = ml_string(221, "Duration")
        Label75.Text = ml_string(1497, "Row Name")
        Label8.Text = ml_string(552, "meters")
        lblDuration.Text = ml_string(221, "Duration")
        lblGraphic.Text = ml_string(624, "Lanes:")
        lblNoErgs.Text = ml_string(1494, "Ergs")
        lblSelectRow.Text = ml_string(625, "What type of session do you want?")
        lblSplit.Text = ml_string(618, "Splits:")
        lblSplitValue.Text = ml_string(148, "None")
        lblStart.Text = ml_string(623, "Start Type:")
        lblTimeTrial.Text = ml_string(626, "Time Trial:")
        lblWarmDn.Text = ml_string(630, "Dn")
        lblWarmDnUnit.Text = ml_string(629, "(m)")
        lblWarmUp.Text = ml_string(172, "Up")
        lblWarmUpDn.Text = ml_string(632, "Warm Up/Dn:")
        lblWarmUpUnit.Text = ml_string(629, "(m)")
        lblwho.Text = ml_string(627, "Who are you?")
        ColumnHeader2.Text = ml_string(1498, "Erg")
        ColumnHeader3.Text = ml_string(190, "Name")
        ColumnHeader4.Text = ml_string(128, "Gender")
        ColumnHeader5.Text = ml_string(1499, "Crew Colors")
        Column1.Text = ml_string(190, "Name")
        Column2.Text = ml_string(225, "Owner")
        nudVRDurationDistance.Text = ml_string(1492, "1,000")
        tipSessionSetup.SetToolTip(picStatus, ml_string(633, "Updates every 10 seconds"))
        tipSessionSetup.SetToolTip(PictureBox1, ml_string(620, "This determines who the row is logged to and whose training plan sessions you can see. You may use the Guest user if you just wish to row a session without logging it."))
        rdbVRErgFemale.Text = ml_string(1491, "F")
        rdbVRErgMale.Text = ml_string(1489, "M")
        ubtnCancel.Text = ml_string(18, "Cancel")
        ubtnChat.Text = ml_string(297, "Chat")
        ubtnCustom.Text = ml_string(543, "Custom")
        ubtnCustomSessionStudio.Text = ml_string(152, "Custom Row Studio")
        ubtnDemo.Text = ml_string(642, "Demo")
        ubtnInternet.Text = ml_string(248, "Online")
        ubtnQuickRace.Text = ml_string(640, "Create Quick Row")
        ubtnRace.Text = ml_string(621, "Race")
        ubtnRow.Text = ml_string(639, "Row")
        ubtnSetPiece.Text = ml_string(542, "Set Piece")
        ubtnTest.Text = ml_string(641, "Test")
        ubtnTrainingPlan.Text = ml_string(541, "Training")
        ubtnVenue.Text = ml_string(1493, "Venue")
        ubtnWorkout.Text = ml_string(622, "Workout")
    End Sub

    ''' <summary>
    ''' A realtime command that holds a reference to the form. When run, it calls back into the form
    ''' to handle the end of the main session. The classes below follow the same pattern for other
    ''' phases.
    ''' </summary>
    Public Class clsMainSessionEnded
        Inherits Rowpro.Realtime.Interop.CommandM

        Private mfrm As frmSS

        Public Sub New(ByVal frm As frmSS)
            Me.mfrm = frm
        End Sub

        Public Overrides Sub Execute()
            mfrm.FinishedMainSession()
        End Sub
    End Class

    ''' <summary>
    ''' Calls the form's FinishedWarmUp when the warm-up phase's command runs.
    ''' </summary>
    Public Class clsWarmUpEnded
        Inherits Rowpro.Realtime.Interop.CommandM

        Private mfrm As frmSS

        Public Sub New(ByVal frm As frmSS)
            Me.mfrm = frm
        End Sub

        Public Overrides Sub Execute()
            mfrm.FinishedWarmUp()
        End Sub
    End Class

    ''' <summary>
    ''' Calls the form's FinishedWarmDown when the warm-down phase's command runs.
    ''' </summary>
    Public Class clsWarmDownEnded
        Inherits Rowpro.Realtime.Interop.CommandM

        Private mfrm As frmSS

        Public Sub New(ByVal frm As frmSS)
            Me.mfrm = frm
        End Sub

        Public Overrides Sub Execute()
            mfrm.FinishedWarmDown()
        End Sub
    End Class

    ''' <summary>
    ''' Calls the form's FinishedPlayback when the playback command runs.
    ''' </summary>
    Public Class clsPlaybackEnded
        Inherits Rowpro.Realtime.Interop.CommandM

        Private mfrm As frmSS

        Public Sub New(ByVal frm As frmSS)
            Me.mfrm = frm
        End Sub

        Public Overrides Sub Execute()
            mfrm.FinishedPlayback()
        End Sub
    End Class

    ''' <summary>
    ''' This command routes the multi-erg end to FinishedVenueRace.
    ''' </summary>
    Public Class clsMultiErgEnded
        Inherits Rowpro.Realtime.Interop.CommandM

        Private mfrm As frmSS

        Public Sub New(ByVal frm As frmSS)
            Me.mfrm = frm
        End Sub

        Public Overrides Sub Execute()
            mfrm.FinishedVenueRace()
        End Sub
    End Class

    ''' <summary>
    ''' The callback signature for delivering a retrieved array of InternetSession objects.
    ''' </summary>
    Public Delegate Sub NetServerConnection_SessionList_RetreivedCallback(ByVal SessionList As InternetSession())

End Class
