<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uclOarbitsMain
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ctlInternetConnectionLabel As RowPro.GUI.ctlInternetConnectionLabel
    Friend WithEvents lsvSessions As System.Windows.Forms.ListView
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colScheduled As System.Windows.Forms.ColumnHeader
    Friend WithEvents colStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents btnWithdraw As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents grpHost As System.Windows.Forms.GroupBox
    Friend WithEvents lblHostName As System.Windows.Forms.Label
    Friend WithEvents txtHostName As System.Windows.Forms.TextBox
    Friend WithEvents lblHostDescription As System.Windows.Forms.Label
    Friend WithEvents txtHostDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblHostDuration As System.Windows.Forms.Label
    Friend WithEvents nudHostDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboHostUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblHostScheduled As System.Windows.Forms.Label
    Friend WithEvents dtpHostScheduled As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkHostRestricted As System.Windows.Forms.CheckBox
    Friend WithEvents btnHost As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ctlInternetConnectionLabel = New RowPro.GUI.ctlInternetConnectionLabel
        Me.lsvSessions = New System.Windows.Forms.ListView
        Me.colName = New System.Windows.Forms.ColumnHeader
        Me.colScheduled = New System.Windows.Forms.ColumnHeader
        Me.colStatus = New System.Windows.Forms.ColumnHeader
        Me.colDescription = New System.Windows.Forms.ColumnHeader
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnRegister = New System.Windows.Forms.Button
        Me.btnWithdraw = New System.Windows.Forms.Button
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.grpHost = New System.Windows.Forms.GroupBox
        Me.lblHostName = New System.Windows.Forms.Label
        Me.txtHostName = New System.Windows.Forms.TextBox
        Me.lblHostDescription = New System.Windows.Forms.Label
        Me.txtHostDescription = New System.Windows.Forms.TextBox
        Me.lblHostDuration = New System.Windows.Forms.Label
        Me.nudHostDuration = New System.Windows.Forms.NumericUpDown
        Me.cboHostUnit = New System.Windows.Forms.ComboBox
        Me.lblHostScheduled = New System.Windows.Forms.Label
        Me.dtpHostScheduled = New System.Windows.Forms.DateTimePicker
        Me.chkHostRestricted = New System.Windows.Forms.CheckBox
        Me.btnHost = New System.Windows.Forms.Button
        Me.pnlButtons.SuspendLayout()
        Me.grpHost.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctlInternetConnectionLabel
        '
        Me.ctlInternetConnectionLabel.BackColor = System.Drawing.Color.White
        Me.ctlInternetConnectionLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctlInternetConnectionLabel.Name = "ctlInternetConnectionLabel"
        Me.ctlInternetConnectionLabel.Size = New System.Drawing.Size(656, 100)
        Me.ctlInternetConnectionLabel.TabIndex = 0
        '
        'lsvSessions
        '
        Me.lsvSessions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.colScheduled, Me.colStatus, Me.colDescription})
        Me.lsvSessions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvSessions.FullRowSelect = True
        Me.lsvSessions.HideSelection = False
        Me.lsvSessions.MultiSelect = False
        Me.lsvSessions.Name = "lsvSessions"
        Me.lsvSessions.TabIndex = 1
        Me.lsvSessions.View = System.Windows.Forms.View.Details
        '
        'colName
        '
        Me.colName.Width = 180
        '
        'colScheduled
        '
        Me.colScheduled.Width = 130
        '
        'colStatus
        '
        Me.colStatus.Width = 90
        '
        'colDescription
        '
        Me.colDescription.Width = 250
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnRegister)
        Me.pnlButtons.Controls.Add(Me.btnWithdraw)
        Me.pnlButtons.Controls.Add(Me.btnRefresh)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(656, 36)
        Me.pnlButtons.TabIndex = 2
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(0, 6)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(100, 25)
        Me.btnRegister.TabIndex = 0
        '
        'btnWithdraw
        '
        Me.btnWithdraw.Location = New System.Drawing.Point(106, 6)
        Me.btnWithdraw.Name = "btnWithdraw"
        Me.btnWithdraw.Size = New System.Drawing.Size(100, 25)
        Me.btnWithdraw.TabIndex = 1
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.Location = New System.Drawing.Point(556, 6)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(100, 25)
        Me.btnRefresh.TabIndex = 2
        '
        'grpHost
        '
        Me.grpHost.Controls.Add(Me.lblHostName)
        Me.grpHost.Controls.Add(Me.txtHostName)
        Me.grpHost.Controls.Add(Me.lblHostDescription)
        Me.grpHost.Controls.Add(Me.txtHostDescription)
        Me.grpHost.Controls.Add(Me.lblHostDuration)
        Me.grpHost.Controls.Add(Me.nudHostDuration)
        Me.grpHost.Controls.Add(Me.cboHostUnit)
        Me.grpHost.Controls.Add(Me.lblHostScheduled)
        Me.grpHost.Controls.Add(Me.dtpHostScheduled)
        Me.grpHost.Controls.Add(Me.chkHostRestricted)
        Me.grpHost.Controls.Add(Me.btnHost)
        Me.grpHost.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grpHost.Name = "grpHost"
        Me.grpHost.Size = New System.Drawing.Size(656, 80)
        Me.grpHost.TabIndex = 3
        '
        'lblHostName
        '
        Me.lblHostName.Location = New System.Drawing.Point(6, 23)
        Me.lblHostName.Name = "lblHostName"
        Me.lblHostName.Size = New System.Drawing.Size(72, 18)
        Me.lblHostName.TabIndex = 0
        '
        'txtHostName
        '
        Me.txtHostName.Location = New System.Drawing.Point(80, 20)
        Me.txtHostName.Name = "txtHostName"
        Me.txtHostName.Size = New System.Drawing.Size(170, 20)
        Me.txtHostName.TabIndex = 1
        '
        'lblHostDescription
        '
        Me.lblHostDescription.Location = New System.Drawing.Point(260, 23)
        Me.lblHostDescription.Name = "lblHostDescription"
        Me.lblHostDescription.Size = New System.Drawing.Size(78, 18)
        Me.lblHostDescription.TabIndex = 2
        '
        'txtHostDescription
        '
        Me.txtHostDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHostDescription.Location = New System.Drawing.Point(340, 20)
        Me.txtHostDescription.Name = "txtHostDescription"
        Me.txtHostDescription.Size = New System.Drawing.Size(310, 20)
        Me.txtHostDescription.TabIndex = 3
        '
        'lblHostDuration
        '
        Me.lblHostDuration.Location = New System.Drawing.Point(6, 51)
        Me.lblHostDuration.Name = "lblHostDuration"
        Me.lblHostDuration.Size = New System.Drawing.Size(72, 18)
        Me.lblHostDuration.TabIndex = 4
        '
        'nudHostDuration
        '
        Me.nudHostDuration.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudHostDuration.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudHostDuration.Location = New System.Drawing.Point(80, 48)
        Me.nudHostDuration.Name = "nudHostDuration"
        Me.nudHostDuration.Size = New System.Drawing.Size(80, 20)
        Me.nudHostDuration.TabIndex = 5
        '
        'cboHostUnit
        '
        Me.cboHostUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHostUnit.Location = New System.Drawing.Point(166, 48)
        Me.cboHostUnit.Name = "cboHostUnit"
        Me.cboHostUnit.Size = New System.Drawing.Size(84, 21)
        Me.cboHostUnit.TabIndex = 6
        '
        'lblHostScheduled
        '
        Me.lblHostScheduled.Location = New System.Drawing.Point(260, 51)
        Me.lblHostScheduled.Name = "lblHostScheduled"
        Me.lblHostScheduled.Size = New System.Drawing.Size(78, 18)
        Me.lblHostScheduled.TabIndex = 7
        '
        'dtpHostScheduled
        '
        Me.dtpHostScheduled.CustomFormat = "dd MMM yyyy HH:mm"
        Me.dtpHostScheduled.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHostScheduled.Location = New System.Drawing.Point(340, 48)
        Me.dtpHostScheduled.Name = "dtpHostScheduled"
        Me.dtpHostScheduled.Size = New System.Drawing.Size(150, 20)
        Me.dtpHostScheduled.TabIndex = 8
        '
        'chkHostRestricted
        '
        Me.chkHostRestricted.Location = New System.Drawing.Point(496, 48)
        Me.chkHostRestricted.Name = "chkHostRestricted"
        Me.chkHostRestricted.Size = New System.Drawing.Size(78, 20)
        Me.chkHostRestricted.TabIndex = 9
        '
        'btnHost
        '
        Me.btnHost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHost.Location = New System.Drawing.Point(576, 46)
        Me.btnHost.Name = "btnHost"
        Me.btnHost.Size = New System.Drawing.Size(74, 25)
        Me.btnHost.TabIndex = 10
        '
        'uclOarbitsMain
        '
        Me.Controls.Add(Me.lsvSessions)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.grpHost)
        Me.Controls.Add(Me.ctlInternetConnectionLabel)
        Me.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Name = "uclOarbitsMain"
        Me.Size = New System.Drawing.Size(656, 344)
        Me.pnlButtons.ResumeLayout(False)
        Me.grpHost.ResumeLayout(False)
        Me.grpHost.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
