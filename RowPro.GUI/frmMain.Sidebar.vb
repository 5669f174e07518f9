' Runs the main window's sidebar panel, its toolbar mode switch and its localized captions. Menu
' and link handlers open help, a proxy dialog or web pages, and a help search pastes its query
' into the help viewer. The sidebar's visibility and the "don't show at startup" checkboxes are
' kept in step by detaching their CheckedChanged handlers while setting values in code, then
' reattaching them. The single/multi-erg switch goes through SetMode, which updates the toolbar,
' stores the mode as text in Config.StartUpMode and, for single-erg, resets every erg assigned in
' the active layout.
Imports System.Runtime.InteropServices
Imports Rowpro.Realtime
Imports RowPro.DK.Objects
Imports System.Threading
Imports RowPro.DK.Database
Imports RowPro.Controls
Imports RowPro.Versioning
Imports System.Management
Imports System.IO
Imports RowPro.GUI.CrashReport
Imports System.Data.Odbc
Imports MlRuntime
Imports System.Drawing.Drawing2D
Imports System.Threading.Thread
Imports System.Windows.Forms
Imports RowPro.RK.Objects
Imports RowPro.RK.Objects.Systems
Imports RowPro.DK.Utilities
Imports RowPro.GUI.ewDockingWindow

Partial Public Class frmMain
    Inherits RowPro.Controls.Template

#Region "Delegates"
    'Delegates used to call to basic windows methods from a thread
    Public Delegate Sub InternetConnection_Status_ChangedCallback(ByVal Status As InternetConnection.ConnectionStatus, ByVal StatusText As String, ByVal HasChanged As Boolean)

