#Region " Imports "

Imports System.Data.SqlClient
Imports System.Net.WebRequestMethods
Imports System.Management
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic
Imports System.Exception
Imports System.Web
Imports RowPro.Controls
Imports RowPro.Database

#End Region

Partial Public Class frmMain
    Inherits RowPro.Controls.Template

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.bgwMainForm = New System.ComponentModel.BackgroundWorker
        Me.cmsRS_Connection = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmRS_Chat = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmRS_Troubleshooter = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmRS_Disconnect = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmRS_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.nfiRS_Connection = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.nfiWS_Connection = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmsWS_Connection = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmWS_ProxySettings = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmWS_Troubleshooter = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmWS_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlSidebar = New System.Windows.Forms.Panel
        Me.tlsSidebar = New System.Windows.Forms.ToolStrip
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.GeneralToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.QuickStartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdX = New System.Windows.Forms.ToolStripButton
        Me.tabSidebar = New System.Windows.Forms.TabControl
        Me.tbpGettingStarted = New System.Windows.Forms.TabPage
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.LinkLabel21 = New System.Windows.Forms.LinkLabel
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.chkShowStartup = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdBuy = New System.Windows.Forms.Button
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.pnlOrangeBar = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.lblVersion = New System.Windows.Forms.Label
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.picRowPro = New System.Windows.Forms.PictureBox
        Me.tbpQuickStart = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.chkShowStartup2 = New System.Windows.Forms.CheckBox
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.LinkLabel12 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel13 = New System.Windows.Forms.LinkLabel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.cmdSearch2 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtSearch2 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.LinkLabel16 = New System.Windows.Forms.LinkLabel
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.LinkLabel17 = New System.Windows.Forms.LinkLabel
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.LinkLabel18 = New System.Windows.Forms.LinkLabel
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.LinkLabel19 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel20 = New System.Windows.Forms.LinkLabel
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.pnlOrangeBar2 = New System.Windows.Forms.Panel
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.lblVersion2 = New System.Windows.Forms.Label
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.picRowPro2 = New System.Windows.Forms.PictureBox
        Me.tsbExitRowPro = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSessionSetup = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbControlCenter = New System.Windows.Forms.ToolStripSplitButton
        Me.tsmUserProfile = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmTrainingPlans = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmRowingLog = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmUserSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSystemSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmInternet = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmCustomRowStudio = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmPaceBoatStudio = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmIndoorRowerLayout = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmRowerThemes = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbCoachingClinic = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbHelp = New System.Windows.Forms.ToolStripSplitButton
        Me.tsmRowProHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmRowProWebsite = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmActivationManager = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSystemInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmAboutRowPro = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmShowSidebar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbStopRow = New System.Windows.Forms.ToolStripButton
        Me.tlsMain = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbMode = New System.Windows.Forms.ToolStripSplitButton
        Me.tsmSingleErg = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMultiErg = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlInRow = New System.Windows.Forms.Panel
        Me.cmsRS_Connection.SuspendLayout()
        Me.cmsWS_Connection.SuspendLayout()
        Me.pnlSidebar.SuspendLayout()
        Me.tlsSidebar.SuspendLayout()
        Me.tabSidebar.SuspendLayout()
        Me.tbpGettingStarted.SuspendLayout()
        Me.Panel11.SuspendLayout()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.picRowPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpQuickStart.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        Me.Panel19.SuspendLayout()
        CType(Me.picRowPro2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmsRS_Connection
        '
        Me.cmsRS_Connection.AccessibleDescription = Nothing
        Me.cmsRS_Connection.AccessibleName = Nothing
        resources.ApplyResources(Me.cmsRS_Connection, "cmsRS_Connection")
        Me.cmsRS_Connection.BackgroundImage = Nothing
        Me.cmsRS_Connection.Font = Nothing
        Me.cmsRS_Connection.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRS_Chat, Me.tsmRS_Troubleshooter, Me.tsmRS_Disconnect, Me.tsmRS_Help})
        Me.cmsRS_Connection.Name = "cmsConnection"
        '
        'tsmRS_Chat
        '
        Me.tsmRS_Chat.AccessibleDescription = Nothing
        Me.tsmRS_Chat.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmRS_Chat, "tsmRS_Chat")
        Me.tsmRS_Chat.BackgroundImage = Nothing
        Me.tsmRS_Chat.Name = "tsmRS_Chat"
        Me.tsmRS_Chat.ShortcutKeyDisplayString = Nothing
        '
        'tsmRS_Troubleshooter
        '
        Me.tsmRS_Troubleshooter.AccessibleDescription = Nothing
        Me.tsmRS_Troubleshooter.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmRS_Troubleshooter, "tsmRS_Troubleshooter")
        Me.tsmRS_Troubleshooter.BackgroundImage = Nothing
        Me.tsmRS_Troubleshooter.Name = "tsmRS_Troubleshooter"
        Me.tsmRS_Troubleshooter.ShortcutKeyDisplayString = Nothing
        '
        'tsmRS_Disconnect
        '
        Me.tsmRS_Disconnect.AccessibleDescription = Nothing
        Me.tsmRS_Disconnect.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmRS_Disconnect, "tsmRS_Disconnect")
        Me.tsmRS_Disconnect.BackgroundImage = Nothing
        Me.tsmRS_Disconnect.Name = "tsmRS_Disconnect"
        Me.tsmRS_Disconnect.ShortcutKeyDisplayString = Nothing
        '
        'tsmRS_Help
        '
        Me.tsmRS_Help.AccessibleDescription = Nothing
        Me.tsmRS_Help.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmRS_Help, "tsmRS_Help")
        Me.tsmRS_Help.BackgroundImage = Nothing
        Me.tsmRS_Help.Name = "tsmRS_Help"
        Me.tsmRS_Help.ShortcutKeyDisplayString = Nothing
        '
        'nfiRS_Connection
        '
        resources.ApplyResources(Me.nfiRS_Connection, "nfiRS_Connection")
        Me.nfiRS_Connection.ContextMenuStrip = Me.cmsRS_Connection
        Me.nfiRS_Connection.Icon = Nothing
        '
        'nfiWS_Connection
        '
        resources.ApplyResources(Me.nfiWS_Connection, "nfiWS_Connection")
        Me.nfiWS_Connection.ContextMenuStrip = Me.cmsWS_Connection
        Me.nfiWS_Connection.Icon = Nothing
        '
        'cmsWS_Connection
        '
        Me.cmsWS_Connection.AccessibleDescription = Nothing
        Me.cmsWS_Connection.AccessibleName = Nothing
        resources.ApplyResources(Me.cmsWS_Connection, "cmsWS_Connection")
        Me.cmsWS_Connection.BackgroundImage = Nothing
        Me.cmsWS_Connection.Font = Nothing
        Me.cmsWS_Connection.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmWS_ProxySettings, Me.tsmWS_Troubleshooter, Me.tsmWS_Help})
        Me.cmsWS_Connection.Name = "cmsWS_Connection"
        '
        'tsmWS_ProxySettings
        '
        Me.tsmWS_ProxySettings.AccessibleDescription = Nothing
        Me.tsmWS_ProxySettings.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmWS_ProxySettings, "tsmWS_ProxySettings")
        Me.tsmWS_ProxySettings.BackgroundImage = Nothing
        Me.tsmWS_ProxySettings.Name = "tsmWS_ProxySettings"
        Me.tsmWS_ProxySettings.ShortcutKeyDisplayString = Nothing
        '
        'tsmWS_Troubleshooter
        '
        Me.tsmWS_Troubleshooter.AccessibleDescription = Nothing
        Me.tsmWS_Troubleshooter.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmWS_Troubleshooter, "tsmWS_Troubleshooter")
        Me.tsmWS_Troubleshooter.BackgroundImage = Nothing
        Me.tsmWS_Troubleshooter.Name = "tsmWS_Troubleshooter"
        Me.tsmWS_Troubleshooter.ShortcutKeyDisplayString = Nothing
        '
        'tsmWS_Help
        '
        Me.tsmWS_Help.AccessibleDescription = Nothing
        Me.tsmWS_Help.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmWS_Help, "tsmWS_Help")
        Me.tsmWS_Help.BackgroundImage = Nothing
        Me.tsmWS_Help.Name = "tsmWS_Help"
        Me.tsmWS_Help.ShortcutKeyDisplayString = Nothing
        '
        'pnlSidebar
        '
        Me.pnlSidebar.AccessibleDescription = Nothing
        Me.pnlSidebar.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlSidebar, "pnlSidebar")
        Me.pnlSidebar.BackColor = System.Drawing.Color.Transparent
        Me.pnlSidebar.BackgroundImage = Nothing
        Me.pnlSidebar.Controls.Add(Me.tlsSidebar)
        Me.pnlSidebar.Controls.Add(Me.tabSidebar)
        Me.pnlSidebar.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.pnlSidebar.Font = Nothing
        Me.pnlSidebar.ForeColor = System.Drawing.Color.Black
        Me.pnlSidebar.Name = "pnlSidebar"
        '
        'tlsSidebar
        '
        Me.tlsSidebar.AccessibleDescription = Nothing
        Me.tlsSidebar.AccessibleName = Nothing
        Me.tlsSidebar.AllowMerge = False
        resources.ApplyResources(Me.tlsSidebar, "tlsSidebar")
        Me.tlsSidebar.BackgroundImage = Nothing
        Me.tlsSidebar.Font = Nothing
        Me.tlsSidebar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.cmdX})
        Me.tlsSidebar.Name = "tlsSidebar"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.AccessibleDescription = Nothing
        Me.ToolStripDropDownButton1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripDropDownButton1, "ToolStripDropDownButton1")
        Me.ToolStripDropDownButton1.BackgroundImage = Nothing
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneralToolStripMenuItem, Me.QuickStartToolStripMenuItem})
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        '
        'GeneralToolStripMenuItem
        '
        Me.GeneralToolStripMenuItem.AccessibleDescription = Nothing
        Me.GeneralToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.GeneralToolStripMenuItem, "GeneralToolStripMenuItem")
        Me.GeneralToolStripMenuItem.BackgroundImage = Nothing
        Me.GeneralToolStripMenuItem.Name = "GeneralToolStripMenuItem"
        Me.GeneralToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'QuickStartToolStripMenuItem
        '
        Me.QuickStartToolStripMenuItem.AccessibleDescription = Nothing
        Me.QuickStartToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.QuickStartToolStripMenuItem, "QuickStartToolStripMenuItem")
        Me.QuickStartToolStripMenuItem.BackgroundImage = Nothing
        Me.QuickStartToolStripMenuItem.Name = "QuickStartToolStripMenuItem"
        Me.QuickStartToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'cmdX
        '
        Me.cmdX.AccessibleDescription = Nothing
        Me.cmdX.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdX, "cmdX")
        Me.cmdX.BackgroundImage = Nothing
        Me.cmdX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdX.Name = "cmdX"
        Me.cmdX.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        '
        'tabSidebar
        '
        Me.tabSidebar.AccessibleDescription = Nothing
        Me.tabSidebar.AccessibleName = Nothing
        resources.ApplyResources(Me.tabSidebar, "tabSidebar")
        Me.tabSidebar.BackgroundImage = Nothing
        Me.tabSidebar.Controls.Add(Me.tbpGettingStarted)
        Me.tabSidebar.Controls.Add(Me.tbpQuickStart)
        Me.tabSidebar.Font = Nothing
        Me.tabSidebar.Name = "tabSidebar"
        Me.tabSidebar.SelectedIndex = 0
        '
        'tbpGettingStarted
        '
        Me.tbpGettingStarted.AccessibleDescription = Nothing
        Me.tbpGettingStarted.AccessibleName = Nothing
        resources.ApplyResources(Me.tbpGettingStarted, "tbpGettingStarted")
        Me.tbpGettingStarted.BackgroundImage = My.Resources.Resources.sidebar_background
        Me.tbpGettingStarted.Controls.Add(Me.Panel11)
        Me.tbpGettingStarted.Controls.Add(Me.Panel9)
        Me.tbpGettingStarted.Controls.Add(Me.Panel2)
        Me.tbpGettingStarted.Controls.Add(Me.Panel8)
        Me.tbpGettingStarted.Controls.Add(Me.Panel7)
        Me.tbpGettingStarted.Controls.Add(Me.Panel6)
        Me.tbpGettingStarted.Controls.Add(Me.Panel5)
        Me.tbpGettingStarted.Font = Nothing
        Me.tbpGettingStarted.Name = "tbpGettingStarted"
        Me.tbpGettingStarted.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.AccessibleDescription = Nothing
        Me.Panel11.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.BackgroundImage = Nothing
        Me.Panel11.Controls.Add(Me.PictureBox22)
        Me.Panel11.Controls.Add(Me.LinkLabel21)
        Me.Panel11.Controls.Add(Me.PictureBox10)
        Me.Panel11.Controls.Add(Me.Label5)
        Me.Panel11.Controls.Add(Me.PictureBox9)
        Me.Panel11.Controls.Add(Me.LinkLabel3)
        Me.Panel11.Controls.Add(Me.PictureBox8)
        Me.Panel11.Controls.Add(Me.LinkLabel2)
        Me.Panel11.Controls.Add(Me.LinkLabel4)
        Me.Panel11.Font = Nothing
        Me.Panel11.Name = "Panel11"
        '
        'PictureBox22
        '
        Me.PictureBox22.AccessibleDescription = Nothing
        Me.PictureBox22.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox22, "PictureBox22")
        Me.PictureBox22.BackgroundImage = Nothing
        Me.PictureBox22.Font = Nothing
        Me.PictureBox22.ImageLocation = Nothing
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.TabStop = False
        '
        'LinkLabel21
        '
        Me.LinkLabel21.AccessibleDescription = Nothing
        Me.LinkLabel21.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel21, "LinkLabel21")
        Me.LinkLabel21.Font = Nothing
        Me.LinkLabel21.Name = "LinkLabel21"
        Me.LinkLabel21.TabStop = True
        '
        'PictureBox10
        '
        Me.PictureBox10.AccessibleDescription = Nothing
        Me.PictureBox10.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox10, "PictureBox10")
        Me.PictureBox10.BackgroundImage = Nothing
        Me.PictureBox10.Font = Nothing
        Me.PictureBox10.ImageLocation = Nothing
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.TabStop = False
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = Nothing
        Me.Label5.AccessibleName = Nothing
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label5.Name = "Label5"
        '
        'PictureBox9
        '
        Me.PictureBox9.AccessibleDescription = Nothing
        Me.PictureBox9.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox9, "PictureBox9")
        Me.PictureBox9.BackgroundImage = Nothing
        Me.PictureBox9.Font = Nothing
        Me.PictureBox9.ImageLocation = Nothing
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.TabStop = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AccessibleDescription = Nothing
        Me.LinkLabel3.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel3, "LinkLabel3")
        Me.LinkLabel3.Font = Nothing
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.TabStop = True
        '
        'PictureBox8
        '
        Me.PictureBox8.AccessibleDescription = Nothing
        Me.PictureBox8.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox8, "PictureBox8")
        Me.PictureBox8.BackgroundImage = Nothing
        Me.PictureBox8.Font = Nothing
        Me.PictureBox8.ImageLocation = Nothing
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.TabStop = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AccessibleDescription = Nothing
        Me.LinkLabel2.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel2, "LinkLabel2")
        Me.LinkLabel2.Font = Nothing
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.TabStop = True
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AccessibleDescription = Nothing
        Me.LinkLabel4.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel4, "LinkLabel4")
        Me.LinkLabel4.Font = Nothing
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.TabStop = True
        '
        'Panel9
        '
        Me.Panel9.AccessibleDescription = Nothing
        Me.Panel9.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.BackgroundImage = Nothing
        Me.Panel9.Controls.Add(Me.chkShowStartup)
        Me.Panel9.Font = Nothing
        Me.Panel9.Name = "Panel9"
        '
        'chkShowStartup
        '
        Me.chkShowStartup.AccessibleDescription = Nothing
        Me.chkShowStartup.AccessibleName = Nothing
        resources.ApplyResources(Me.chkShowStartup, "chkShowStartup")
        Me.chkShowStartup.BackgroundImage = Nothing
        Me.chkShowStartup.Font = Nothing
        Me.chkShowStartup.Name = "chkShowStartup"
        Me.chkShowStartup.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.AccessibleDescription = Nothing
        Me.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BackgroundImage = Nothing
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.cmdBuy)
        Me.Panel2.Font = Nothing
        Me.Panel2.Name = "Panel2"
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.Font = Nothing
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'cmdBuy
        '
        Me.cmdBuy.AccessibleDescription = Nothing
        Me.cmdBuy.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdBuy, "cmdBuy")
        Me.cmdBuy.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuy.BackgroundImage = Nothing
        Me.cmdBuy.Font = Nothing
        Me.cmdBuy.Name = "cmdBuy"
        Me.cmdBuy.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.AccessibleDescription = Nothing
        Me.Panel8.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.BackgroundImage = Nothing
        Me.Panel8.Controls.Add(Me.Panel3)
        Me.Panel8.Controls.Add(Me.PictureBox7)
        Me.Panel8.Controls.Add(Me.Label3)
        Me.Panel8.Controls.Add(Me.Label2)
        Me.Panel8.Controls.Add(Me.LinkLabel1)
        Me.Panel8.Controls.Add(Me.txtSearch)
        Me.Panel8.Controls.Add(Me.Label4)
        Me.Panel8.Font = Nothing
        Me.Panel8.Name = "Panel8"
        '
        'Panel3
        '
        Me.Panel3.AccessibleDescription = Nothing
        Me.Panel3.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.BackgroundImage = Nothing
        Me.Panel3.Controls.Add(Me.cmdSearch)
        Me.Panel3.Font = Nothing
        Me.Panel3.Name = "Panel3"
        '
        'cmdSearch
        '
        Me.cmdSearch.AccessibleDescription = Nothing
        Me.cmdSearch.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.BackgroundImage = Nothing
        Me.cmdSearch.FlatAppearance.BorderSize = 0
        Me.cmdSearch.Font = Nothing
        Me.cmdSearch.Image = My.Resources.Resources.session_setup_small_icon
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'PictureBox7
        '
        Me.PictureBox7.AccessibleDescription = Nothing
        Me.PictureBox7.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox7, "PictureBox7")
        Me.PictureBox7.BackgroundImage = Nothing
        Me.PictureBox7.Font = Nothing
        Me.PictureBox7.ImageLocation = Nothing
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.TabStop = False
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AccessibleDescription = Nothing
        Me.LinkLabel1.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Font = Nothing
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'txtSearch
        '
        Me.txtSearch.AccessibleDescription = Nothing
        Me.txtSearch.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSearch, "txtSearch")
        Me.txtSearch.BackgroundImage = Nothing
        Me.txtSearch.Font = Nothing
        Me.txtSearch.Name = "txtSearch"
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Font = Nothing
        Me.Label4.Name = "Label4"
        '
        'Panel7
        '
        Me.Panel7.AccessibleDescription = Nothing
        Me.Panel7.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.BackgroundImage = Nothing
        Me.Panel7.Controls.Add(Me.PictureBox11)
        Me.Panel7.Controls.Add(Me.LinkLabel10)
        Me.Panel7.Controls.Add(Me.PictureBox6)
        Me.Panel7.Controls.Add(Me.Label6)
        Me.Panel7.Controls.Add(Me.PictureBox5)
        Me.Panel7.Controls.Add(Me.LinkLabel5)
        Me.Panel7.Controls.Add(Me.PictureBox4)
        Me.Panel7.Controls.Add(Me.LinkLabel6)
        Me.Panel7.Controls.Add(Me.PictureBox3)
        Me.Panel7.Controls.Add(Me.LinkLabel7)
        Me.Panel7.Controls.Add(Me.PictureBox2)
        Me.Panel7.Controls.Add(Me.LinkLabel8)
        Me.Panel7.Controls.Add(Me.LinkLabel9)
        Me.Panel7.Font = Nothing
        Me.Panel7.Name = "Panel7"
        '
        'PictureBox11
        '
        Me.PictureBox11.AccessibleDescription = Nothing
        Me.PictureBox11.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox11, "PictureBox11")
        Me.PictureBox11.BackgroundImage = Nothing
        Me.PictureBox11.Font = Nothing
        Me.PictureBox11.ImageLocation = Nothing
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.TabStop = False
        '
        'LinkLabel10
        '
        Me.LinkLabel10.AccessibleDescription = Nothing
        Me.LinkLabel10.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel10, "LinkLabel10")
        Me.LinkLabel10.Font = Nothing
        Me.LinkLabel10.Name = "LinkLabel10"
        Me.LinkLabel10.TabStop = True
        '
        'PictureBox6
        '
        Me.PictureBox6.AccessibleDescription = Nothing
        Me.PictureBox6.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox6, "PictureBox6")
        Me.PictureBox6.BackgroundImage = Nothing
        Me.PictureBox6.Font = Nothing
        Me.PictureBox6.ImageLocation = Nothing
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.TabStop = False
        '
        'Label6
        '
        Me.Label6.AccessibleDescription = Nothing
        Me.Label6.AccessibleName = Nothing
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label6.Name = "Label6"
        '
        'PictureBox5
        '
        Me.PictureBox5.AccessibleDescription = Nothing
        Me.PictureBox5.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.BackgroundImage = Nothing
        Me.PictureBox5.Font = Nothing
        Me.PictureBox5.ImageLocation = Nothing
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.TabStop = False
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AccessibleDescription = Nothing
        Me.LinkLabel5.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel5, "LinkLabel5")
        Me.LinkLabel5.Font = Nothing
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.TabStop = True
        '
        'PictureBox4
        '
        Me.PictureBox4.AccessibleDescription = Nothing
        Me.PictureBox4.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.BackgroundImage = Nothing
        Me.PictureBox4.Font = Nothing
        Me.PictureBox4.ImageLocation = Nothing
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = False
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AccessibleDescription = Nothing
        Me.LinkLabel6.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel6, "LinkLabel6")
        Me.LinkLabel6.Font = Nothing
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.TabStop = True
        '
        'PictureBox3
        '
        Me.PictureBox3.AccessibleDescription = Nothing
        Me.PictureBox3.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.BackgroundImage = Nothing
        Me.PictureBox3.Font = Nothing
        Me.PictureBox3.ImageLocation = Nothing
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AccessibleDescription = Nothing
        Me.LinkLabel7.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel7, "LinkLabel7")
        Me.LinkLabel7.Font = Nothing
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.TabStop = True
        '
        'PictureBox2
        '
        Me.PictureBox2.AccessibleDescription = Nothing
        Me.PictureBox2.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.BackgroundImage = Nothing
        Me.PictureBox2.Font = Nothing
        Me.PictureBox2.ImageLocation = Nothing
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'LinkLabel8
        '
        Me.LinkLabel8.AccessibleDescription = Nothing
        Me.LinkLabel8.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel8, "LinkLabel8")
        Me.LinkLabel8.Font = Nothing
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.TabStop = True
        '
        'LinkLabel9
        '
        Me.LinkLabel9.AccessibleDescription = Nothing
        Me.LinkLabel9.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel9, "LinkLabel9")
        Me.LinkLabel9.Font = Nothing
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.TabStop = True
        '
        'Panel6
        '
        Me.Panel6.AccessibleDescription = Nothing
        Me.Panel6.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.BackgroundImage = Nothing
        Me.Panel6.Controls.Add(Me.pnlOrangeBar)
        Me.Panel6.Font = Nothing
        Me.Panel6.Name = "Panel6"
        '
        'pnlOrangeBar
        '
        Me.pnlOrangeBar.AccessibleDescription = Nothing
        Me.pnlOrangeBar.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlOrangeBar, "pnlOrangeBar")
        Me.pnlOrangeBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pnlOrangeBar.BackgroundImage = Nothing
        Me.pnlOrangeBar.Font = Nothing
        Me.pnlOrangeBar.Name = "pnlOrangeBar"
        '
        'Panel5
        '
        Me.Panel5.AccessibleDescription = Nothing
        Me.Panel5.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.BackgroundImage = Nothing
        Me.Panel5.Controls.Add(Me.lblVersion)
        Me.Panel5.Controls.Add(Me.Panel10)
        Me.Panel5.Controls.Add(Me.picRowPro)
        Me.Panel5.Font = Nothing
        Me.Panel5.Name = "Panel5"
        '
        'lblVersion
        '
        Me.lblVersion.AccessibleDescription = Nothing
        Me.lblVersion.AccessibleName = Nothing
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblVersion.Name = "lblVersion"
        '
        'Panel10
        '
        Me.Panel10.AccessibleDescription = Nothing
        Me.Panel10.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel10.BackgroundImage = Nothing
        Me.Panel10.Font = Nothing
        Me.Panel10.Name = "Panel10"
        '
        'picRowPro
        '
        Me.picRowPro.AccessibleDescription = Nothing
        Me.picRowPro.AccessibleName = Nothing
        resources.ApplyResources(Me.picRowPro, "picRowPro")
        Me.picRowPro.BackgroundImage = Nothing
        Me.picRowPro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picRowPro.Font = Nothing
        Me.picRowPro.ImageLocation = Nothing
        Me.picRowPro.Name = "picRowPro"
        Me.picRowPro.TabStop = False
        '
        'tbpQuickStart
        '
        Me.tbpQuickStart.AccessibleDescription = Nothing
        Me.tbpQuickStart.AccessibleName = Nothing
        resources.ApplyResources(Me.tbpQuickStart, "tbpQuickStart")
        Me.tbpQuickStart.BackgroundImage = My.Resources.Resources.sidebar_background
        Me.tbpQuickStart.Controls.Add(Me.Panel4)
        Me.tbpQuickStart.Font = Nothing
        Me.tbpQuickStart.Name = "tbpQuickStart"
        Me.tbpQuickStart.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.AccessibleDescription = Nothing
        Me.Panel4.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.BackgroundImage = Nothing
        Me.Panel4.Controls.Add(Me.Panel21)
        Me.Panel4.Controls.Add(Me.Panel12)
        Me.Panel4.Controls.Add(Me.Panel14)
        Me.Panel4.Controls.Add(Me.Panel16)
        Me.Panel4.Controls.Add(Me.Panel17)
        Me.Panel4.Controls.Add(Me.Panel19)
        Me.Panel4.Font = Nothing
        Me.Panel4.Name = "Panel4"
        '
        'Panel21
        '
        Me.Panel21.AccessibleDescription = Nothing
        Me.Panel21.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel21, "Panel21")
        Me.Panel21.BackgroundImage = Nothing
        Me.Panel21.Controls.Add(Me.chkShowStartup2)
        Me.Panel21.Font = Nothing
        Me.Panel21.Name = "Panel21"
        '
        'chkShowStartup2
        '
        Me.chkShowStartup2.AccessibleDescription = Nothing
        Me.chkShowStartup2.AccessibleName = Nothing
        resources.ApplyResources(Me.chkShowStartup2, "chkShowStartup2")
        Me.chkShowStartup2.BackgroundImage = Nothing
        Me.chkShowStartup2.Font = Nothing
        Me.chkShowStartup2.Name = "chkShowStartup2"
        Me.chkShowStartup2.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.AccessibleDescription = Nothing
        Me.Panel12.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.BackgroundImage = Nothing
        Me.Panel12.Controls.Add(Me.PictureBox12)
        Me.Panel12.Controls.Add(Me.Label1)
        Me.Panel12.Controls.Add(Me.PictureBox13)
        Me.Panel12.Controls.Add(Me.LinkLabel11)
        Me.Panel12.Controls.Add(Me.PictureBox14)
        Me.Panel12.Controls.Add(Me.LinkLabel12)
        Me.Panel12.Controls.Add(Me.LinkLabel13)
        Me.Panel12.Font = Nothing
        Me.Panel12.Name = "Panel12"
        '
        'PictureBox12
        '
        Me.PictureBox12.AccessibleDescription = Nothing
        Me.PictureBox12.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox12, "PictureBox12")
        Me.PictureBox12.BackgroundImage = Nothing
        Me.PictureBox12.Font = Nothing
        Me.PictureBox12.ImageLocation = Nothing
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.TabStop = False
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'PictureBox13
        '
        Me.PictureBox13.AccessibleDescription = Nothing
        Me.PictureBox13.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox13, "PictureBox13")
        Me.PictureBox13.BackgroundImage = Nothing
        Me.PictureBox13.Font = Nothing
        Me.PictureBox13.ImageLocation = Nothing
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.TabStop = False
        '
        'LinkLabel11
        '
        Me.LinkLabel11.AccessibleDescription = Nothing
        Me.LinkLabel11.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel11, "LinkLabel11")
        Me.LinkLabel11.Font = Nothing
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.TabStop = True
        '
        'PictureBox14
        '
        Me.PictureBox14.AccessibleDescription = Nothing
        Me.PictureBox14.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox14, "PictureBox14")
        Me.PictureBox14.BackgroundImage = Nothing
        Me.PictureBox14.Font = Nothing
        Me.PictureBox14.ImageLocation = Nothing
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.TabStop = False
        '
        'LinkLabel12
        '
        Me.LinkLabel12.AccessibleDescription = Nothing
        Me.LinkLabel12.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel12, "LinkLabel12")
        Me.LinkLabel12.Font = Nothing
        Me.LinkLabel12.Name = "LinkLabel12"
        Me.LinkLabel12.TabStop = True
        '
        'LinkLabel13
        '
        Me.LinkLabel13.AccessibleDescription = Nothing
        Me.LinkLabel13.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel13, "LinkLabel13")
        Me.LinkLabel13.Font = Nothing
        Me.LinkLabel13.Name = "LinkLabel13"
        Me.LinkLabel13.TabStop = True
        '
        'Panel14
        '
        Me.Panel14.AccessibleDescription = Nothing
        Me.Panel14.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel14, "Panel14")
        Me.Panel14.BackgroundImage = Nothing
        Me.Panel14.Controls.Add(Me.Panel15)
        Me.Panel14.Controls.Add(Me.Label7)
        Me.Panel14.Controls.Add(Me.Label8)
        Me.Panel14.Controls.Add(Me.txtSearch2)
        Me.Panel14.Controls.Add(Me.Label9)
        Me.Panel14.Font = Nothing
        Me.Panel14.Name = "Panel14"
        '
        'Panel15
        '
        Me.Panel15.AccessibleDescription = Nothing
        Me.Panel15.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel15, "Panel15")
        Me.Panel15.BackgroundImage = Nothing
        Me.Panel15.Controls.Add(Me.cmdSearch2)
        Me.Panel15.Font = Nothing
        Me.Panel15.Name = "Panel15"
        '
        'cmdSearch2
        '
        Me.cmdSearch2.AccessibleDescription = Nothing
        Me.cmdSearch2.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdSearch2, "cmdSearch2")
        Me.cmdSearch2.BackgroundImage = Nothing
        Me.cmdSearch2.FlatAppearance.BorderSize = 0
        Me.cmdSearch2.Font = Nothing
        Me.cmdSearch2.Image = My.Resources.Resources.session_setup_small_icon
        Me.cmdSearch2.Name = "cmdSearch2"
        Me.cmdSearch2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AccessibleDescription = Nothing
        Me.Label7.AccessibleName = Nothing
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        Me.Label8.AccessibleDescription = Nothing
        Me.Label8.AccessibleName = Nothing
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Font = Nothing
        Me.Label8.Name = "Label8"
        '
        'txtSearch2
        '
        Me.txtSearch2.AccessibleDescription = Nothing
        Me.txtSearch2.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSearch2, "txtSearch2")
        Me.txtSearch2.BackgroundImage = Nothing
        Me.txtSearch2.Font = Nothing
        Me.txtSearch2.Name = "txtSearch2"
        '
        'Label9
        '
        Me.Label9.AccessibleDescription = Nothing
        Me.Label9.AccessibleName = Nothing
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Font = Nothing
        Me.Label9.Name = "Label9"
        '
        'Panel16
        '
        Me.Panel16.AccessibleDescription = Nothing
        Me.Panel16.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel16, "Panel16")
        Me.Panel16.BackgroundImage = Nothing
        Me.Panel16.Controls.Add(Me.PictureBox17)
        Me.Panel16.Controls.Add(Me.Label10)
        Me.Panel16.Controls.Add(Me.PictureBox18)
        Me.Panel16.Controls.Add(Me.LinkLabel16)
        Me.Panel16.Controls.Add(Me.PictureBox19)
        Me.Panel16.Controls.Add(Me.LinkLabel17)
        Me.Panel16.Controls.Add(Me.PictureBox20)
        Me.Panel16.Controls.Add(Me.LinkLabel18)
        Me.Panel16.Controls.Add(Me.PictureBox21)
        Me.Panel16.Controls.Add(Me.LinkLabel19)
        Me.Panel16.Controls.Add(Me.LinkLabel20)
        Me.Panel16.Font = Nothing
        Me.Panel16.Name = "Panel16"
        '
        'PictureBox17
        '
        Me.PictureBox17.AccessibleDescription = Nothing
        Me.PictureBox17.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox17, "PictureBox17")
        Me.PictureBox17.BackgroundImage = Nothing
        Me.PictureBox17.Font = Nothing
        Me.PictureBox17.ImageLocation = Nothing
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.TabStop = False
        '
        'Label10
        '
        Me.Label10.AccessibleDescription = Nothing
        Me.Label10.AccessibleName = Nothing
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label10.Name = "Label10"
        '
        'PictureBox18
        '
        Me.PictureBox18.AccessibleDescription = Nothing
        Me.PictureBox18.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox18, "PictureBox18")
        Me.PictureBox18.BackgroundImage = Nothing
        Me.PictureBox18.Font = Nothing
        Me.PictureBox18.ImageLocation = Nothing
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.TabStop = False
        '
        'LinkLabel16
        '
        Me.LinkLabel16.AccessibleDescription = Nothing
        Me.LinkLabel16.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel16, "LinkLabel16")
        Me.LinkLabel16.Font = Nothing
        Me.LinkLabel16.Name = "LinkLabel16"
        Me.LinkLabel16.TabStop = True
        '
        'PictureBox19
        '
        Me.PictureBox19.AccessibleDescription = Nothing
        Me.PictureBox19.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox19, "PictureBox19")
        Me.PictureBox19.BackgroundImage = Nothing
        Me.PictureBox19.Font = Nothing
        Me.PictureBox19.ImageLocation = Nothing
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.TabStop = False
        '
        'LinkLabel17
        '
        Me.LinkLabel17.AccessibleDescription = Nothing
        Me.LinkLabel17.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel17, "LinkLabel17")
        Me.LinkLabel17.Font = Nothing
        Me.LinkLabel17.Name = "LinkLabel17"
        Me.LinkLabel17.TabStop = True
        '
        'PictureBox20
        '
        Me.PictureBox20.AccessibleDescription = Nothing
        Me.PictureBox20.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox20, "PictureBox20")
        Me.PictureBox20.BackgroundImage = Nothing
        Me.PictureBox20.Font = Nothing
        Me.PictureBox20.ImageLocation = Nothing
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.TabStop = False
        '
        'LinkLabel18
        '
        Me.LinkLabel18.AccessibleDescription = Nothing
        Me.LinkLabel18.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel18, "LinkLabel18")
        Me.LinkLabel18.Font = Nothing
        Me.LinkLabel18.Name = "LinkLabel18"
        Me.LinkLabel18.TabStop = True
        '
        'PictureBox21
        '
        Me.PictureBox21.AccessibleDescription = Nothing
        Me.PictureBox21.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox21, "PictureBox21")
        Me.PictureBox21.BackgroundImage = Nothing
        Me.PictureBox21.Font = Nothing
        Me.PictureBox21.ImageLocation = Nothing
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.TabStop = False
        '
        'LinkLabel19
        '
        Me.LinkLabel19.AccessibleDescription = Nothing
        Me.LinkLabel19.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel19, "LinkLabel19")
        Me.LinkLabel19.Font = Nothing
        Me.LinkLabel19.Name = "LinkLabel19"
        Me.LinkLabel19.TabStop = True
        '
        'LinkLabel20
        '
        Me.LinkLabel20.AccessibleDescription = Nothing
        Me.LinkLabel20.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel20, "LinkLabel20")
        Me.LinkLabel20.Font = Nothing
        Me.LinkLabel20.Name = "LinkLabel20"
        Me.LinkLabel20.TabStop = True
        '
        'Panel17
        '
        Me.Panel17.AccessibleDescription = Nothing
        Me.Panel17.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel17, "Panel17")
        Me.Panel17.BackgroundImage = Nothing
        Me.Panel17.Controls.Add(Me.pnlOrangeBar2)
        Me.Panel17.Font = Nothing
        Me.Panel17.Name = "Panel17"
        '
        'pnlOrangeBar2
        '
        Me.pnlOrangeBar2.AccessibleDescription = Nothing
        Me.pnlOrangeBar2.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlOrangeBar2, "pnlOrangeBar2")
        Me.pnlOrangeBar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pnlOrangeBar2.BackgroundImage = Nothing
        Me.pnlOrangeBar2.Font = Nothing
        Me.pnlOrangeBar2.Name = "pnlOrangeBar2"
        '
        'Panel19
        '
        Me.Panel19.AccessibleDescription = Nothing
        Me.Panel19.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel19, "Panel19")
        Me.Panel19.BackgroundImage = Nothing
        Me.Panel19.Controls.Add(Me.lblVersion2)
        Me.Panel19.Controls.Add(Me.Panel20)
        Me.Panel19.Controls.Add(Me.picRowPro2)
        Me.Panel19.Font = Nothing
        Me.Panel19.Name = "Panel19"
        '
        'lblVersion2
        '
        Me.lblVersion2.AccessibleDescription = Nothing
        Me.lblVersion2.AccessibleName = Nothing
        resources.ApplyResources(Me.lblVersion2, "lblVersion2")
        Me.lblVersion2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblVersion2.Name = "lblVersion2"
        '
        'Panel20
        '
        Me.Panel20.AccessibleDescription = Nothing
        Me.Panel20.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel20, "Panel20")
        Me.Panel20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel20.BackgroundImage = Nothing
        Me.Panel20.Font = Nothing
        Me.Panel20.Name = "Panel20"
        '
        'picRowPro2
        '
        Me.picRowPro2.AccessibleDescription = Nothing
        Me.picRowPro2.AccessibleName = Nothing
        resources.ApplyResources(Me.picRowPro2, "picRowPro2")
        Me.picRowPro2.BackgroundImage = Nothing
        Me.picRowPro2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picRowPro2.Font = Nothing
        Me.picRowPro2.ImageLocation = Nothing
        Me.picRowPro2.Name = "picRowPro2"
        Me.picRowPro2.TabStop = False
        '
        'tsbExitRowPro
        '
        Me.tsbExitRowPro.AccessibleDescription = Nothing
        Me.tsbExitRowPro.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbExitRowPro, "tsbExitRowPro")
        Me.tsbExitRowPro.BackgroundImage = Nothing
        Me.tsbExitRowPro.Image = My.Resources.Resources.exit_rowpro_small_icon
        Me.tsbExitRowPro.Name = "tsbExitRowPro"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AccessibleDescription = Nothing
        Me.ToolStripSeparator1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'tsbSessionSetup
        '
        Me.tsbSessionSetup.AccessibleDescription = Nothing
        Me.tsbSessionSetup.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbSessionSetup, "tsbSessionSetup")
        Me.tsbSessionSetup.BackgroundImage = Nothing
        Me.tsbSessionSetup.Image = My.Resources.Resources.session_setup_small_icon
        Me.tsbSessionSetup.Name = "tsbSessionSetup"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AccessibleDescription = Nothing
        Me.ToolStripSeparator2.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'tsbControlCenter
        '
        Me.tsbControlCenter.AccessibleDescription = Nothing
        Me.tsbControlCenter.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbControlCenter, "tsbControlCenter")
        Me.tsbControlCenter.BackgroundImage = Nothing
        Me.tsbControlCenter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmUserProfile, Me.tsmTrainingPlans, Me.tsmRowingLog, Me.tsmUserSettings, Me.tsmSystemSettings, Me.tsmInternet, Me.ToolStripSeparator6, Me.tsmCustomRowStudio, Me.tsmPaceBoatStudio, Me.tsmIndoorRowerLayout, Me.tsmRowerThemes})
        Me.tsbControlCenter.Image = My.Resources.Resources.control_center_small_icon
        Me.tsbControlCenter.Name = "tsbControlCenter"
        '
        'tsmUserProfile
        '
        Me.tsmUserProfile.AccessibleDescription = Nothing
        Me.tsmUserProfile.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmUserProfile, "tsmUserProfile")
        Me.tsmUserProfile.BackgroundImage = Nothing
        Me.tsmUserProfile.Name = "tsmUserProfile"
        Me.tsmUserProfile.ShortcutKeyDisplayString = Nothing
        '
        'tsmTrainingPlans
        '
        Me.tsmTrainingPlans.AccessibleDescription = Nothing
        Me.tsmTrainingPlans.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmTrainingPlans, "tsmTrainingPlans")
        Me.tsmTrainingPlans.BackgroundImage = Nothing
        Me.tsmTrainingPlans.Name = "tsmTrainingPlans"
        Me.tsmTrainingPlans.ShortcutKeyDisplayString = Nothing
        '
        'tsmRowingLog
        '
        Me.tsmRowingLog.AccessibleDescription = Nothing
        Me.tsmRowingLog.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmRowingLog, "tsmRowingLog")
        Me.tsmRowingLog.BackgroundImage = Nothing
        Me.tsmRowingLog.Name = "tsmRowingLog"
        Me.tsmRowingLog.ShortcutKeyDisplayString = Nothing
        '
        'tsmUserSettings
        '
        Me.tsmUserSettings.AccessibleDescription = Nothing
        Me.tsmUserSettings.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmUserSettings, "tsmUserSettings")
        Me.tsmUserSettings.BackgroundImage = Nothing
        Me.tsmUserSettings.Name = "tsmUserSettings"
        Me.tsmUserSettings.ShortcutKeyDisplayString = Nothing
        '
        'tsmSystemSettings
        '
        Me.tsmSystemSettings.AccessibleDescription = Nothing
        Me.tsmSystemSettings.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmSystemSettings, "tsmSystemSettings")
        Me.tsmSystemSettings.BackgroundImage = Nothing
        Me.tsmSystemSettings.Name = "tsmSystemSettings"
        Me.tsmSystemSettings.ShortcutKeyDisplayString = Nothing
        '
        'tsmInternet
        '
        Me.tsmInternet.AccessibleDescription = Nothing
        Me.tsmInternet.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmInternet, "tsmInternet")
        Me.tsmInternet.BackgroundImage = Nothing
        Me.tsmInternet.Name = "tsmInternet"
        Me.tsmInternet.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.AccessibleDescription = Nothing
        Me.ToolStripSeparator6.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'tsmCustomRowStudio
        '
        Me.tsmCustomRowStudio.AccessibleDescription = Nothing
        Me.tsmCustomRowStudio.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmCustomRowStudio, "tsmCustomRowStudio")
        Me.tsmCustomRowStudio.BackgroundImage = Nothing
        Me.tsmCustomRowStudio.Name = "tsmCustomRowStudio"
        Me.tsmCustomRowStudio.ShortcutKeyDisplayString = Nothing
        '
        'tsmPaceBoatStudio
        '
        Me.tsmPaceBoatStudio.AccessibleDescription = Nothing
        Me.tsmPaceBoatStudio.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmPaceBoatStudio, "tsmPaceBoatStudio")
        Me.tsmPaceBoatStudio.BackgroundImage = Nothing
        Me.tsmPaceBoatStudio.Name = "tsmPaceBoatStudio"
        Me.tsmPaceBoatStudio.ShortcutKeyDisplayString = Nothing
        '
        'tsmIndoorRowerLayout
        '
        Me.tsmIndoorRowerLayout.AccessibleDescription = Nothing
        Me.tsmIndoorRowerLayout.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmIndoorRowerLayout, "tsmIndoorRowerLayout")
        Me.tsmIndoorRowerLayout.BackgroundImage = Nothing
        Me.tsmIndoorRowerLayout.Name = "tsmIndoorRowerLayout"
        Me.tsmIndoorRowerLayout.ShortcutKeyDisplayString = Nothing
        '
        'tsmRowerThemes
        '
        Me.tsmRowerThemes.AccessibleDescription = Nothing
        Me.tsmRowerThemes.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmRowerThemes, "tsmRowerThemes")
        Me.tsmRowerThemes.BackgroundImage = Nothing
        Me.tsmRowerThemes.Name = "tsmRowerThemes"
        Me.tsmRowerThemes.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.AccessibleDescription = Nothing
        Me.ToolStripSeparator3.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'tsbCoachingClinic
        '
        Me.tsbCoachingClinic.AccessibleDescription = Nothing
        Me.tsbCoachingClinic.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbCoachingClinic, "tsbCoachingClinic")
        Me.tsbCoachingClinic.BackgroundImage = Nothing
        Me.tsbCoachingClinic.Image = My.Resources.Resources.coaching_clinic_small_icon
        Me.tsbCoachingClinic.Name = "tsbCoachingClinic"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.AccessibleDescription = Nothing
        Me.ToolStripSeparator4.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'tsbHelp
        '
        Me.tsbHelp.AccessibleDescription = Nothing
        Me.tsbHelp.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbHelp, "tsbHelp")
        Me.tsbHelp.BackgroundImage = Nothing
        Me.tsbHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRowProHelp, Me.tsmRowProWebsite, Me.tsmActivationManager, Me.tsmSystemInfo, Me.tsmAboutRowPro, Me.tsmShowSidebar})
        Me.tsbHelp.Image = My.Resources.Resources.help_small_icon
        Me.tsbHelp.Name = "tsbHelp"
        '
        'tsmRowProHelp
        '
        Me.tsmRowProHelp.AccessibleDescription = Nothing
        Me.tsmRowProHelp.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmRowProHelp, "tsmRowProHelp")
        Me.tsmRowProHelp.BackgroundImage = Nothing
        Me.tsmRowProHelp.Name = "tsmRowProHelp"
        Me.tsmRowProHelp.ShortcutKeyDisplayString = Nothing
        '
        'tsmRowProWebsite
        '
        Me.tsmRowProWebsite.AccessibleDescription = Nothing
        Me.tsmRowProWebsite.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmRowProWebsite, "tsmRowProWebsite")
        Me.tsmRowProWebsite.BackgroundImage = Nothing
        Me.tsmRowProWebsite.Name = "tsmRowProWebsite"
        Me.tsmRowProWebsite.ShortcutKeyDisplayString = Nothing
        '
        'tsmActivationManager
        '
        Me.tsmActivationManager.AccessibleDescription = Nothing
        Me.tsmActivationManager.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmActivationManager, "tsmActivationManager")
        Me.tsmActivationManager.BackgroundImage = Nothing
        Me.tsmActivationManager.Name = "tsmActivationManager"
        Me.tsmActivationManager.ShortcutKeyDisplayString = Nothing
        '
        'tsmSystemInfo
        '
        Me.tsmSystemInfo.AccessibleDescription = Nothing
        Me.tsmSystemInfo.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmSystemInfo, "tsmSystemInfo")
        Me.tsmSystemInfo.BackgroundImage = Nothing
        Me.tsmSystemInfo.Name = "tsmSystemInfo"
        Me.tsmSystemInfo.ShortcutKeyDisplayString = Nothing
        '
        'tsmAboutRowPro
        '
        Me.tsmAboutRowPro.AccessibleDescription = Nothing
        Me.tsmAboutRowPro.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmAboutRowPro, "tsmAboutRowPro")
        Me.tsmAboutRowPro.BackgroundImage = Nothing
        Me.tsmAboutRowPro.Name = "tsmAboutRowPro"
        Me.tsmAboutRowPro.ShortcutKeyDisplayString = Nothing
        '
        'tsmShowSidebar
        '
        Me.tsmShowSidebar.AccessibleDescription = Nothing
        Me.tsmShowSidebar.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmShowSidebar, "tsmShowSidebar")
        Me.tsmShowSidebar.BackgroundImage = Nothing
        Me.tsmShowSidebar.CheckOnClick = True
        Me.tsmShowSidebar.Name = "tsmShowSidebar"
        Me.tsmShowSidebar.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.AccessibleDescription = Nothing
        Me.ToolStripSeparator5.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'tsbStopRow
        '
        Me.tsbStopRow.AccessibleDescription = Nothing
        Me.tsbStopRow.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbStopRow, "tsbStopRow")
        Me.tsbStopRow.BackgroundImage = Nothing
        Me.tsbStopRow.Image = My.Resources.Resources.stoprow_small_icon
        Me.tsbStopRow.Name = "tsbStopRow"
        '
        'tlsMain
        '
        Me.tlsMain.AccessibleDescription = Nothing
        Me.tlsMain.AccessibleName = Nothing
        resources.ApplyResources(Me.tlsMain, "tlsMain")
        Me.tlsMain.BackgroundImage = Nothing
        Me.tlsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tlsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExitRowPro, Me.ToolStripSeparator1, Me.tsbSessionSetup, Me.ToolStripSeparator2, Me.tsbControlCenter, Me.ToolStripSeparator3, Me.tsbCoachingClinic, Me.ToolStripSeparator4, Me.tsbHelp, Me.ToolStripSeparator5, Me.tsbStopRow, Me.ToolStripSeparator7, Me.tsbMode})
        Me.tlsMain.Name = "tlsMain"
        Me.tlsMain.ShowItemToolTips = False
        Me.tlsMain.Stretch = True
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.AccessibleDescription = Nothing
        Me.ToolStripSeparator7.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'tsbMode
        '
        Me.tsbMode.AccessibleDescription = Nothing
        Me.tsbMode.AccessibleName = Nothing
        resources.ApplyResources(Me.tsbMode, "tsbMode")
        Me.tsbMode.BackgroundImage = Nothing
        Me.tsbMode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSingleErg, Me.tsmMultiErg})
        Me.tsbMode.Name = "tsbMode"
        '
        'tsmSingleErg
        '
        Me.tsmSingleErg.AccessibleDescription = Nothing
        Me.tsmSingleErg.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmSingleErg, "tsmSingleErg")
        Me.tsmSingleErg.BackgroundImage = Nothing
        Me.tsmSingleErg.CheckOnClick = True
        Me.tsmSingleErg.Name = "tsmSingleErg"
        Me.tsmSingleErg.ShortcutKeyDisplayString = Nothing
        '
        'tsmMultiErg
        '
        Me.tsmMultiErg.AccessibleDescription = Nothing
        Me.tsmMultiErg.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmMultiErg, "tsmMultiErg")
        Me.tsmMultiErg.BackgroundImage = Nothing
        Me.tsmMultiErg.CheckOnClick = True
        Me.tsmMultiErg.Name = "tsmMultiErg"
        Me.tsmMultiErg.ShortcutKeyDisplayString = Nothing
        '
        'pnlInRow
        '
        Me.pnlInRow.AccessibleDescription = Nothing
        Me.pnlInRow.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlInRow, "pnlInRow")
        Me.pnlInRow.BackgroundImage = Nothing
        Me.pnlInRow.Font = Nothing
        Me.pnlInRow.Name = "pnlInRow"
        '
        'frmMain
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.pnlInRow)
        Me.Controls.Add(Me.pnlSidebar)
        Me.Controls.Add(Me.tlsMain)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MainMenuStrip = Me.MainMenuStrip
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Name = "frmMain"
        Me.ShowIcon = True
        Me.ShowInTaskbar = True
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Auto
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.cmsRS_Connection.ResumeLayout(False)
        Me.cmsWS_Connection.ResumeLayout(False)
        Me.pnlSidebar.ResumeLayout(False)
        Me.pnlSidebar.PerformLayout()
        Me.tlsSidebar.ResumeLayout(False)
        Me.tlsSidebar.PerformLayout()
        Me.tabSidebar.ResumeLayout(False)
        Me.tbpGettingStarted.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.picRowPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpQuickStart.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        CType(Me.picRowPro2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlsMain.ResumeLayout(False)
        Me.tlsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region


End Class
