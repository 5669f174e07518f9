<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgActivationProblem
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgActivationProblem))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.btnClose = New System.Windows.Forms.Button
        Me.lnkAssist = New System.Windows.Forms.LinkLabel
        Me.btnInternetConnectionHelp = New System.Windows.Forms.Button
        Me.tbcProblems = New System.Windows.Forms.TabControl
        Me.tabNoProfile = New System.Windows.Forms.TabPage
        Me.txtLicenseNo1 = New System.Windows.Forms.TextBox
        Me.lblLicenseNo1 = New System.Windows.Forms.Label
        Me.btnActivate1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.tabNoProductKey = New System.Windows.Forms.TabPage
        Me.txtLicenseNo2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnPurchaseRowPro = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblLicenseNo2 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnActivate2 = New System.Windows.Forms.Button
        Me.tabWrongVersion = New System.Windows.Forms.TabPage
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnPurchaseUpgrade = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.tabSubscriptionExpired = New System.Windows.Forms.TabPage
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnRenewSubscription = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.tabKeyInUse = New System.Windows.Forms.TabPage
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.tabViewMyKeys = New System.Windows.Forms.TabPage
        Me.lnkOnlineCustomerProfile = New System.Windows.Forms.LinkLabel
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tbcProblems.SuspendLayout()
        Me.tabNoProfile.SuspendLayout()
        Me.tabNoProductKey.SuspendLayout()
        Me.tabWrongVersion.SuspendLayout()
        Me.tabSubscriptionExpired.SuspendLayout()
        Me.tabKeyInUse.SuspendLayout()
        Me.tabViewMyKeys.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        '
        'lnkAssist
        '
        resources.ApplyResources(Me.lnkAssist, "lnkAssist")
        Me.lnkAssist.Name = "lnkAssist"
        Me.lnkAssist.TabStop = True
        '
        'btnInternetConnectionHelp
        '
        resources.ApplyResources(Me.btnInternetConnectionHelp, "btnInternetConnectionHelp")
        Me.btnInternetConnectionHelp.Name = "btnInternetConnectionHelp"
        Me.btnInternetConnectionHelp.UseVisualStyleBackColor = True
        '
        'tbcProblems
        '
        Me.tbcProblems.Controls.Add(Me.tabNoProfile)
        Me.tbcProblems.Controls.Add(Me.tabNoProductKey)
        Me.tbcProblems.Controls.Add(Me.tabWrongVersion)
        Me.tbcProblems.Controls.Add(Me.tabSubscriptionExpired)
        Me.tbcProblems.Controls.Add(Me.tabKeyInUse)
        Me.tbcProblems.Controls.Add(Me.tabViewMyKeys)
        resources.ApplyResources(Me.tbcProblems, "tbcProblems")
        Me.tbcProblems.Name = "tbcProblems"
        Me.tbcProblems.SelectedIndex = 0
        '
        'tabNoProfile
        '
        Me.tabNoProfile.Controls.Add(Me.txtLicenseNo1)
        Me.tabNoProfile.Controls.Add(Me.lblLicenseNo1)
        Me.tabNoProfile.Controls.Add(Me.btnActivate1)
        Me.tabNoProfile.Controls.Add(Me.Label1)
        Me.tabNoProfile.Controls.Add(Me.Label3)
        Me.tabNoProfile.Controls.Add(Me.Label4)
        Me.tabNoProfile.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.tabNoProfile, "tabNoProfile")
        Me.tabNoProfile.Name = "tabNoProfile"
        Me.tabNoProfile.UseVisualStyleBackColor = True
        '
        'txtLicenseNo1
        '
        resources.ApplyResources(Me.txtLicenseNo1, "txtLicenseNo1")
        Me.txtLicenseNo1.Name = "txtLicenseNo1"
        '
        'lblLicenseNo1
        '
        resources.ApplyResources(Me.lblLicenseNo1, "lblLicenseNo1")
        Me.lblLicenseNo1.Name = "lblLicenseNo1"
        '
        'btnActivate1
        '
        resources.ApplyResources(Me.btnActivate1, "btnActivate1")
        Me.btnActivate1.Name = "btnActivate1"
        Me.btnActivate1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'tabNoProductKey
        '
        Me.tabNoProductKey.Controls.Add(Me.txtLicenseNo2)
        Me.tabNoProductKey.Controls.Add(Me.Label8)
        Me.tabNoProductKey.Controls.Add(Me.btnPurchaseRowPro)
        Me.tabNoProductKey.Controls.Add(Me.Label12)
        Me.tabNoProductKey.Controls.Add(Me.Label9)
        Me.tabNoProductKey.Controls.Add(Me.Label10)
        Me.tabNoProductKey.Controls.Add(Me.lblLicenseNo2)
        Me.tabNoProductKey.Controls.Add(Me.Label11)
        Me.tabNoProductKey.Controls.Add(Me.btnActivate2)
        resources.ApplyResources(Me.tabNoProductKey, "tabNoProductKey")
        Me.tabNoProductKey.Name = "tabNoProductKey"
        Me.tabNoProductKey.UseVisualStyleBackColor = True
        '
        'txtLicenseNo2
        '
        resources.ApplyResources(Me.txtLicenseNo2, "txtLicenseNo2")
        Me.txtLicenseNo2.Name = "txtLicenseNo2"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'btnPurchaseRowPro
        '
        resources.ApplyResources(Me.btnPurchaseRowPro, "btnPurchaseRowPro")
        Me.btnPurchaseRowPro.Name = "btnPurchaseRowPro"
        Me.btnPurchaseRowPro.UseVisualStyleBackColor = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'lblLicenseNo2
        '
        resources.ApplyResources(Me.lblLicenseNo2, "lblLicenseNo2")
        Me.lblLicenseNo2.Name = "lblLicenseNo2"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'btnActivate2
        '
        resources.ApplyResources(Me.btnActivate2, "btnActivate2")
        Me.btnActivate2.Name = "btnActivate2"
        Me.btnActivate2.UseVisualStyleBackColor = True
        '
        'tabWrongVersion
        '
        Me.tabWrongVersion.Controls.Add(Me.Label14)
        Me.tabWrongVersion.Controls.Add(Me.btnPurchaseUpgrade)
        Me.tabWrongVersion.Controls.Add(Me.Label13)
        Me.tabWrongVersion.Controls.Add(Me.Label18)
        Me.tabWrongVersion.Controls.Add(Me.Label19)
        resources.ApplyResources(Me.tabWrongVersion, "tabWrongVersion")
        Me.tabWrongVersion.Name = "tabWrongVersion"
        Me.tabWrongVersion.UseVisualStyleBackColor = True
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'btnPurchaseUpgrade
        '
        resources.ApplyResources(Me.btnPurchaseUpgrade, "btnPurchaseUpgrade")
        Me.btnPurchaseUpgrade.Name = "btnPurchaseUpgrade"
        Me.btnPurchaseUpgrade.UseVisualStyleBackColor = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'tabSubscriptionExpired
        '
        Me.tabSubscriptionExpired.Controls.Add(Me.Label15)
        Me.tabSubscriptionExpired.Controls.Add(Me.btnRenewSubscription)
        Me.tabSubscriptionExpired.Controls.Add(Me.Label16)
        Me.tabSubscriptionExpired.Controls.Add(Me.Label17)
        Me.tabSubscriptionExpired.Controls.Add(Me.Label20)
        resources.ApplyResources(Me.tabSubscriptionExpired, "tabSubscriptionExpired")
        Me.tabSubscriptionExpired.Name = "tabSubscriptionExpired"
        Me.tabSubscriptionExpired.UseVisualStyleBackColor = True
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'btnRenewSubscription
        '
        resources.ApplyResources(Me.btnRenewSubscription, "btnRenewSubscription")
        Me.btnRenewSubscription.Name = "btnRenewSubscription"
        Me.btnRenewSubscription.UseVisualStyleBackColor = True
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'tabKeyInUse
        '
        Me.tabKeyInUse.Controls.Add(Me.Label21)
        Me.tabKeyInUse.Controls.Add(Me.Label22)
        Me.tabKeyInUse.Controls.Add(Me.Label23)
        Me.tabKeyInUse.Controls.Add(Me.Label24)
        resources.ApplyResources(Me.tabKeyInUse, "tabKeyInUse")
        Me.tabKeyInUse.Name = "tabKeyInUse"
        Me.tabKeyInUse.UseVisualStyleBackColor = True
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'tabViewMyKeys
        '
        Me.tabViewMyKeys.Controls.Add(Me.lnkOnlineCustomerProfile)
        Me.tabViewMyKeys.Controls.Add(Me.Label25)
        Me.tabViewMyKeys.Controls.Add(Me.Label29)
        Me.tabViewMyKeys.Controls.Add(Me.Label31)
        resources.ApplyResources(Me.tabViewMyKeys, "tabViewMyKeys")
        Me.tabViewMyKeys.Name = "tabViewMyKeys"
        Me.tabViewMyKeys.UseVisualStyleBackColor = True
        '
        'lnkOnlineCustomerProfile
        '
        resources.ApplyResources(Me.lnkOnlineCustomerProfile, "lnkOnlineCustomerProfile")
        Me.lnkOnlineCustomerProfile.Name = "lnkOnlineCustomerProfile"
        Me.lnkOnlineCustomerProfile.TabStop = True
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'dlgActivationProblem
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.Controls.Add(Me.lnkAssist)
        Me.Controls.Add(Me.btnInternetConnectionHelp)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.tbcProblems)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgActivationProblem"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tbcProblems.ResumeLayout(False)
        Me.tabNoProfile.ResumeLayout(False)
        Me.tabNoProfile.PerformLayout()
        Me.tabNoProductKey.ResumeLayout(False)
        Me.tabNoProductKey.PerformLayout()
        Me.tabWrongVersion.ResumeLayout(False)
        Me.tabWrongVersion.PerformLayout()
        Me.tabSubscriptionExpired.ResumeLayout(False)
        Me.tabSubscriptionExpired.PerformLayout()
        Me.tabKeyInUse.ResumeLayout(False)
        Me.tabKeyInUse.PerformLayout()
        Me.tabViewMyKeys.ResumeLayout(False)
        Me.tabViewMyKeys.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lnkAssist As System.Windows.Forms.LinkLabel
    Friend WithEvents btnInternetConnectionHelp As System.Windows.Forms.Button
    Friend WithEvents tbcProblems As System.Windows.Forms.TabControl
    Friend WithEvents tabNoProfile As System.Windows.Forms.TabPage
    Friend WithEvents lblLicenseNo2 As System.Windows.Forms.Label
    Friend WithEvents btnActivate2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tabNoProductKey As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnPurchaseRowPro As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tabWrongVersion As System.Windows.Forms.TabPage
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnPurchaseUpgrade As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tabSubscriptionExpired As System.Windows.Forms.TabPage
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnRenewSubscription As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tabKeyInUse As System.Windows.Forms.TabPage
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tabViewMyKeys As System.Windows.Forms.TabPage
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblLicenseNo1 As System.Windows.Forms.Label
    Friend WithEvents btnActivate1 As System.Windows.Forms.Button
    Friend WithEvents lnkOnlineCustomerProfile As System.Windows.Forms.LinkLabel
    Friend WithEvents txtLicenseNo1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseNo2 As System.Windows.Forms.TextBox
End Class