#End Region

    ''' <summary>
    ''' The race-server and web-server menus share this handler, so both Help items open the same
    ''' help topic.
    ''' </summary>
    Private Sub tsmRS_Help_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmRS_Help.Click, tsmWS_Help.Click
        Call LaunchContextHelp("TroubleshootingInternetconne")
    End Sub

    Private Sub tsmWS_ProxySettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmWS_ProxySettings.Click
        ' Shown modally, so this handler waits until the dialog closes; its result is not read.
        Dim f As New dlgProxySettings
        f.ShowDialog()
    End Sub

    Private Sub cmdX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdX.Click
        pnlSidebar.Visible = False
    End Sub

    Private Sub GeneralToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GeneralToolStripMenuItem.Click

        ' The tab is chosen by position, so index 0 must stay the Getting Started page and index 1
        ' the Quick Start page. The drop-down caption copies the clicked item's Text through late
        ' binding on the untyped sender.
        tabSidebar.SelectedTab = tabSidebar.TabPages.Item(0)
        ToolStripDropDownButton1.Text = sender.text

    End Sub

    Private Sub QuickStartToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles QuickStartToolStripMenuItem.Click

        tabSidebar.SelectedTab = tabSidebar.TabPages.Item(1)
        ToolStripDropDownButton1.Text = sender.text

    End Sub

    ''' <summary>
    ''' Opens the help file on its Find page and types the query into it. The text goes on the
    ''' clipboard first because Ctrl+V then Enter are sent as keystrokes to whichever window has
    ''' focus after ShowHelp. Any earlier clipboard content is replaced.
    ''' </summary>
    Private Sub Search()

        My.Computer.Clipboard.SetText(txtSearch.Text)

        Help.ShowHelp(Me, dirHelp & "\RowPro Help.chm", HelpNavigator.Find, txtSearch.Text)

        My.Computer.Keyboard.SendKeys("^V")
        My.Computer.Keyboard.SendKeys("{ENTER}")
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSearch.Click

        Call Search()


    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        ' Only Return starts a search; other keys type into the box as usual.
        If e.KeyCode = Keys.Return Then
            Call Search()
        End If
    End Sub

    Private Sub picRowPro2_Click(sender As Object, e As EventArgs) Handles picRowPro2.Click
        ' The logo images and the support links each pass a fixed address to LaunchWebsite.
        LaunchWebsite("http://www.oarsmithlabs.example")
    End Sub

    Private Sub LinkLabel12_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked
        LaunchWebsite("http://www.oarsmithlabs.example/support")
    End Sub

    Private Sub picRowPro_Click(sender As Object, e As EventArgs) Handles picRowPro.Click
        LaunchWebsite("http://www.oarsmithlabs.example")
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        LaunchWebsite("http://www.oarsmithlabs.example/upgrade")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        LaunchWebsite("http://www.oarsmithlabs.example/support")
    End Sub

    ''' <summary>
    ''' Has no Handles clause; SetShowSideBar attaches it with AddHandler.
    ''' </summary>
    Private Sub tsmShowSidebar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetShowSideBar(tsmShowSidebar.Checked)
    End Sub

    Private Sub chkShowStartup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The checkbox means "don't show", so its state is inverted before saving: ticked gives
        ' Show = False.
        SetShowSideBarOnStartup(Not CType(sender, CheckBox).Checked)
    End Sub

    Private Sub chkShowStartup2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetShowSideBarOnStartup(Not CType(sender, CheckBox).Checked)
    End Sub


    ''' <summary>
    ''' The handler is detached while Checked is set so that this change does not call back into
    ''' itself; it is reattached at the end.
    ''' </summary>
    Private Sub SetShowSideBar(ByVal Show As Boolean)
        RemoveHandler tsmShowSidebar.CheckedChanged, AddressOf tsmShowSidebar_CheckedChanged
        tsmShowSidebar.Checked = Show
        ' Double buffering and painting only in WM_PAINT reduce flicker when the layout is redrawn
        ' after the sidebar changes.
        SetStyle(ControlStyles.DoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SuspendLayout()
        ResumeLayout()

        AddHandler tsmShowSidebar.CheckedChanged, AddressOf tsmShowSidebar_CheckedChanged
    End Sub

    ''' <summary>
    ''' Both startup checkboxes mirror one setting. Example: ticking chkShowStartup passes Show =
    ''' False, so both boxes become Checked = True and ShowSidebar = False is saved for the current
    ''' user. Handlers are detached first so that setting the second box does not fire its handler
    ''' and save again.
    ''' </summary>
    Private Sub SetShowSideBarOnStartup(ByVal Show As Boolean)
        RemoveHandler chkShowStartup.CheckedChanged, AddressOf chkShowStartup_CheckedChanged
        RemoveHandler chkShowStartup2.CheckedChanged, AddressOf chkShowStartup2_CheckedChanged
        chkShowStartup.Checked = Not Show
        chkShowStartup2.Checked = Not Show
        ' Stored per user under clsUser.UserID, so each user has their own startup preference.
        Call UserSettings.GetInstance.SetSettingValue(clsUser.UserID, UserSettings.SettingType.ShowSidebar, Show)
        AddHandler chkShowStartup.CheckedChanged, AddressOf chkShowStartup_CheckedChanged
        AddHandler chkShowStartup2.CheckedChanged, AddressOf chkShowStartup2_CheckedChanged


    End Sub

    Private Sub pnlSidebar_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlSidebar.VisibleChanged
        ' Only hiding is handled. The close button hides the panel, which ends here and unchecks
        ' the Show Sidebar menu item; becoming visible leaves the menu untouched.
        If Not CType(sender, Panel).Visible Then
            SetShowSideBar(CType(sender, Panel).Visible)
        End If
    End Sub

    'Moved the frmMain window to the front; it is hard to see and move
    'to the front with the taskbar not showing.
    Private Sub frmMain_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        Me.BringToFront()
    End Sub

#Region "Erg Modus"

    Private Sub tsmErg_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSingleErg.Click, tsmMultiErg.Click
        ' SetMode runs only when the stored mode is the other mode, so clicking the mode already
        ' in use does nothing but abort. Example: StartUpMode "MultiErg" and a click on Single-Erg
        ' calls SetMode(SingleErg).
        If sender Is tsmSingleErg Then
            If Config.StartUpMode = ErgMode.MultiErg.ToString Then
                Call SetMode(ErgMode.SingleErg)
            End If
        Else
            If Config.StartUpMode = ErgMode.SingleErg.ToString Then
                Call SetMode(ErgMode.MultiErg)
            End If
        End If
        ' Runs on every click, after SetMode, whose last step calls AllowAbort, so the abort comes
        ' after that call.
        Call JustRowSession.GetInstance().AbortJustRow()
    End Sub

    Public Sub SetMode(ByVal Mode As ErgMode)
        ' Single-erg also resets the assigned ergs; multi-erg changes only the menu checks, icon
        ' and tooltip.
        Select Case Mode
            Case ErgMode.SingleErg
                tsmSingleErg.Checked = True
                tsmMultiErg.Checked = False
                tsbMode.Image = My.Resources.chat_user
                tsbMode.ToolTipText = "Single-Erg Mode"
                Call UncoupleErgs()
            Case ErgMode.MultiErg
                tsmSingleErg.Checked = False
                tsmMultiErg.Checked = True
                tsbMode.Image = My.Resources.chat_group
                tsbMode.ToolTipText = "Multi-Erg Mode"
        End Select

        ' The multi-erg item is disabled when the active layout has no erg assignments. This
        ' happens even if multi-erg is the current mode, which then stays checked but cannot be
        ' clicked.
        If Config.ErgFloorPlan.Count(Config.ActiveRowerLayout) = 0 Then
            tsmMultiErg.Enabled = False
        Else
            tsmMultiErg.Enabled = True
        End If

        'Save the start up mode in the config file.
        Config.StartUpMode = Mode.ToString
        tsbMode.Invalidate()
        Call JustRowSession.GetInstance().AllowAbort()

    End Sub
    ''' <summary>
    ''' Asks the device manager to return each erg in the active layout to its default by its ErgNo.
    ''' Each list element must be a clsErgAssignment, or the cast fails. An empty layout makes no
    ''' calls.
    ''' </summary>
    Private Sub UncoupleErgs()
        Dim arAssignments As New ArrayList
        ' The list created on the line above is replaced by the list returned here.
        arAssignments = Config.ErgFloorPlan.GetAssignments(Config.ActiveRowerLayout)
        If arAssignments.Count > 0 Then
            For i As Integer = 0 To arAssignments.Count - 1
                Global.Rowpro.Realtime.Interop.DeviceManagerM.Instance().SetErgToDefault(CType(arAssignments(i), clsErgAssignment).ErgNo)
            Next
        End If
    End Sub

#End Region

#Region " Private Methods "

#Region "Views"
    ''' <summary>
    ''' Member names are saved as text in Config.StartUpMode, so renaming them would stop saved
    ''' configs from matching the comparisons in tsmErg_Click.
    ''' </summary>
    Public Enum ErgMode
        SingleErg
        MultiErg
    End Enum

#End Region


    ''' <summary>
    ''' Sets the caption of every sidebar, toolbar and menu control from MLString.ml_string, which
    ''' takes a numeric id and default English text. Controls that must read the same share an id,
    ''' for example 1513 for Label1 and Label5, or 242 for the exit button's text and tooltip.
    ''' </summary>
    Private Sub ml_UpdateControls()
        chkShowStartup.Text = MLString.ml_string(1517, "Don't show this at startup")
        chkShowStartup2.Text = MLString.ml_string(1532, "Don't show this at startup")
        cmdBuy.Text = MLString.ml_string(1519, "Buy RowPro")
        tsmRS_Chat.Text = MLString.ml_string(297, "Chat")
        tsmRS_Troubleshooter.Text = MLString.ml_string(1501, "Troubleshooter")
        tsmRS_Help.Text = MLString.ml_string(154, "Help")
        tsmWS_ProxySettings.Text = MLString.ml_string(1504, "Proxy Settings")
        tsmWS_Troubleshooter.Text = MLString.ml_string(1501, "Troubleshooter")
        tsmWS_Help.Text = MLString.ml_string(154, "Help")
        cmsWS_Connection.Text = MLString.ml_string(1505, "Settings")
        GroupBox1.Text = MLString.ml_string(1518, "GroupBox1")
        Label1.Text = MLString.ml_string(1513, "Assistance")
        Label10.Text = MLString.ml_string(1533, "Shortcuts")
        Label2.Text = MLString.ml_string(1521, "Search RowPro Help:")
        Label3.Text = MLString.ml_string(1520, "Questions?")
        Label4.Text = MLString.ml_string(1523, "Example: ""How to create a training plan""")

        Label5.Text = MLString.ml_string(1513, "Assistance")
        Label6.Text = MLString.ml_string(1525, "First Steps")
        Label7.Text = MLString.ml_string(1520, "Questions?")
        Label8.Text = MLString.ml_string(1521, "Search RowPro Help:")
        Label9.Text = MLString.ml_string(1523, "Example: ""How to create a training plan""")
        lblVersion.Text = MLString.ml_string(1531, "2.006")
        lblVersion2.Text = MLString.ml_string(1531, "2.006")

        LinkLabel1.Text = MLString.ml_string(1522, "Discover the value of RowPro")
        LinkLabel10.Text = MLString.ml_string(1524, "View a racing demo")
        LinkLabel11.Text = MLString.ml_string(1514, "Troubleshooters")
        LinkLabel12.Text = MLString.ml_string(1515, "Online Support")
        LinkLabel13.Text = MLString.ml_string(1516, "Contact Oarsmith Labs")
        LinkLabel16.Text = MLString.ml_string(243, "Session Setup")
        LinkLabel17.Text = MLString.ml_string(245, "Rowing Log")
        LinkLabel18.Text = MLString.ml_string(249, "Coaching Clinic")
        LinkLabel19.Text = MLString.ml_string(1534, "xxx")
        LinkLabel2.Text = MLString.ml_string(1515, "Online Support")
        LinkLabel20.Text = MLString.ml_string(1535, "Rowfile Library")
        LinkLabel21.Text = MLString.ml_string(1512, "Getting Started Guide")
        LinkLabel3.Text = MLString.ml_string(1514, "Troubleshooters")
        LinkLabel4.Text = MLString.ml_string(1516, "Contact Oarsmith Labs")
        LinkLabel5.Text = MLString.ml_string(1526, "Upgrade to the latest version")
        LinkLabel6.Text = MLString.ml_string(1527, "Set yourself up as a user")
        LinkLabel7.Text = MLString.ml_string(1528, "Connect your Concept2")
        LinkLabel8.Text = MLString.ml_string(1529, "Try a simple Just Row")
        LinkLabel9.Text = MLString.ml_string(1530, "View your results")
        nfiRS_Connection.Text = MLString.ml_string(1502, "RowPro Race Server Connection Status")
        nfiWS_Connection.Text = MLString.ml_string(1503, "RowPro Web Server Connection Status")
        tbpGettingStarted.Text = MLString.ml_string(1507, "Getting Started")
        tbpQuickStart.Text = MLString.ml_string(1508, "Quick Start")
        tsbExitRowPro.Text = MLString.ml_string(242, "Exit RowPro")
        tsbExitRowPro.ToolTipText = MLString.ml_string(242, "Exit RowPro")
        tsbSessionSetup.Text = MLString.ml_string(243, "Session Setup")
        tsbSessionSetup.ToolTipText = MLString.ml_string(243, "Session Setup")
        tsmUserProfile.Text = MLString.ml_string(123, "User Profile")
        tsmTrainingPlans.Text = MLString.ml_string(244, "Training Plans")
        tsmRowingLog.Text = MLString.ml_string(245, "Rowing Log")
        tsmUserSettings.Text = MLString.ml_string(246, "User Settings")
        tsmSystemSettings.Text = MLString.ml_string(247, "System Settings")
        tsmInternet.Text = MLString.ml_string(1538, "Oarbits")
        tsmCustomRowStudio.Text = MLString.ml_string(152, "Custom Row Studio")
        tsmPaceBoatStudio.Text = MLString.ml_string(153, "Pace Boat Studio")
        tsmIndoorRowerLayout.Text = MLString.ml_string(1495, "Indoor Rower Layout")
        tsmRowerThemes.Text = MLString.ml_string(1536, "Rower Themes")
        tsbControlCenter.Text = MLString.ml_string(19, "Control Center")
        tsbControlCenter.ToolTipText = MLString.ml_string(19, "Control Center")
        tsbCoachingClinic.Text = MLString.ml_string(249, "Coaching Clinic")
        tsbCoachingClinic.ToolTipText = MLString.ml_string(249, "Coaching Clinic")
        tsmRowProHelp.Text = MLString.ml_string(250, "RowPro Help")
        tsmRowProWebsite.Text = MLString.ml_string(251, "RowPro Website")
        tsmActivationManager.Text = MLString.ml_string(79, "Activation Manager")
        tsmSystemInfo.Text = MLString.ml_string(252, "System Info")
        tsmAboutRowPro.Text = MLString.ml_string(253, "About RowPro")
        tsmShowSidebar.Text = MLString.ml_string(1537, "Show Sidebar")
        tsbHelp.Text = MLString.ml_string(154, "Help")
        tsbHelp.ToolTipText = MLString.ml_string(154, "Help")
        tsbStopRow.Text = MLString.ml_string(254, "Stop Row")
        tsbStopRow.ToolTipText = MLString.ml_string(254, "Stop Row")
        GeneralToolStripMenuItem.Text = MLString.ml_string(1507, "Getting Started")
        QuickStartToolStripMenuItem.Text = MLString.ml_string(1508, "Quick Start")
        ' The drop-down caption is reset to the Getting Started text here, whichever sidebar tab
        ' is selected at the time.
        ToolStripDropDownButton1.Text = MLString.ml_string(1507, "Getting Started")
        ToolStripDropDownButton1.ToolTipText = MLString.ml_string(1506, "Change the task")
        cmdX.Text = MLString.ml_string(1510, "X")
        cmdX.ToolTipText = MLString.ml_string(1509, "Close task pane")


    End Sub

#End Region

End Class
