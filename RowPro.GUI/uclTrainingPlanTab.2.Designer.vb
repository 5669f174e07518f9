<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class uclTrainingPlanTab
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(uclTrainingPlanTab))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnImportTrainingPlan = New System.Windows.Forms.Button
        Me.picTrainingPlanAlert = New System.Windows.Forms.Label
        Me.imgAlerts = New System.Windows.Forms.ImageList(Me.components)
        Me.lblTrainingPlanAlert = New System.Windows.Forms.Label
        Me.ChkTemplates = New System.Windows.Forms.CheckBox
        Me.btnTrainingPlanWizard = New System.Windows.Forms.Button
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
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 308)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(464, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 36
        Me.PictureBox1.TabStop = False
        '
        'btnImportTrainingPlan
        '
        Me.btnImportTrainingPlan.BackColor = System.Drawing.Color.Transparent
        Me.btnImportTrainingPlan.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnImportTrainingPlan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportTrainingPlan.Location = New System.Drawing.Point(12, 308)
        Me.btnImportTrainingPlan.Name = "btnImportTrainingPlan"
        Me.btnImportTrainingPlan.Size = New System.Drawing.Size(96, 24)
        Me.btnImportTrainingPlan.TabIndex = 29
        Me.btnImportTrainingPlan.Text = "Import..."
        Me.btnImportTrainingPlan.Visible = False
        '
        'picTrainingPlanAlert
        '
        Me.picTrainingPlanAlert.ImageIndex = 0
        Me.picTrainingPlanAlert.ImageList = Me.imgAlerts
        Me.picTrainingPlanAlert.Location = New System.Drawing.Point(500, 308)
        Me.picTrainingPlanAlert.Name = "picTrainingPlanAlert"
        Me.picTrainingPlanAlert.Size = New System.Drawing.Size(24, 32)
        Me.picTrainingPlanAlert.TabIndex = 32
        '
        'imgAlerts
        '
        Me.imgAlerts.ImageSize = New System.Drawing.Size(20, 20)
        Me.imgAlerts.ImageStream = CType(resources.GetObject("imgAlerts.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgAlerts.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblTrainingPlanAlert
        '
        Me.lblTrainingPlanAlert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrainingPlanAlert.Location = New System.Drawing.Point(524, 308)
        Me.lblTrainingPlanAlert.Name = "lblTrainingPlanAlert"
        Me.lblTrainingPlanAlert.Size = New System.Drawing.Size(128, 32)
        Me.lblTrainingPlanAlert.TabIndex = 31
        Me.lblTrainingPlanAlert.Text = "You have not selected an active training plan."
        Me.lblTrainingPlanAlert.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkTemplates
        '
        Me.ChkTemplates.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ChkTemplates.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ChkTemplates.Location = New System.Drawing.Point(540, 60)
        Me.ChkTemplates.Name = "ChkTemplates"
        Me.ChkTemplates.Size = New System.Drawing.Size(115, 18)
        Me.ChkTemplates.TabIndex = 30
        Me.ChkTemplates.Text = "Show Templates"
        Me.ChkTemplates.Visible = False
        '
        'btnTrainingPlanWizard
        '
        Me.btnTrainingPlanWizard.BackColor = System.Drawing.Color.LightCoral
        Me.btnTrainingPlanWizard.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrainingPlanWizard.Location = New System.Drawing.Point(92, 12)
        Me.btnTrainingPlanWizard.Name = "btnTrainingPlanWizard"
        Me.btnTrainingPlanWizard.Size = New System.Drawing.Size(472, 32)
        Me.btnTrainingPlanWizard.TabIndex = 23
        Me.btnTrainingPlanWizard.Text = "Use Wizard to Create Training Plan"
        '
        'btnPrintTrainingPlan
        '
        Me.btnPrintTrainingPlan.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPrintTrainingPlan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintTrainingPlan.Location = New System.Drawing.Point(548, 308)
        Me.btnPrintTrainingPlan.Name = "btnPrintTrainingPlan"
        Me.btnPrintTrainingPlan.Size = New System.Drawing.Size(96, 24)
        Me.btnPrintTrainingPlan.TabIndex = 25
        Me.btnPrintTrainingPlan.Text = "Print..."
        Me.btnPrintTrainingPlan.Visible = False
        '
        'btnTailorTrainingPlan
        '
        Me.btnTailorTrainingPlan.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnTailorTrainingPlan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTailorTrainingPlan.Location = New System.Drawing.Point(340, 308)
        Me.btnTailorTrainingPlan.Name = "btnTailorTrainingPlan"
        Me.btnTailorTrainingPlan.Size = New System.Drawing.Size(96, 24)
        Me.btnTailorTrainingPlan.TabIndex = 24
        Me.btnTailorTrainingPlan.Text = "Tailor..."
        Me.btnTailorTrainingPlan.Visible = False
        '
        'btnViewTrainingPlan
        '
        Me.btnViewTrainingPlan.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnViewTrainingPlan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewTrainingPlan.Location = New System.Drawing.Point(444, 308)
        Me.btnViewTrainingPlan.Name = "btnViewTrainingPlan"
        Me.btnViewTrainingPlan.Size = New System.Drawing.Size(96, 24)
        Me.btnViewTrainingPlan.TabIndex = 28
        Me.btnViewTrainingPlan.Text = "Details..."
        Me.btnViewTrainingPlan.Visible = False
        '
        'btnDeleteTrainingPlan
        '
        Me.btnDeleteTrainingPlan.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDeleteTrainingPlan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteTrainingPlan.Location = New System.Drawing.Point(236, 308)
        Me.btnDeleteTrainingPlan.Name = "btnDeleteTrainingPlan"
        Me.btnDeleteTrainingPlan.Size = New System.Drawing.Size(96, 24)
        Me.btnDeleteTrainingPlan.TabIndex = 27
        Me.btnDeleteTrainingPlan.Text = "Delete..."
        Me.btnDeleteTrainingPlan.Visible = False
        '
        'btnExportTrainingPlan
        '
        Me.btnExportTrainingPlan.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExportTrainingPlan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportTrainingPlan.Location = New System.Drawing.Point(132, 308)
        Me.btnExportTrainingPlan.Name = "btnExportTrainingPlan"
        Me.btnExportTrainingPlan.Size = New System.Drawing.Size(96, 24)
        Me.btnExportTrainingPlan.TabIndex = 26
        Me.btnExportTrainingPlan.Text = "Export..."
        Me.btnExportTrainingPlan.Visible = False
        '
        'LblTrainingPlan
        '
        Me.LblTrainingPlan.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblTrainingPlan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTrainingPlan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTrainingPlan.Location = New System.Drawing.Point(12, 60)
        Me.LblTrainingPlan.Name = "LblTrainingPlan"
        Me.LblTrainingPlan.Size = New System.Drawing.Size(648, 24)
        Me.LblTrainingPlan.TabIndex = 34
        Me.LblTrainingPlan.Text = " Available Training Plans"
        Me.LblTrainingPlan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LsvTrainingPlans
        '
        Me.LsvTrainingPlans.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TUse, Me.TDescription, Me.TStartSate, Me.TEndDate, Me.TTailored, Me.TSource, Me.TRowed, Me.TemplateID})
        Me.LsvTrainingPlans.FullRowSelect = True
        Me.LsvTrainingPlans.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LsvTrainingPlans.HideSelection = False
        Me.LsvTrainingPlans.Location = New System.Drawing.Point(12, 84)
        Me.LsvTrainingPlans.MultiSelect = False
        Me.LsvTrainingPlans.Name = "LsvTrainingPlans"
        Me.LsvTrainingPlans.Size = New System.Drawing.Size(648, 220)
        Me.LsvTrainingPlans.SmallImageList = Me.imgAlerts
        Me.LsvTrainingPlans.TabIndex = 33
        Me.LsvTrainingPlans.View = System.Windows.Forms.View.Details
        '
        'TUse
        '
        Me.TUse.Text = ""
        Me.TUse.Width = 29
        '
        'TDescription
        '
        Me.TDescription.Text = "Description"
        Me.TDescription.Width = 169
        '
        'TStartSate
        '
        Me.TStartSate.Text = "Start Date"
        Me.TStartSate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TStartSate.Width = 85
        '
        'TEndDate
        '
        Me.TEndDate.Text = "End Date"
        Me.TEndDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TEndDate.Width = 88
        '
        'TTailored
        '
        Me.TTailored.Text = "Tailored On"
        Me.TTailored.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TTailored.Width = 88
        '
        'TSource
        '
        Me.TSource.Text = "Source"
        Me.TSource.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TSource.Width = 87
        '
        'TRowed
        '
        Me.TRowed.Text = "Rowed"
        Me.TRowed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TRowed.Width = 77
        '
        'TemplateID
        '
        Me.TemplateID.Text = "TemplateID"
        Me.TemplateID.Width = 80
        '
        'lblTPAlert
        '
        Me.lblTPAlert.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblTPAlert.ForeColor = System.Drawing.Color.Firebrick
        Me.lblTPAlert.Location = New System.Drawing.Point(24, 108)
        Me.lblTPAlert.Name = "lblTPAlert"
        Me.lblTPAlert.Size = New System.Drawing.Size(624, 176)
        Me.lblTPAlert.TabIndex = 35
        Me.lblTPAlert.Text = "Not available for the Guest user."
        Me.lblTPAlert.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrngMenu
        '
        Me.TrngMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.TPDetails, Me.TPPrint, Me.TPCurrent, Me.TPExport, Me.TPDelete})
        '
        'TPDetails
        '
        Me.TPDetails.Index = 0
        Me.TPDetails.Text = "Details"
        '
        'TPPrint
        '
        Me.TPPrint.Index = 1
        Me.TPPrint.Text = "Print"
        '
        'TPCurrent
        '
        Me.TPCurrent.Checked = True
        Me.TPCurrent.Index = 2
        Me.TPCurrent.Text = "Set as Active"
        '
        'TPExport
        '
        Me.TPExport.Index = 3
        Me.TPExport.Text = "Export"
        '
        'TPDelete
        '
        Me.TPDelete.Index = 4
        Me.TPDelete.Text = "Delete"
        '
        'dlgImport
        '
        Me.dlgImport.Filter = "Row files|*.row"
        '
        'dlgExport
        '
        Me.dlgExport.FileName = "RowFile"
        Me.dlgExport.Filter = "Row files|*.row"
        '
        'uclTrainingPlanTab
        '
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnImportTrainingPlan)
        Me.Controls.Add(Me.picTrainingPlanAlert)
        Me.Controls.Add(Me.lblTrainingPlanAlert)
        Me.Controls.Add(Me.ChkTemplates)
        Me.Controls.Add(Me.btnTrainingPlanWizard)
        Me.Controls.Add(Me.btnPrintTrainingPlan)
        Me.Controls.Add(Me.btnTailorTrainingPlan)
        Me.Controls.Add(Me.btnViewTrainingPlan)
        Me.Controls.Add(Me.btnDeleteTrainingPlan)
        Me.Controls.Add(Me.btnExportTrainingPlan)
        Me.Controls.Add(Me.LblTrainingPlan)
        Me.Controls.Add(Me.LsvTrainingPlans)
        Me.Controls.Add(Me.lblTPAlert)
        Me.Name = "uclTrainingPlanTab"
        Me.Size = New System.Drawing.Size(672, 352)
        Me.ResumeLayout(False)

    End Sub
End Class
