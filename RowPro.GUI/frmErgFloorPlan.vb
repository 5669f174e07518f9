' Lets the user build and save a floor plan that maps up to 16 erg numbers to devices found by the
' device manager. On load a row of labels is built for every erg, then filled from the saved
' assignments for the active rower layout. Start blanks the rows and subscribes DeviceEnumerated,
' so each reported device becomes a clsErgAssignment in colErgFloorPlan and is drawn by
' LoadErgAssignment, which binds the serial to its erg number and shows a status icon. blnStarted
' records whether the handler is attached so CleanUp detaches it only once. Whether any
' assignments exist decides single or multi erg mode on OK and on closing.
Imports System.Threading

Public Class frmErgFloorPlan

    Private Enum ErgStatus
        Ready
        InvalidVersion
        NotFound
        NoLicence
        None
    End Enum

    ''' <summary>
    ''' Holds clsErgAssignment items; replaced on load by the saved list, and its count alone picks
    ''' single or multi erg mode.
    ''' </summary>
    Private colErgFloorPlan As New ArrayList

    ''' <summary>
    ''' Rows drawn regardless of licence; rows above intMaxPMs still appear but show NoLicence once
    ''' they have a serial.
    ''' </summary>
    Private Const conNoErgs As Integer = 16
    ''' <summary>
    ''' Stays 0 when the licence field isn't numeric, so every assigned erg with a serial is then
    ''' flagged NoLicence.
    ''' </summary>
    Private intMaxPMs As Integer = 0

    ''' <summary>
    ''' True while DeviceEnumerated is attached and enumeration is running.
    ''' </summary>
    Private blnStarted As Boolean = False

    ''' <summary>
    ''' Also runs after btnOK_Click calls Close, setting the same mode a second time.
    ''' </summary>
    Private Sub frmErgFloorPlan_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If colErgFloorPlan.Count = 0 Then
            frmMain.SetMode(frmMain.ErgMode.SingleErg)
        Else
            frmMain.SetMode(frmMain.ErgMode.MultiErg)
        End If
    End Sub

    Private Sub frmErgFloorPlan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If IsNumeric(LicenseInfo.GetLFString(PPP_Definitions.CharacterField.NoErgs, 2)) Then
            intMaxPMs = CInt(LicenseInfo.GetLFString(PPP_Definitions.CharacterField.NoErgs, 2))
            Me.lblMaximum.Text = CStr(intMaxPMs)
        Else
            intMaxPMs = 0
            Me.lblMaximum.Text = ml_string(1877, "Invalid")
        End If

        ' Must come before LoadErgConfiguration, because LoadErgAssignment finds its labels by
        ' name; without the rows Find returns nothing and nothing is shown.
        Me.BuildErgs()

        colErgFloorPlan = Config.ErgFloorPlan.GetAssignments(Config.ActiveRowerLayout)
        LoadErgConfiguration()
    End Sub

