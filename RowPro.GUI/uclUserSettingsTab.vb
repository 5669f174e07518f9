''' <summary>
''' A user control that shows the current user's session defaults and preferences and writes each
''' edit straight back to clsUser. DisplayUserSettings detaches the change handlers, loads every
''' control from clsUser, then reattaches them, so loading does not write the same values back. The
''' handlers below have no Handles clause, so they are active only after DisplayUserSettings has run
''' once. Each handler copies one control's value into clsUser.SessionDefaults or clsUser itself,
''' and the two buttons open the session and boat list forms modally.
''' </summary>
Public Class uclUserSettingsTab

    Public Sub DisplayUserSettings()
        ' A UserID of zero or less disables the whole tab, but the controls are still filled
        ' below.
        Me.Enabled = clsUser.UserID > 0

        '----------------------------------------------------------------------------
        '  Disconnect Events temporarily so they are not triggered when 
        '  Initializing values
        '----------------------------------------------------------------------------
        RemoveHandler rdbHRMNone.CheckedChanged, AddressOf SetHRMType
        RemoveHandler rdbHRMWatch.CheckedChanged, AddressOf SetHRMType
        RemoveHandler rdbHRMOnline.CheckedChanged, AddressOf SetHRMType
        RemoveHandler chkUseCheckList.CheckedChanged, AddressOf chkUseCheckList_CheckedChanged
        RemoveHandler ChkTrainingDet.CheckedChanged, AddressOf ChkTrainingDet_CheckedChanged
        RemoveHandler txtCheckList.TextChanged, AddressOf txtCheckList_TextChanged
        RemoveHandler chkSaveStrokes.CheckedChanged, AddressOf chkSaveStrokes_CheckedChanged
        RemoveHandler nudAutoAdvance.Leave, AddressOf nudAutoAdvance_Leave
        RemoveHandler nudInternetStartDelay.Leave, AddressOf nudInternetStartDelay_Leave

        '----------------------------------------------------------------------------
        '  Initialize HRM Option
        '----------------------------------------------------------------------------
        Select Case clsUser.SessionDefaults.HRMType
            ' If HRMType matches none of these cases, no radio button is set and the previous
            ' selection stays on screen.
            Case conHRMType.None
                rdbHRMNone.Checked = True
            Case conHRMType.Watch
                rdbHRMWatch.Checked = True
            Case conHRMType.Online
                rdbHRMOnline.Checked = True
        End Select
        chkUseCheckList.Checked = clsUser.SessionDefaults.UseCheckList
        txtCheckList.Text = clsUser.SessionDefaults.CheckList
        chkSaveStrokes.Checked = clsUser.SessionDefaults.SaveStrokes
        ' The stored value must lie within the up-down's Minimum and Maximum, or the assignment
        ' throws and the handlers detached above are not reattached.
        nudAutoAdvance.Value = clsUser.AutoAdvance
        nudInternetStartDelay.Value = clsUser.InternetStartDelay
        ChkTrainingDet.Checked = clsUser.SessionDefaults.ShowTrainingDetails

        '----------------------------------------------------------------------------
        '  Reconnect Events 
        '----------------------------------------------------------------------------
        AddHandler rdbHRMNone.CheckedChanged, AddressOf SetHRMType
        ' Each handler is added once here for each removal above, so calling DisplayUserSettings
        ' repeatedly never stacks duplicate handlers.
        AddHandler rdbHRMWatch.CheckedChanged, AddressOf SetHRMType
        AddHandler rdbHRMOnline.CheckedChanged, AddressOf SetHRMType
        AddHandler chkUseCheckList.CheckedChanged, AddressOf chkUseCheckList_CheckedChanged
        AddHandler ChkTrainingDet.CheckedChanged, AddressOf ChkTrainingDet_CheckedChanged
        AddHandler txtCheckList.TextChanged, AddressOf txtCheckList_TextChanged
        AddHandler chkSaveStrokes.CheckedChanged, AddressOf chkSaveStrokes_CheckedChanged
        AddHandler nudAutoAdvance.Leave, AddressOf nudAutoAdvance_Leave
        AddHandler nudInternetStartDelay.Leave, AddressOf nudInternetStartDelay_Leave

    End Sub


    Private Sub btnCustomSessionStudio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustomSessionStudio.Click
        Dim f As FrmSessionList
        f = New FrmSessionList
        ' ShowDialog blocks until the list form closes.
        f.ShowDialog()
    End Sub

    Private Sub btnPaceBoatStudio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPaceBoatStudio.Click
        Dim f As FrmBoatList
        f = New FrmBoatList
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shared by the three HRM radio buttons and matched on the control's Name, so renaming a
    ''' button breaks the mapping. A selection change fires CheckedChanged on both the cleared and
    ''' the newly checked button; the Checked test makes only the new one count.
    ''' </summary>
    Private Sub SetHRMType(ByVal sender As Object, ByVal e As System.EventArgs)

        If sender.Checked Then
            Select Case sender.Name
                Case "rdbHRMNone"
                    clsUser.SessionDefaults.HRMType = conHRMType.None
                Case "rdbHRMWatch"
                    clsUser.SessionDefaults.HRMType = conHRMType.Watch
                Case "rdbHRMOnline"
                    clsUser.SessionDefaults.HRMType = conHRMType.Online
            End Select
            ' Because of the Checked test, this runs once per selection change.
            JustRowSession.GetInstance.AllowAbort()
        End If

    End Sub

    Private Sub chkUseCheckList_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' sender is late-bound, so Checked and Text are resolved at run time.
        clsUser.SessionDefaults.UseCheckList = sender.Checked
    End Sub

    Private Sub ChkTrainingDet_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        clsUser.SessionDefaults.ShowTrainingDetails = sender.Checked
    End Sub

    Private Sub txtCheckList_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' TextChanged fires on every keystroke, so CheckList tracks the box as the user types.
        clsUser.SessionDefaults.CheckList = sender.Text
    End Sub

    Private Sub chkSaveStrokes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        clsUser.SessionDefaults.SaveStrokes = sender.Checked
    End Sub

    Private Sub nudAutoAdvance_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Leave is used rather than ValueChanged, so a typed value is stored only when focus
        ' leaves the box.
        clsUser.AutoAdvance = sender.Value
    End Sub

    Private Sub nudInternetStartDelay_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        clsUser.InternetStartDelay = sender.Value
    End Sub


End Class
