Partial Class frmCC
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCC))
        Me.tipControlCentre = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabUserProfile = New System.Windows.Forms.TabPage
        Me.tabTrainingPlan = New System.Windows.Forms.TabPage
        Me.tabRowingLog = New System.Windows.Forms.TabPage
        Me.tabUserSettings = New System.Windows.Forms.TabPage
        Me.tabSystemSettings = New System.Windows.Forms.TabPage
        Me.tabInternet = New System.Windows.Forms.TabPage
        Me.tabCC = New System.Windows.Forms.TabControl
        Me.pagUserProfile = New System.Windows.Forms.TabPage
        Me.pagTrainingPlans = New System.Windows.Forms.TabPage
        Me.pagRowingLog = New System.Windows.Forms.TabPage
        Me.pagUserSettings = New System.Windows.Forms.TabPage
        Me.pagSystemSettings = New System.Windows.Forms.TabPage
        Me.pagInternet = New System.Windows.Forms.TabPage
        Me.imcCCButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.lblCurrentUser = New System.Windows.Forms.Label
        Me.btnUsers = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.comCurrentUser = New System.Windows.Forms.ComboBox
        Me.tabCC.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabUserProfile
        '
        Me.tabUserProfile.AccessibleDescription = Nothing
        Me.tabUserProfile.AccessibleName = Nothing
        resources.ApplyResources(Me.tabUserProfile, "tabUserProfile")
        Me.tabUserProfile.BackColor = System.Drawing.Color.White
        Me.tabUserProfile.BackgroundImage = Nothing
        Me.tabUserProfile.Font = Nothing
        Me.tabUserProfile.Name = "tabUserProfile"
        Me.tipControlCentre.SetToolTip(Me.tabUserProfile, resources.GetString("tabUserProfile.ToolTip"))
        '
        'tabTrainingPlan
        '
        Me.tabTrainingPlan.AccessibleDescription = Nothing
        Me.tabTrainingPlan.AccessibleName = Nothing
        resources.ApplyResources(Me.tabTrainingPlan, "tabTrainingPlan")
        Me.tabTrainingPlan.BackColor = System.Drawing.Color.White
        Me.tabTrainingPlan.BackgroundImage = Nothing
        Me.tabTrainingPlan.Font = Nothing
        Me.tabTrainingPlan.Name = "tabTrainingPlan"
        Me.tipControlCentre.SetToolTip(Me.tabTrainingPlan, resources.GetString("tabTrainingPlan.ToolTip"))
        '
        'tabRowingLog
        '
        Me.tabRowingLog.AccessibleDescription = Nothing
        Me.tabRowingLog.AccessibleName = Nothing
        resources.ApplyResources(Me.tabRowingLog, "tabRowingLog")
        Me.tabRowingLog.BackColor = System.Drawing.Color.White
        Me.tabRowingLog.BackgroundImage = Nothing
        Me.tabRowingLog.Font = Nothing
        Me.tabRowingLog.Name = "tabRowingLog"
        Me.tipControlCentre.SetToolTip(Me.tabRowingLog, resources.GetString("tabRowingLog.ToolTip"))
        '
        'tabUserSettings
        '
        Me.tabUserSettings.AccessibleDescription = Nothing
        Me.tabUserSettings.AccessibleName = Nothing
        resources.ApplyResources(Me.tabUserSettings, "tabUserSettings")
        Me.tabUserSettings.BackColor = System.Drawing.Color.White
        Me.tabUserSettings.BackgroundImage = Nothing
        Me.tabUserSettings.Font = Nothing
        Me.tabUserSettings.Name = "tabUserSettings"
        Me.tipControlCentre.SetToolTip(Me.tabUserSettings, resources.GetString("tabUserSettings.ToolTip"))
        '
        'tabSystemSettings
        '
        Me.tabSystemSettings.AccessibleDescription = Nothing
        Me.tabSystemSettings.AccessibleName = Nothing
        resources.ApplyResources(Me.tabSystemSettings, "tabSystemSettings")
        Me.tabSystemSettings.BackColor = System.Drawing.Color.White
        Me.tabSystemSettings.BackgroundImage = Nothing
        Me.tabSystemSettings.Font = Nothing
        Me.tabSystemSettings.Name = "tabSystemSettings"
        Me.tipControlCentre.SetToolTip(Me.tabSystemSettings, resources.GetString("tabSystemSettings.ToolTip"))
        '
        'tabInternet
        '
        Me.tabInternet.AccessibleDescription = Nothing
        Me.tabInternet.AccessibleName = Nothing
        resources.ApplyResources(Me.tabInternet, "tabInternet")
        Me.tabInternet.BackColor = System.Drawing.Color.White
        Me.tabInternet.BackgroundImage = Nothing
        Me.tabInternet.Font = Nothing
        Me.tabInternet.Name = "tabInternet"
        Me.tipControlCentre.SetToolTip(Me.tabInternet, resources.GetString("tabInternet.ToolTip"))
        '
        'tabCC
        '
        Me.tabCC.AccessibleDescription = Nothing
        Me.tabCC.AccessibleName = Nothing
        resources.ApplyResources(Me.tabCC, "tabCC")
        Me.tabCC.BackgroundImage = Nothing
        Me.tabCC.Controls.Add(Me.pagUserProfile)
        Me.tabCC.Controls.Add(Me.pagTrainingPlans)
        Me.tabCC.Controls.Add(Me.pagRowingLog)
        Me.tabCC.Controls.Add(Me.pagUserSettings)
        Me.tabCC.Controls.Add(Me.pagSystemSettings)
        Me.tabCC.Controls.Add(Me.pagInternet)
        Me.tabCC.Font = Nothing
        Me.tabCC.ImageList = Me.imcCCButtons
        Me.tabCC.Name = "tabCC"
        Me.tabCC.SelectedIndex = 0
        Me.tabCC.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tipControlCentre.SetToolTip(Me.tabCC, resources.GetString("tabCC.ToolTip"))
        '
        'pagUserProfile
        '
        Me.pagUserProfile.AccessibleDescription = Nothing
        Me.pagUserProfile.AccessibleName = Nothing
        resources.ApplyResources(Me.pagUserProfile, "pagUserProfile")
        Me.pagUserProfile.BackgroundImage = Nothing
        Me.pagUserProfile.Font = Nothing
        Me.pagUserProfile.Name = "pagUserProfile"
        Me.tipControlCentre.SetToolTip(Me.pagUserProfile, resources.GetString("pagUserProfile.ToolTip"))
        Me.pagUserProfile.UseVisualStyleBackColor = True
        '
        'pagTrainingPlans
        '
        Me.pagTrainingPlans.AccessibleDescription = Nothing
        Me.pagTrainingPlans.AccessibleName = Nothing
        resources.ApplyResources(Me.pagTrainingPlans, "pagTrainingPlans")
        Me.pagTrainingPlans.BackgroundImage = Nothing
        Me.pagTrainingPlans.Font = Nothing
        Me.pagTrainingPlans.Name = "pagTrainingPlans"
        Me.tipControlCentre.SetToolTip(Me.pagTrainingPlans, resources.GetString("pagTrainingPlans.ToolTip"))
        Me.pagTrainingPlans.UseVisualStyleBackColor = True
        '
        'pagRowingLog
        '
        Me.pagRowingLog.AccessibleDescription = Nothing
        Me.pagRowingLog.AccessibleName = Nothing
        resources.ApplyResources(Me.pagRowingLog, "pagRowingLog")
        Me.pagRowingLog.BackgroundImage = Nothing
        Me.pagRowingLog.Font = Nothing
        Me.pagRowingLog.Name = "pagRowingLog"
        Me.tipControlCentre.SetToolTip(Me.pagRowingLog, resources.GetString("pagRowingLog.ToolTip"))
        Me.pagRowingLog.UseVisualStyleBackColor = True
        '
        'pagUserSettings
        '
        Me.pagUserSettings.AccessibleDescription = Nothing
        Me.pagUserSettings.AccessibleName = Nothing
        resources.ApplyResources(Me.pagUserSettings, "pagUserSettings")
        Me.pagUserSettings.BackgroundImage = Nothing
        Me.pagUserSettings.Font = Nothing
        Me.pagUserSettings.Name = "pagUserSettings"
        Me.tipControlCentre.SetToolTip(Me.pagUserSettings, resources.GetString("pagUserSettings.ToolTip"))
        Me.pagUserSettings.UseVisualStyleBackColor = True
        '
        'pagSystemSettings
        '
        Me.pagSystemSettings.AccessibleDescription = Nothing
        Me.pagSystemSettings.AccessibleName = Nothing
        resources.ApplyResources(Me.pagSystemSettings, "pagSystemSettings")
        Me.pagSystemSettings.BackgroundImage = Nothing
        Me.pagSystemSettings.Font = Nothing
        Me.pagSystemSettings.Name = "pagSystemSettings"
        Me.tipControlCentre.SetToolTip(Me.pagSystemSettings, resources.GetString("pagSystemSettings.ToolTip"))
        Me.pagSystemSettings.UseVisualStyleBackColor = True
        '
        'pagInternet
        '
        Me.pagInternet.AccessibleDescription = Nothing
        Me.pagInternet.AccessibleName = Nothing
        resources.ApplyResources(Me.pagInternet, "pagInternet")
        Me.pagInternet.BackgroundImage = Nothing
        Me.pagInternet.Font = Nothing
        Me.pagInternet.Name = "pagInternet"
        Me.tipControlCentre.SetToolTip(Me.pagInternet, resources.GetString("pagInternet.ToolTip"))
        Me.pagInternet.UseVisualStyleBackColor = True
        '
        'imcCCButtons
        '
        Me.imcCCButtons.ImageStream = CType(resources.GetObject("imcCCButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imcCCButtons.TransparentColor = System.Drawing.Color.White
        Me.imcCCButtons.Images.SetKeyName(0, "User Profile2.gif")
        Me.imcCCButtons.Images.SetKeyName(1, "Training Plans2.gif")
        Me.imcCCButtons.Images.SetKeyName(2, "Rowing Log2.gif")
        Me.imcCCButtons.Images.SetKeyName(3, "User Settings2.gif")
        Me.imcCCButtons.Images.SetKeyName(4, "System Settings2.gif")
        Me.imcCCButtons.Images.SetKeyName(5, "Internet2.gif")
        '
        'lblCurrentUser
        '
        Me.lblCurrentUser.AccessibleDescription = Nothing
        Me.lblCurrentUser.AccessibleName = Nothing
        resources.ApplyResources(Me.lblCurrentUser, "lblCurrentUser")
        Me.lblCurrentUser.BackColor = System.Drawing.Color.Transparent
        Me.lblCurrentUser.Name = "lblCurrentUser"
        Me.tipControlCentre.SetToolTip(Me.lblCurrentUser, resources.GetString("lblCurrentUser.ToolTip"))
        '
        'btnUsers
        '
        Me.btnUsers.AccessibleDescription = Nothing
        Me.btnUsers.AccessibleName = Nothing
        resources.ApplyResources(Me.btnUsers, "btnUsers")
        Me.btnUsers.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnUsers.BackgroundImage = Nothing
        Me.btnUsers.Name = "btnUsers"
        Me.tipControlCentre.SetToolTip(Me.btnUsers, resources.GetString("btnUsers.ToolTip"))
        Me.btnUsers.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.AccessibleDescription = Nothing
        Me.btnClose.AccessibleName = Nothing
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.BackgroundImage = Nothing
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        Me.tipControlCentre.SetToolTip(Me.btnClose, resources.GetString("btnClose.ToolTip"))
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'comCurrentUser
        '
        Me.comCurrentUser.AccessibleDescription = Nothing
        Me.comCurrentUser.AccessibleName = Nothing
        resources.ApplyResources(Me.comCurrentUser, "comCurrentUser")
        Me.comCurrentUser.BackgroundImage = Nothing
        Me.comCurrentUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comCurrentUser.FormattingEnabled = True
        Me.comCurrentUser.Name = "comCurrentUser"
        Me.tipControlCentre.SetToolTip(Me.comCurrentUser, resources.GetString("comCurrentUser.ToolTip"))
        '
        'frmCC
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.comCurrentUser)
        Me.Controls.Add(Me.lblCurrentUser)
        Me.Controls.Add(Me.tabCC)
        Me.Controls.Add(Me.btnUsers)
        Me.Controls.Add(Me.btnClose)
        Me.Font = Nothing
        Me.KeyPreview = True
        Me.Name = "frmCC"
        Me.ShowIcon = True
        Me.tipControlCentre.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.tabCC.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents tipControlCentre As System.Windows.Forms.ToolTip
    Friend WithEvents tabUserProfile As System.Windows.Forms.TabPage
    Friend WithEvents tabTrainingPlan As System.Windows.Forms.TabPage
    Friend WithEvents tabRowingLog As System.Windows.Forms.TabPage
    Friend WithEvents tabUserSettings As System.Windows.Forms.TabPage
    Friend WithEvents tabSystemSettings As System.Windows.Forms.TabPage
    Friend WithEvents tabInternet As System.Windows.Forms.TabPage
    Friend WithEvents tabCC As System.Windows.Forms.TabControl
    Friend WithEvents pagUserProfile As System.Windows.Forms.TabPage
    Friend WithEvents pagTrainingPlans As System.Windows.Forms.TabPage
    Friend WithEvents pagRowingLog As System.Windows.Forms.TabPage
    Friend WithEvents pagUserSettings As System.Windows.Forms.TabPage
    Friend WithEvents pagSystemSettings As System.Windows.Forms.TabPage
    Friend WithEvents pagInternet As System.Windows.Forms.TabPage
    Friend WithEvents lblCurrentUser As System.Windows.Forms.Label
    Friend WithEvents btnUsers As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents comCurrentUser As System.Windows.Forms.ComboBox
	Friend WithEvents imcCCButtons As System.Windows.Forms.ImageList
End Class