#Region "Load Ergs into GUI"

    Private Sub BuildErgs()
        For intLoop As Integer = 1 To conNoErgs
            CreateErg(intLoop)
        Next
    End Sub

    ''' <summary>
    ''' Rows sit 22 pixels apart: erg 3 is at y = 17 + 2 * 22 = 61. Each label name ends with the
    ''' erg number, which is how later lookups locate it.
    ''' </summary>
    Private Sub CreateErg(ByVal ErgNo As Integer)
        Dim pnlErg As New Panel
        pnlErg.Name = "pnlErg" & ErgNo
        pnlErg.Size = New Size(293, 20)
        pnlErg.Location = New Point(17, 17 + ((ErgNo - 1) * 22))

        Dim lblStatus As New Label
        lblStatus.Name = "lblStatus" & ErgNo
        lblStatus.Size = New Size(16, 16)
        lblStatus.Location = New Point(1, 1)
        lblStatus.ForeColor = System.Drawing.Color.Empty
        pnlErg.Controls.Add(lblStatus)

        Dim lblErgNo As New Label
        lblErgNo.Name = "lblErgNo" & ErgNo
        lblErgNo.Size = New Size(27, 18)
        lblErgNo.Location = New Point(16 + 39, 1)
        lblErgNo.ForeColor = System.Drawing.Color.Empty
        pnlErg.Controls.Add(lblErgNo)

        Dim lblPMType As New Label
        lblPMType.Name = "lblPMType" & ErgNo
        lblPMType.Size = New Size(67, 18)
        lblPMType.Location = New Point(99, 1)
        lblPMType.ForeColor = System.Drawing.Color.Empty
        pnlErg.Controls.Add(lblPMType)

        Dim lblSerialNo As New Label
        lblSerialNo.Name = "lblSerialNo" & ErgNo
        lblSerialNo.Size = New Size(126, 18)
        lblSerialNo.Location = New Point(172, 1)
        lblSerialNo.ForeColor = System.Drawing.Color.Empty
        pnlErg.Controls.Add(lblSerialNo)

        tabLayout.Controls.Add(pnlErg)
    End Sub

    Private Sub ChangeErgStatus(ByVal ErgNo As Integer, ByVal Status As ErgStatus)
        Dim strErr As String

        ' Searches nested panels; if no label has that name the loop body never runs.
        For Each ctrl As Control In tabLayout.Controls.Find("lblStatus" & ErgNo, True)
            Select Case Status
                Case ErgStatus.Ready
                    strErr = ml_string(1391, "Ready")
                Case ErgStatus.InvalidVersion
                    strErr = ml_string(1878, "Incorrect Firmware Version")
                Case ErgStatus.NoLicence
                    strErr = ml_string(1879, "Not Enough Licenses")
                Case ErgStatus.NotFound
                    strErr = ml_string(1880, "Problem with Erg")
                Case Else
                    strErr = ""
            End Select

            ' Icon 1 is shared by InvalidVersion and NotFound, so only the tooltip tells them
            ' apart; None clears the icon and gives an empty tooltip.
            Select Case Status
                Case ErgStatus.None
                    CType(ctrl, Label).Image = Nothing
                Case ErgStatus.Ready
                    CType(ctrl, Label).Image = Me.imlStatus.Images(0)
                Case ErgStatus.InvalidVersion, ErgStatus.NotFound
                    CType(ctrl, Label).Image = Me.imlStatus.Images(1)
                Case ErgStatus.NoLicence
                    CType(ctrl, Label).Image = Me.imlStatus.Images(2)
            End Select

            Me.tipErgFloorPlan.SetToolTip(ctrl, strErr)
        Next
    End Sub

    Private Sub ClearErgConfiguration()
        ' Each current erg is reset in the device manager before the list is dropped. The 16 blank
        ' assignments are only drawn, not added, so the count stays 0.
        For Each Assignment As clsErgAssignment In colErgFloorPlan
            Rowpro.Realtime.Interop.DeviceManagerM.Instance().SetErgToDefault(Assignment.ErgNo)
        Next

        colErgFloorPlan.Clear()
        For intLoop As Integer = 1 To conNoErgs
            LoadErgAssignment(New clsErgAssignment(intLoop, "", "", "", ""))
        Next
    End Sub

    Private Sub LoadErgConfiguration()
        For Each Assignment As clsErgAssignment In colErgFloorPlan
            LoadErgAssignment(Assignment)
        Next
    End Sub

    ''' <summary>
    ''' Redraws one row and recomputes its status, asking the device manager to bind the serial to
    ''' this erg number.
    ''' </summary>
    Private Sub LoadErgAssignment(ByVal ErgAssignment As clsErgAssignment)

        For Each ctrl As Control In tabLayout.Controls.Find("lblStatus" & ErgAssignment.ErgNo, True)
            CType(ctrl, Label).Image = Nothing
        Next

        For Each ctrl As Control In tabLayout.Controls.Find("lblErgNo" & ErgAssignment.ErgNo, True)
            CType(ctrl, Label).Text = ErgAssignment.ErgLabel
        Next

        For Each ctrl As Control In tabLayout.Controls.Find("lblPMType" & ErgAssignment.ErgNo, True)
            CType(ctrl, Label).Text = ErgAssignment.PMType
        Next

        For Each ctrl As Control In tabLayout.Controls.Find("lblSerialNo" & ErgAssignment.ErgNo, True)
            CType(ctrl, Label).Text = ErgAssignment.SerialNo
        Next

        ' An empty serial means a blank row, with no device manager call.
        If ErgAssignment.SerialNo = "" Then
            Call ChangeErgStatus(ErgAssignment.ErgNo, ErgStatus.None)
        Else
            ' The binding is attempted even for unlicensed ergs. The licence check comes first, so
            ' with intMaxPMs 4, erg 5 with a serial shows NoLicence whether or not its device was
            ' found.
            Dim blnFound As Boolean = Rowpro.Realtime.Interop.DeviceManagerM.Instance().SetErgNumber(ErgAssignment.SerialNo, ErgAssignment.ErgNo)

            If ErgAssignment.ErgNo > intMaxPMs Then
                Call ChangeErgStatus(ErgAssignment.ErgNo, ErgStatus.NoLicence)
            Else
                If blnFound Then
                    ' Label and firmware are looked up by erg number, which depends on the
                    ' SetErgNumber binding made just above.
                    Select Case PMInfo.GetInstance().ValidPM(Rowpro.Realtime.Interop.DeviceManagerM.Instance().GetPMLabel(ErgAssignment.ErgNo), Rowpro.Realtime.Interop.DeviceManagerM.Instance().GetFirmwareVersion(ErgAssignment.ErgNo))
                        Case PMInfo.Issue.None
                            Call ChangeErgStatus(ErgAssignment.ErgNo, ErgStatus.Ready)

                        Case PMInfo.Issue.UnsupportedFirmware
                            Call ChangeErgStatus(ErgAssignment.ErgNo, ErgStatus.InvalidVersion)

                            ' Arguments: {0} newline, {1} erg number, {2} serial, {3} PM type. The
                            ' message appears every time this erg is loaded, including on Refresh.
                            Dim strErrorMessage As String = String.Format(ml_string(1881, "ERG# {1} (Serial #: {2}) , connected to RowPro, is running an older version of Firmware that will not work with RowPro.{0}{0}You must upgrade your {3} Firmware before using it with RowPro.{0}{0}Visit www.concept2.com to download the latest {3} Firmware upgrade package."), vbNewLine, ErgAssignment.ErgNo, ErgAssignment.SerialNo, ErgAssignment.PMType)
                            Call Messaging.MessageBox(String.Format(ml_string(1104, "Unsupported {0} Firmware"), ErgAssignment.PMType), strErrorMessage, Messaging.MessageBoxStyle.Exclamation)

                        Case Else
                            Call ChangeErgStatus(ErgAssignment.ErgNo, ErgStatus.NotFound)
                    End Select
                Else
                    Call ChangeErgStatus(ErgAssignment.ErgNo, ErgStatus.NotFound)
                End If
            End If
        End If

    End Sub

