Option Strict Off
Option Explicit On

Imports Rowpro.Realtime.Interop

Public Class frmCC
	Inherits RowPro.Controls.Template
	
	' constants for the CC form.
	'Sizes, etc.
	
	Private Const conAddUserPopupLeft As Integer = 74
	''' <summary>
	''' Popup offsets are added to the form's Left and Top, e.g. a form at (100, 50) puts the popup
	''' at (174, 512).
	''' </summary>
	Private Const conAddUserPopupTop As Integer = 462
	
	'Is there a PM3 available?
	Public blnPMConnected As Boolean
	
	'What was the last button pressed?
	Private objLastButton As Integer
    ''' <summary>
    ''' Each tab control is created on the first visit to its tab and kept for the life of the form;
    ''' later visits only refresh it.
    ''' </summary>
    Private WithEvents UserProfile As uclUserProfileTab
    Private WithEvents TrainingPlans As uclTrainingPlanTab
    Private WithEvents RowingLog As uclRowingLog
    Private WithEvents Oarbits As uclOarbitsMain
    Private WithEvents UserSettings As uclUserSettingsTab
    Private WithEvents SystemSettings As uclSystemSettingsTab

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

	
	''' <summary>
	''' These values are used as tabCC page indexes, so they must follow the order pages are added
	''' to tabCC (and the image list keys 0..5); ChangeTabDetails and the help lookup both rely on
	''' it.
	''' </summary>
	Public Enum conCCTab
		UserProfile = 0
		TrainingPlans = 1
		RowingLog = 2
		UserSettings = 3
		SystemSettings = 4
		Internet = 5
	End Enum
	
	''' <summary>
	''' The tab chosen here is selected the next time the form becomes visible; hiding the form
	''' resets it to UserProfile.
	''' </summary>
	Public Property LastButton() As conCCTab
		Get
			' objLastButton is an Integer, converted to and from the enum implicitly under Option
			' Strict Off.
			LastButton = objLastButton
		End Get
        Set(ByVal value As conCCTab)
			objLastButton = value
		End Set
	End Property
	
	' Method	frmcc_visiblechanged
	'
	' Description
	'   When the form is (made) visible; display either the users welcome
	'   ,or the user registration information notices
	'   We also need to turn off the last button we pressed in the CC.
	'
	' Arguments
	'
	' Returns
	'
	' Throws
	'
	Private Sub frmCC_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged

		' The handlers below are added on every show and removed on every hide, so each show must
		' be matched by a hide or NewTabSelected and NewUserSelected run twice.
		If Me.Visible Then
			'Are we showing this form?
			
			'Reload the user list
			clsUser.LoadUserList(comCurrentUser)
			'Is there a PM3 connected ?
			blnPMConnected = JustRowSession.GetInstance().PMFound
			'Stop all forms querying the erg
            DeviceManagerM.Instance().SuppressErgData(True)
			'Remove the display message pane
			modGlobal.frmDisplayMediator.HideMessagePane()
            JustRowSession.GetInstance().IgnoreAbort()
            'Add event handlers
            AddHandler Me.Move, AddressOf MoveForm
            AddHandler comCurrentUser.SelectedIndexChanged, AddressOf NewUserSelected

			'Has the tab already been selected (i.e. in the designer) - 0..3?
			'And the tab has not been changed?
			If (tabCC.SelectedIndex <> objLastButton) Or (objLastButton = conCCTab.UserProfile) Or (objLastButton = conCCTab.TrainingPlans) Or (objLastButton = conCCTab.RowingLog) Then
				'No - Then set it.
				tabCC.SelectedIndex = objLastButton
				Call ChangeTabDetails()
			End If
            AddHandler tabCC.SelectedIndexChanged, AddressOf NewTabSelected
			'Display the add new user popup
			clsUser.DisplayAddUserPopup(Me, Me.Left + conAddUserPopupLeft, Me.Top + conAddUserPopupTop)
			'Turn off any hourglass
			System.Windows.Forms.Cursor.Current = Cursors.Default
		Else
			'Remove event handlers
            RemoveHandler Me.Move, AddressOf MoveForm
            RemoveHandler comCurrentUser.SelectedIndexChanged, AddressOf NewUserSelected
            RemoveHandler tabCC.SelectedIndexChanged, AddressOf NewTabSelected

			'Reset objlastbutton to the first tab
			objLastButton = conCCTab.UserProfile
		End If
	End Sub

    Private Sub MoveForm(ByVal sender As Object, ByVal e As EventArgs)
        ' sender is the form, read late-bound, so the popup keeps the same offset as the form is
        ' dragged.
        clsUser.DisplayAddUserPopup(sender, sender.Left + conAddUserPopupLeft, sender.Top + conAddUserPopupTop)
    End Sub
	
	''' <summary>
	''' The add-user popup is positioned against this form, so it is closed along with it.
	''' </summary>
	Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
		clsUser.CloseAddUserPopup()
		MyBase.OnClosing(e)
	End Sub
	
	
	' Method	NewTabSelected
	'
	' Description
	'    Load in the new details.
	'
	' Arguments:
	'     sender - button object pressed
	'     e - info on button pressed
	'
	' Returns
	'
	' Throws
	'
    Private Sub NewTabSelected(ByVal sender As Object, ByVal e As EventArgs)
		Call ChangeTabDetails()
	End Sub
	
	
	' Method    NewUserSelected
	'
	' Description
	'    Switch to a new user
	'
	' Arguments:
	'     sender - button object pressed
	'     e - info on button pressed
	'
	' Returns
	'
	' Throws
	'
    Private Sub NewUserSelected(ByVal sender As Object, ByVal e As EventArgs)
		'Only change user if we select another user from the drop down, not
		'just by updating the list in setcurrentuser.
        If comCurrentUser.SelectedValue <> clsUser.UserID Then
            ' Reached only for a real selection change; the list is refilled with this handler
            ' removed (Mono raises SelectedIndexChanged with the first user while refilling).
            JustRowSession.GetInstance().AllowAbort()
            'Change the current user
            clsUser.SetCurrentUser(CInt(sender.SelectedValue))
            'Display the details
            Call ChangeTabDetails()
        End If
	End Sub
	
	' Method    changetabdetails
	'
	' Description:
	'    display or update tab values
	'
	' Arguments:
    '
	' Returns:
	'
	' Throws:
	'
	Private Sub ChangeTabDetails()
		
		'Select case the current tab.
		Select Case tabCC.SelectedIndex
			
			Case conCCTab.UserProfile
				
				' Both welcome pages are requested on every visit to this tab, the medical warning
				' first, and the disclaimer text names the current user.
				Call DisplayUserProfile()
				
				'Had we displayed a disclaimer i.e. for unregistered user
                clsUser.DisplayWelcomePage(Global.RowPro.GUI.UserSettings.SettingType.ShowMedicalWarning, MLString.ml_string(918, "Medical Warning"), GlobalStrings.GetInstance().MedicalWarning, 700, 610, String.Format(MLString.ml_string(919, "I, {0}, have read and accept the disclaimer above"), clsUser.Fullname()))
				
				' show the welcome fields
                clsUser.DisplayWelcomePage(Global.RowPro.GUI.UserSettings.SettingType.ShowWelcome, MLString.ml_string(848, "New User Welcome Information"), GlobalStrings.GetInstance().Welcome, 680, 585, MLString.ml_string(1258, "Don't show me again"))
				
			Case conCCTab.TrainingPlans
				
				Call DisplayTrainingPlans()
				
			Case conCCTab.RowingLog
                ' The loading window is shown before the log is built, since building it can take
                ' a while.
                frmLoading.ShowForm(frmLoading.conLoadingImage.RowingLog, "")
				
				Call DisplayRowingLog()
				
				
			Case conCCTab.UserSettings
				
				Call DisplayUserSettings()
				
			Case conCCTab.SystemSettings
				
				Call DisplaySystemSettings()
				
			Case conCCTab.Internet
				
				Call DisplayOarbits()
				
		End Select
		
		' Runs for every tab, and for an index outside the enum, so the form is raised and focused
		' after each switch.
		Me.BringToFront()
		'activate and re-focus the form
		Me.Activate()
		Me.Focus()
	End Sub
	
	
	' Method    DisplayUserProfile
	'
	' Description:
	'    display the Welcome Info tab for the current user
	'
	' Arguments:
	'
	' Returns:
	'
	' Throws:
	'
	Private Sub DisplayUserProfile()
		
		' First visit shows the wait cursor while the control is built and added to its page; both
		' paths refill the details for the current user.
		If UserProfile Is Nothing Then
			'Show hourglass
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			' Create new User profile tab
			UserProfile = New uclUserProfileTab
			pagUserProfile.Controls.Add(UserProfile)
            
            'Fill it out
            UserProfile.DisplayUserDetails()
			'Turn off hourglass
			System.Windows.Forms.Cursor.Current = Cursors.Default
		Else
			'Fill it out
			UserProfile.DisplayUserDetails()
		End If
		
	End Sub
	
	
	' Method	DisplayTrainingPLans
	'
	' Description
	'   Show the training plans tab
	'
	' Arguments:
	'
	' Returns:
	'
	' Throws:
	'
    Private Sub DisplayTrainingPlans()
		If TrainingPlans Is Nothing Then
			'Show hourglass
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			'Create new Training tab
			TrainingPlans = New uclTrainingPlanTab
			pagTrainingPlans.Controls.Add(TrainingPlans)
			'Fill it out
			TrainingPlans.DisplayTrainingPlans()
			'Turn off hourglass
			System.Windows.Forms.Cursor.Current = Cursors.Default
		Else
			'Fill it out
			TrainingPlans.DisplayTrainingPlans()
		End If
	End Sub
	
	
	' Method	DisplayRowingLog
	'
	' Description
	'   Display the Rowing Log tab
	'
	' Arguments:
	'
	' Returns:
	'
	' Throws:
	'
    Private Sub DisplayRowingLog()
		If RowingLog Is Nothing Then
			'Show hourglass
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			' Create new Rowing Log tab
			RowingLog = New uclRowingLog
			pagRowingLog.Controls.Add(RowingLog)
			'Fill it out
			RowingLog.User = clsUser
			' User is reassigned on every visit so a user switched since the last visit is shown.
			RowingLog.Refresh()
			'Turn off hourglass
			System.Windows.Forms.Cursor.Current = Cursors.Default
		Else
			'Fill it out
			RowingLog.User = clsUser
			RowingLog.Refresh()
		End If
	End Sub
	
	
	' Method	DisplayUserSettings
	'
	' Description
	'   Display User Settings
	'
	' Arguments:
	' none
	'
	' Returns:
	'
	' Throws:
	'
    Private Sub DisplayUserSettings()
		If UserSettings Is Nothing Then
			'Show hourglass
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			' Create new User Settings tab
			UserSettings = New uclUserSettingsTab
			pagUserSettings.Controls.Add(UserSettings)
			'Fill it out
			UserSettings.DisplayUserSettings()
			'Turn off hourglass
			System.Windows.Forms.Cursor.Current = Cursors.Default
		Else
			'Fill it out
			UserSettings.DisplayUserSettings()
		End If
	End Sub
	
	
	' Method	DisplaySystemSettings
	'
	' Description
	'   Display System Settings
	'
	' Arguments:
	'
	' Returns:
	'
	' Throws:
	'
    Private Sub DisplaySystemSettings()
		If SystemSettings Is Nothing Then
			'Show hourglass
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			' Create new system settings tab
			SystemSettings = New uclSystemSettingsTab
			pagSystemSettings.Controls.Add(SystemSettings)
			'Fill it out
			SystemSettings.Refresh()
			'Turn off hourglass
			System.Windows.Forms.Cursor.Current = Cursors.Default
		Else
			'Fill it out
			SystemSettings.Refresh()
		End If
	End Sub
	
	
	' Method	DisplayOarbits
	'
	' Description
	'   Display Oarbits
	'
	' Arguments:
	'
	' Returns:
	'
	' Throws:
	'
    Private Sub DisplayOarbits()
		If Oarbits Is Nothing Then
			'Show hourglass
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			' Create new Oarbits tab
			Oarbits = New uclOarbitsMain
			pagInternet.Controls.Add(Oarbits)
			'Fill it out
			Oarbits.Refresh()
			'Turn off hourglass
			System.Windows.Forms.Cursor.Current = Cursors.Default
		Else
			'Fill it out
			Oarbits.Refresh()
		End If
	End Sub
	
	' Method	frmCC_HelpRequested
	'
	' Description
	'    Displays contextual help
	'
	' Arguments
	'
	' Returns
	'
	' Throws
	'
    Private Sub frmCC_HelpRequested(ByVal sender As Object, ByVal hlpevent As HelpEventArgs) Handles MyBase.HelpRequested
        ' Help topic keys follow the tab index; an index outside the enum opens no help.
        Select Case tabCC.SelectedIndex
            Case conCCTab.UserProfile
		        LaunchContextHelp("User_Profiles")
            Case conCCTab.TrainingPlans
		        LaunchContextHelp("Training_Plans")
            Case conCCTab.RowingLog
		        LaunchContextHelp("Rowing_Logs")
            Case conCCTab.UserSettings
		        LaunchContextHelp("UserSettings")
            Case conCCTab.SystemSettings
		        LaunchContextHelp("SystemSettings")
            Case conCCTab.Internet
		        LaunchContextHelp("Internet2")
        End Select
		
	End Sub
	
	' Method    btnUsers_Click
	'
	' Description
	'    Handles clicking the new user button
	'
	' Arguments
	' sender       Object that sent the event
	' e            Event args
	'
	' Returns
	'
	' Throws
	'
    Private Sub btnUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsers.Click
		
		'add a new user
        If clsUser.AddUserPopup Then
            'Load new User  list (if updated)
            RemoveHandler comCurrentUser.SelectedIndexChanged, AddressOf NewUserSelected
            clsUser.LoadUserList(comCurrentUser)
            AddHandler comCurrentUser.SelectedIndexChanged, AddressOf NewUserSelected
            ' The open tab shows the user now current (added, or guest once the current user is deleted).
            Call ChangeTabDetails()
        End If

	End Sub
	
	' <summary>
	'   Updates the control(s) with label from resource text
	'   Now that the culture has changed, the controls on the currently visible
	'   form need to be updated.  The controls on invisible forms will be
	'   updated when Show() is called.
	' </summary>
	Public Sub ml_UpdateControls()
		' Called on LanguageChanged as well as directly, so it only sets texts and can run any
		' number of times.
		Me.Text = MLString.ml_string(19, "Control Center")
		btnClose.Text = MLString.ml_string(35, "Close")
		btnUsers.Text = MLString.ml_string(34, "Users...")
		lblCurrentUser.Text = MLString.ml_string(33, "Current User")
	End Sub
End Class
