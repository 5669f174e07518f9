<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uclTrainingPlanTab
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnImportTrainingPlan As System.Windows.Forms.Button
    Friend WithEvents picTrainingPlanAlert As System.Windows.Forms.Label
    Friend WithEvents lblTrainingPlanAlert As System.Windows.Forms.Label
    Friend WithEvents ChkTemplates As System.Windows.Forms.CheckBox
    Friend WithEvents btnPrintTrainingPlan As System.Windows.Forms.Button
    Friend WithEvents btnTailorTrainingPlan As System.Windows.Forms.Button
    Friend WithEvents btnViewTrainingPlan As System.Windows.Forms.Button
    Friend WithEvents btnDeleteTrainingPlan As System.Windows.Forms.Button
    Friend WithEvents btnExportTrainingPlan As System.Windows.Forms.Button
    Friend WithEvents LblTrainingPlan As System.Windows.Forms.Label
    Friend WithEvents LsvTrainingPlans As System.Windows.Forms.ListView
    Friend WithEvents TUse As System.Windows.Forms.ColumnHeader
    Friend WithEvents TDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents TStartSate As System.Windows.Forms.ColumnHeader
    Friend WithEvents TEndDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents TTailored As System.Windows.Forms.ColumnHeader
    Friend WithEvents TSource As System.Windows.Forms.ColumnHeader
    Friend WithEvents TRowed As System.Windows.Forms.ColumnHeader
    Friend WithEvents TemplateID As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblTPAlert As System.Windows.Forms.Label
    Friend WithEvents imgAlerts As System.Windows.Forms.ImageList
    Friend WithEvents TrngMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents TPDetails As System.Windows.Forms.MenuItem
    Friend WithEvents TPPrint As System.Windows.Forms.MenuItem
    Friend WithEvents TPCurrent As System.Windows.Forms.MenuItem
    Friend WithEvents TPExport As System.Windows.Forms.MenuItem
    Friend WithEvents TPDelete As System.Windows.Forms.MenuItem
    Friend WithEvents dlgImport As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgExport As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnTrainingPlanWizard As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uclTrainingPlanTab))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnImportTrainingPlan = New System.Windows.Forms.Button
        Me.picTrainingPlanAlert = New System.Windows.Forms.Label
        Me.imgAlerts = New System.Windows.Forms.ImageList(Me.components)
        Me.lblTrainingPlanAlert = New System.Windows.Forms.Label
        Me.ChkTemplates = New System.Windows.Forms.CheckBox
        Me.btnPrintTrainingPlan = New System.Windows.Forms.Button
        Me.btnTailorTrainingPlan = New System.Windows.Forms.Button
        Me.btnViewTrainingPlan = New System.Windows.Forms.Button
        Me.btnDeleteTrainingPlan = New System.Windows.Forms.Button
        Me.btnExportTrainingPlan = New System.Windows.Forms.Button
        Me.LblTrainingPlan = New System.Windows.Forms.Label
        Me.LsvTrainingPlans = New System.Windows.Forms.ListView
        Me.TUse = New System.Windows.Forms.ColumnHeader
        Me.TDescription = New System.Windows.Forms.ColumnHeader
        Me.TStartSate = New System.Windows.Forms.ColumnHeader
        Me.TEndDate = New System.Windows.Forms.ColumnHeader
        Me.TTailored = New System.Windows.Forms.ColumnHeader
        Me.TSource = New System.Windows.Forms.ColumnHeader
        Me.TRowed = New System.Windows.Forms.ColumnHeader
        Me.TemplateID = New System.Windows.Forms.ColumnHeader
        Me.lblTPAlert = New System.Windows.Forms.Label
        Me.TrngMenu = New System.Windows.Forms.ContextMenu
        Me.TPDetails = New System.Windows.Forms.MenuItem
        Me.TPPrint = New System.Windows.Forms.MenuItem
        Me.TPCurrent = New System.Windows.Forms.MenuItem
        Me.TPExport = New System.Windows.Forms.MenuItem
        Me.TPDelete = New System.Windows.Forms.MenuItem
        Me.dlgImport = New System.Windows.Forms.OpenFileDialog
        Me.dlgExport = New System.Windows.Forms.SaveFileDialog
        Me.btnTrainingPlanWizard = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.PictureBox1.Font = Nothing
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'btnImportTrainingPlan
        '
        Me.btnImportTrainingPlan.AccessibleDescription = Nothing
        Me.btnImportTrainingPlan.AccessibleName = Nothing
        resources.ApplyResources(Me.btnImportTrainingPlan, "btnImportTrainingPlan")
        Me.btnImportTrainingPlan.BackColor = System.Drawing.Color.Transparent
        Me.btnImportTrainingPlan.BackgroundImage = Nothing
        Me.btnImportTrainingPlan.Name = "btnImportTrainingPlan"
        Me.btnImportTrainingPlan.UseVisualStyleBackColor = False
        '
        'picTrainingPlanAlert
        '
        Me.picTrainingPlanAlert.AccessibleDescription = Nothing
        Me.picTrainingPlanAlert.AccessibleName = Nothing
        resources.ApplyResources(Me.picTrainingPlanAlert, "picTrainingPlanAlert")
        Me.picTrainingPlanAlert.Font = Nothing
        Me.picTrainingPlanAlert.ImageList = Me.imgAlerts
        Me.picTrainingPlanAlert.Name = "picTrainingPlanAlert"
        '
        'imgAlerts
        '
        Me.imgAlerts.ImageStream = CType(resources.GetObject("imgAlerts.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgAlerts.TransparentColor = System.Drawing.Color.Transparent
        Me.imgAlerts.Images.SetKeyName(0, "")
        Me.imgAlerts.Images.SetKeyName(1, "")
        '
        'lblTrainingPlanAlert
        '
        Me.lblTrainingPlanAlert.AccessibleDescription = Nothing
        Me.lblTrainingPlanAlert.AccessibleName = Nothing
        resources.ApplyResources(Me.lblTrainingPlanAlert, "lblTrainingPlanAlert")
        Me.lblTrainingPlanAlert.Name = "lblTrainingPlanAlert"
        '
        'ChkTemplates
        '
        Me.ChkTemplates.AccessibleDescription = Nothing
        Me.ChkTemplates.AccessibleName = Nothing
        resources.ApplyResources(Me.ChkTemplates, "ChkTemplates")
        Me.ChkTemplates.BackgroundImage = Nothing
        Me.ChkTemplates.ForeColor = System.Drawing.Color.Black
        Me.ChkTemplates.Name = "ChkTemplates"
        '
        'btnPrintTrainingPlan
        '
        Me.btnPrintTrainingPlan.AccessibleDescription = Nothing
        Me.btnPrintTrainingPlan.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPrintTrainingPlan, "btnPrintTrainingPlan")
        Me.btnPrintTrainingPlan.BackgroundImage = Nothing
        Me.btnPrintTrainingPlan.Name = "btnPrintTrainingPlan"
        '
        'btnTailorTrainingPlan
        '
        Me.btnTailorTrainingPlan.AccessibleDescription = Nothing
        Me.btnTailorTrainingPlan.AccessibleName = Nothing
        resources.ApplyResources(Me.btnTailorTrainingPlan, "btnTailorTrainingPlan")
        Me.btnTailorTrainingPlan.BackgroundImage = Nothing
        Me.btnTailorTrainingPlan.Name = "btnTailorTrainingPlan"
        '
        'btnViewTrainingPlan
        '
        Me.btnViewTrainingPlan.AccessibleDescription = Nothing
        Me.btnViewTrainingPlan.AccessibleName = Nothing
        resources.ApplyResources(Me.btnViewTrainingPlan, "btnViewTrainingPlan")
        Me.btnViewTrainingPlan.BackgroundImage = Nothing
        Me.btnViewTrainingPlan.Name = "btnViewTrainingPlan"
        '
        'btnDeleteTrainingPlan
        '
        Me.btnDeleteTrainingPlan.AccessibleDescription = Nothing
        Me.btnDeleteTrainingPlan.AccessibleName = Nothing
        resources.ApplyResources(Me.btnDeleteTrainingPlan, "btnDeleteTrainingPlan")
        Me.btnDeleteTrainingPlan.BackgroundImage = Nothing
        Me.btnDeleteTrainingPlan.Name = "btnDeleteTrainingPlan"
        '
        'btnExportTrainingPlan
        '
        Me.btnExportTrainingPlan.AccessibleDescription = Nothing
        Me.btnExportTrainingPlan.AccessibleName = Nothing
        resources.ApplyResources(Me.btnExportTrainingPlan, "btnExportTrainingPlan")
        Me.btnExportTrainingPlan.BackgroundImage = Nothing
        Me.btnExportTrainingPlan.Name = "btnExportTrainingPlan"
        '
        'LblTrainingPlan
        '
        Me.LblTrainingPlan.AccessibleDescription = Nothing
        Me.LblTrainingPlan.AccessibleName = Nothing
        resources.ApplyResources(Me.LblTrainingPlan, "LblTrainingPlan")
        Me.LblTrainingPlan.Name = "LblTrainingPlan"
        '
        'LsvTrainingPlans
        '
        Me.LsvTrainingPlans.AccessibleDescription = Nothing
        Me.LsvTrainingPlans.AccessibleName = Nothing
        resources.ApplyResources(Me.LsvTrainingPlans, "LsvTrainingPlans")
        Me.LsvTrainingPlans.BackgroundImage = Nothing
        Me.LsvTrainingPlans.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TUse, Me.TDescription, Me.TStartSate, Me.TEndDate, Me.TTailored, Me.TSource, Me.TRowed, Me.TemplateID})
        Me.LsvTrainingPlans.FullRowSelect = True
        Me.LsvTrainingPlans.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LsvTrainingPlans.HideSelection = False
        Me.LsvTrainingPlans.MultiSelect = False
        Me.LsvTrainingPlans.Name = "LsvTrainingPlans"
        Me.LsvTrainingPlans.SmallImageList = Me.imgAlerts
        Me.LsvTrainingPlans.UseCompatibleStateImageBehavior = False
        Me.LsvTrainingPlans.View = System.Windows.Forms.View.Details
        '
        'TUse
        '
        resources.ApplyResources(Me.TUse, "TUse")
        '
        'TDescription
        '
        resources.ApplyResources(Me.TDescription, "TDescription")
        '
        'TStartSate
        '
        resources.ApplyResources(Me.TStartSate, "TStartSate")
        '
        'TEndDate
        '
        resources.ApplyResources(Me.TEndDate, "TEndDate")
        '
        'TTailored
        '
        resources.ApplyResources(Me.TTailored, "TTailored")
        '
        'TSource
        '
        resources.ApplyResources(Me.TSource, "TSource")
        '
        'TRowed
        '
        resources.ApplyResources(Me.TRowed, "TRowed")
        '
        'TemplateID
        '
        resources.ApplyResources(Me.TemplateID, "TemplateID")
        '
        'lblTPAlert
        '
        Me.lblTPAlert.AccessibleDescription = Nothing
        Me.lblTPAlert.AccessibleName = Nothing
        resources.ApplyResources(Me.lblTPAlert, "lblTPAlert")
        Me.lblTPAlert.ForeColor = System.Drawing.Color.Firebrick
        Me.lblTPAlert.Name = "lblTPAlert"
        '
        'TrngMenu
        '
        Me.TrngMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.TPDetails, Me.TPPrint, Me.TPCurrent, Me.TPExport, Me.TPDelete})
        resources.ApplyResources(Me.TrngMenu, "TrngMenu")
        '
        'TPDetails
        '
        resources.ApplyResources(Me.TPDetails, "TPDetails")
        Me.TPDetails.Index = 0
        '
        'TPPrint
        '
        resources.ApplyResources(Me.TPPrint, "TPPrint")
        Me.TPPrint.Index = 1
        '
        'TPCurrent
        '
        Me.TPCurrent.Checked = True
        resources.ApplyResources(Me.TPCurrent, "TPCurrent")
        Me.TPCurrent.Index = 2
        '
        'TPExport
        '
        resources.ApplyResources(Me.TPExport, "TPExport")
        Me.TPExport.Index = 3
        '
        'TPDelete
        '
        resources.ApplyResources(Me.TPDelete, "TPDelete")
        Me.TPDelete.Index = 4
        '
        'dlgImport
        '
        resources.ApplyResources(Me.dlgImport, "dlgImport")
        '
        'dlgExport
        '
        Me.dlgExport.FileName = "RowFile"
        resources.ApplyResources(Me.dlgExport, "dlgExport")
        '
        'btnTrainingPlanWizard
        '
        Me.btnTrainingPlanWizard.AccessibleDescription = Nothing
        Me.btnTrainingPlanWizard.AccessibleName = Nothing
        resources.ApplyResources(Me.btnTrainingPlanWizard, "btnTrainingPlanWizard")
        Me.btnTrainingPlanWizard.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnTrainingPlanWizard.BackgroundImage = Nothing
        Me.btnTrainingPlanWizard.Name = "btnTrainingPlanWizard"
        Me.btnTrainingPlanWizard.UseVisualStyleBackColor = False
        '
        'uclTrainingPlanTab
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnImportTrainingPlan)
        Me.Controls.Add(Me.picTrainingPlanAlert)
        Me.Controls.Add(Me.lblTrainingPlanAlert)
        Me.Controls.Add(Me.ChkTemplates)
        Me.Controls.Add(Me.btnPrintTrainingPlan)
        Me.Controls.Add(Me.btnTailorTrainingPlan)
        Me.Controls.Add(Me.btnViewTrainingPlan)
        Me.Controls.Add(Me.btnDeleteTrainingPlan)
        Me.Controls.Add(Me.btnExportTrainingPlan)
        Me.Controls.Add(Me.LblTrainingPlan)
        Me.Controls.Add(Me.LsvTrainingPlans)
        Me.Controls.Add(Me.lblTPAlert)
        Me.Controls.Add(Me.btnTrainingPlanWizard)
        Me.Font = Nothing
        Me.Name = "uclTrainingPlanTab"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
