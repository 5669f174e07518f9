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
        Me.pnlButtons.SuspendLayout()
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
        'uclOarbitsMain
        '
        Me.Controls.Add(Me.lsvSessions)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.ctlInternetConnectionLabel)
        Me.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Name = "uclOarbitsMain"
        Me.Size = New System.Drawing.Size(656, 344)
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
