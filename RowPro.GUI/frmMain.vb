' The partial frmMain class declares the main window's controls and prepares the window when it is
' constructed. Construction runs in a fixed order: the Template base constructor, then the field
' initializers, then InitializeComponent, then MyInitializeComponent, then sizing to the primary
' screen, and finally a subscription to language changes. Dispose frees the designer's component
' container and then hands off to the base class. The fields also hold a file-based resource
' manager, a help command object and the NetClientM instance, whose events handlers in this class
' can receive through WithEvents.
Imports Rowpro.Realtime.Interop
Partial Public Class frmMain
    Inherits RowPro.Controls.Template

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared without a value, so it stays Nothing until something assigns it, and code that
    ''' reads it must allow for that.
    ''' </summary>
    Public objInRowControl As InRow.InRowControl
    ''' <summary>
    ''' With WithEvents, any Handles clauses for this worker's events attach when the field is
    ''' assigned and detach when it is reassigned or set to Nothing; nothing assigns it in this
    ''' constructor.
    ''' </summary>
    Public WithEvents bgwMainForm As System.ComponentModel.BackgroundWorker
#Region "inRow Controls"
    ''' <summary>
    ''' The RS_ and WS_ fields each group a NotifyIcon, a ContextMenuStrip and menu items; the two
    ''' sets have separate fields, so a change to one set does not reach the other.
    ''' </summary>
    Friend WithEvents cmsRS_Connection As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmRS_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRS_Troubleshooter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nfiRS_Connection As System.Windows.Forms.NotifyIcon
    Friend WithEvents nfiWS_Connection As System.Windows.Forms.NotifyIcon
    Friend WithEvents cmsWS_Connection As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmWS_ProxySettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmWS_Troubleshooter As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The sidebar is built from a panel, a tool strip and a tab control holding the two tab pages
    ''' declared in this class, tbpGettingStarted and tbpQuickStart.
    ''' </summary>
    Friend WithEvents pnlSidebar As System.Windows.Forms.Panel
    Friend WithEvents tlsSidebar As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents GeneralToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuickStartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdX As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabSidebar As System.Windows.Forms.TabControl
    Friend WithEvents tbpGettingStarted As System.Windows.Forms.TabPage
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel21 As System.Windows.Forms.LinkLabel
#End Region
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents chkShowStartup As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdBuy As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel10 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel8 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel9 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents pnlOrangeBar As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents picRowPro As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Many controls from here on repeat earlier ones with a 2 suffix (chkShowStartup2, txtSearch2,
    ''' cmdSearch2, lblVersion2, pnlOrangeBar2, picRowPro2); each is a separate control, so a
    ''' behaviour change usually has to be made to both copies.
    ''' </summary>
    Friend WithEvents tbpQuickStart As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents chkShowStartup2 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel11 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel12 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel13 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents cmdSearch2 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSearch2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel16 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel17 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel18 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel19 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel20 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents pnlOrangeBar2 As System.Windows.Forms.Panel
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents lblVersion2 As System.Windows.Forms.Label
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents picRowPro2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' These tool strip buttons and menu items are WithEvents fields, so their Click handlers bind
    ''' through Handles clauses rather than through explicit AddHandler calls.
    ''' </summary>
    Friend WithEvents tsbExitRowPro As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSessionSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbControlCenter As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsmUserProfile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTrainingPlans As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRowingLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmUserSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSystemSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmInternet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCustomRowStudio As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Looks up RowPro resource files relative to "." (the process's current working directory),
    ''' not the executable's folder; passing Nothing uses the default ResourceSet type. Because this
    ''' is a field initializer, it runs before InitializeComponent.
    ''' </summary>
    Dim rsmRowPro As Resources.ResourceManager = Resources.ResourceManager.CreateFileBasedResourceManager("RowPro", ".", Nothing)
    ''' <summary>
    ''' Each form instance creates its own help command object when its fields are initialized.
    ''' </summary>
    Dim objShowHelp As New uclShowHelpCommand
    ''' <summary>
    ''' Read once from NetClientM.Instance at field initialization; WithEvents lets handlers in this
    ''' class receive that object's events for as long as the field refers to it.
    ''' </summary>
    Private WithEvents netClient As NetClientM = NetClientM.Instance

#Region " Declarations "

    ''' <summary>
    ''' The form fills the primary working area. For example, a 1920x1080 primary screen with a
    ''' 40-pixel taskbar along the bottom gives Location (0,0) and Size 1920x1040.
    ''' </summary>
    Public Sub New()
        ' The base constructor runs first, and the field initializers above run straight after it,
        ' so rsmRowPro, objShowHelp and netClient are already set when InitializeComponent starts.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        MyInitializeComponent()


        'Set the location
        Dim loc As System.Drawing.Point = Screen.PrimaryScreen.WorkingArea.Location
        ' This sets the top-left corner of the primary working area. The size set below matches the
        ' primary working area, which leaves out the taskbar and docked toolbars.
        Me.Location = loc

        'Set the size
        Me.Size = New System.Drawing.Size(Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)


        ' The handler is registered last, so a language change raised after this point finds the
        ' controls already created and the form already placed.
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

#End Region

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer created no container. When disposing is False
        ' the call comes from finalization, where other managed objects must not be touched, so
        ' the container is left alone in that case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose always runs, whether or not disposing is True and whether or not a
        ' container exists.
        MyBase.Dispose(disposing)
    End Sub

End Class