#End Region

#Region "Button Press Events"

    ''' <summary>
    ''' The lane is passed as the first two arguments, as number and as text. Contains depends on
    ''' clsErgAssignment's equality; a device judged already present isn't added or redrawn.
    ''' </summary>
    Private Sub DeviceEnumerated(ByVal serialNo As String, ByVal model As String, ByVal lane As Integer)
        Dim Assignment As New clsErgAssignment(lane, CStr(lane), model, serialNo, "")
        If Not colErgFloorPlan.Contains(Assignment) Then

            colErgFloorPlan.Add(Assignment)
            LoadErgAssignment(Assignment)
        End If

        lblCheckPMs.Visible = False

    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        ' On a restart enumeration is finished and the form waits 4000 ms before the rows are
        ' blanked and enumeration begins again.
        If blnStarted Then
            lblCheckPMs.Visible = True
            lblCheckPMs.Text = ml_string(1882, "Initializing PMs...")
            Call CleanUp()
            Thread.Sleep(4000)
        End If

        blnStarted = True

        ClearErgConfiguration()

        ' Added only after CleanUp has removed any earlier handler, so DeviceEnumerated is
        ' attached at most once.
        AddHandler Rowpro.Realtime.Interop.DeviceManagerM.Instance().OnDeviceEnumerated, AddressOf DeviceEnumerated
        Rowpro.Realtime.Interop.DeviceManagerM.Instance().StartEnumeration()

        lblCheckPMs.Visible = True
        lblCheckPMs.Text = ml_string(1883, "Check PMs now!")
    End Sub

    ''' <summary>
    ''' Stops enumeration first so no device can refill the rows after they are blanked.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Call CleanUp()
        ClearErgConfiguration()
    End Sub

    ''' <summary>
    ''' Re-runs each stored assignment, rebinding serials and recomputing statuses without starting
    ''' enumeration.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        LoadErgConfiguration()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Saved before CleanUp, so assignments already reported are kept even if enumeration is
        ' still running.
        Config.ErgFloorPlan.SaveAssignments(Config.ActiveRowerLayout, colErgFloorPlan)
        CleanUp()
        Me.DialogResult = DialogResult.OK

        If colErgFloorPlan.Count = 0 Then
            frmMain.SetMode(frmMain.ErgMode.SingleErg)
        Else
            frmMain.SetMode(frmMain.ErgMode.MultiErg)
        End If

        JustRowSession.GetInstance().AllowAbort()
        Me.Close()
    End Sub

    Private Sub CleanUp()
        ' The guard lets CleanUp be called from several buttons without detaching or finishing
        ' twice.
        If blnStarted Then
            RemoveHandler Rowpro.Realtime.Interop.DeviceManagerM.Instance().OnDeviceEnumerated, AddressOf DeviceEnumerated
            Rowpro.Realtime.Interop.DeviceManagerM.Instance().FinishEnumeration()

            blnStarted = False
        End If
    End Sub

#End Region

End Class
