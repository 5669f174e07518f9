Partial Class frmPm3LoadRow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPm3LoadRow))
        Me.btnReadCard = New System.Windows.Forms.Button
        Me.LsvRows = New System.Windows.Forms.ListView
        Me.Check = New System.Windows.Forms.ColumnHeader
        Me.RDate = New System.Windows.Forms.ColumnHeader
        Me.RTime = New System.Windows.Forms.ColumnHeader
        Me.RType = New System.Windows.Forms.ColumnHeader
        Me.RRowTime = New System.Windows.Forms.ColumnHeader
        Me.RRowDistance = New System.Windows.Forms.ColumnHeader
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.btnUnselectAll = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.comUserList = New System.Windows.Forms.ComboBox
        Me.lblMessage = New System.Windows.Forms.Label
        Me.btnSaveWorkouts = New System.Windows.Forms.Button
        Me.pnlEnable = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.lblStatusType = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnClearCard = New System.Windows.Forms.Button
        Me.lblBackup = New System.Windows.Forms.Label
        Me.tipLogCard = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnRestoreCard = New System.Windows.Forms.Button
        Me.tabPM3LogCard = New System.Windows.Forms.TabControl
        Me.tabRows = New System.Windows.Forms.TabPage
        Me.tabWorkouts = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblWorkout2 = New System.Windows.Forms.Label
        Me.btnChangeWorkout2 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblWorkout1 = New System.Windows.Forms.Label
        Me.btnChangeWorkout1 = New System.Windows.Forms.Button
        Me.lblWorkoutNo1 = New System.Windows.Forms.Label
        Me.lblWorkout5 = New System.Windows.Forms.Label
        Me.btnChangeWorkout5 = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblWorkout4 = New System.Windows.Forms.Label
        Me.btnChangeWorkout4 = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblWorkout3 = New System.Windows.Forms.Label
        Me.btnChangeWorkout3 = New System.Windows.Forms.Button
        Me.pnlEnable.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tabPM3LogCard.SuspendLayout()
        Me.tabRows.SuspendLayout()
        Me.tabWorkouts.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnReadCard
        '
        Me.btnReadCard.Location = New System.Drawing.Point(528, 40)
        Me.btnReadCard.Name = "btnReadCard"
        Me.btnReadCard.Size = New System.Drawing.Size(96, 24)
        Me.btnReadCard.TabIndex = 14
        Me.btnReadCard.Text = "Read LogCard"
        Me.tipLogCard.SetToolTip(Me.btnReadCard, "Read the data from the current LogCard.")
        '
        'LsvRows
        '
        Me.LsvRows.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Check, Me.RDate, Me.RTime, Me.RType, Me.RRowTime, Me.RRowDistance})
        Me.LsvRows.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LsvRows.FullRowSelect = True
        Me.LsvRows.Location = New System.Drawing.Point(0, 0)
        Me.LsvRows.Name = "LsvRows"
        Me.LsvRows.Size = New System.Drawing.Size(480, 206)
        Me.LsvRows.TabIndex = 15
        Me.LsvRows.View = System.Windows.Forms.View.Details
        '
        'Check
        '
        Me.Check.Text = ""
        Me.Check.Width = 0
        '
        'RDate
        '
        Me.RDate.Text = "Date"
        Me.RDate.Width = 75
        '
        'RTime
        '
        Me.RTime.Text = "Time"
        Me.RTime.Width = 75
        '
        'RType
        '
        Me.RType.Text = "Type"
        Me.RType.Width = 135
        '
        'RRowTime
        '
        Me.RRowTime.Text = "Time"
        Me.RRowTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RRowTime.Width = 90
        '
        'RRowDistance
        '
        Me.RRowDistance.Text = "Meters"
        Me.RRowDistance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RRowDistance.Width = 80
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.Location = New System.Drawing.Point(528, 192)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(96, 24)
        Me.btnDelete.TabIndex = 16
        Me.btnDelete.Text = "Delete..."
        Me.tipLogCard.SetToolTip(Me.btnDelete, "Delete the selected rows from the LogCard.")
        '
        'btnAdd
        '
        Me.btnAdd.Enabled = False
        Me.btnAdd.Location = New System.Drawing.Point(8, 96)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(96, 24)
        Me.btnAdd.TabIndex = 17
        Me.btnAdd.Text = "Add to Log"
        Me.tipLogCard.SetToolTip(Me.btnAdd, "Add the Users selected LogCard Results to the Rowing Log.")
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Enabled = False
        Me.btnSelectAll.Location = New System.Drawing.Point(8, 16)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(96, 24)
        Me.btnSelectAll.TabIndex = 18
        Me.btnSelectAll.Text = "Select All"
        Me.tipLogCard.SetToolTip(Me.btnSelectAll, "Select all the Results for the current User.")
        '
        'btnUnselectAll
        '
        Me.btnUnselectAll.Enabled = False
        Me.btnUnselectAll.Location = New System.Drawing.Point(8, 48)
        Me.btnUnselectAll.Name = "btnUnselectAll"
        Me.btnUnselectAll.Size = New System.Drawing.Size(96, 24)
        Me.btnUnselectAll.TabIndex = 19
        Me.btnUnselectAll.Text = "Unselect All"
        Me.tipLogCard.SetToolTip(Me.btnUnselectAll, "Unselect all the Results for the current User.")
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(528, 296)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(96, 24)
        Me.btnClose.TabIndex = 20
        Me.btnClose.Text = "Close"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 23)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Users:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'comUserList
        '
        Me.comUserList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comUserList.Location = New System.Drawing.Point(64, 8)
        Me.comUserList.Name = "comUserList"
        Me.comUserList.Size = New System.Drawing.Size(144, 21)
        Me.comUserList.TabIndex = 25
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(88, 6)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(400, 16)
        Me.lblMessage.TabIndex = 26
        '
        'btnSaveWorkouts
        '
        Me.btnSaveWorkouts.Enabled = False
        Me.btnSaveWorkouts.Location = New System.Drawing.Point(528, 192)
        Me.btnSaveWorkouts.Name = "btnSaveWorkouts"
        Me.btnSaveWorkouts.Size = New System.Drawing.Size(96, 24)
        Me.btnSaveWorkouts.TabIndex = 28
        Me.btnSaveWorkouts.Text = "Save Favorites"
        Me.tipLogCard.SetToolTip(Me.btnSaveWorkouts, "Saves the workouts back to the Favorites area on the Smart Card.")
        Me.btnSaveWorkouts.Visible = False
        '
        'pnlEnable
        '
        Me.pnlEnable.Controls.Add(Me.btnSelectAll)
        Me.pnlEnable.Controls.Add(Me.btnUnselectAll)
        Me.pnlEnable.Controls.Add(Me.btnAdd)
        Me.pnlEnable.Enabled = False
        Me.pnlEnable.Location = New System.Drawing.Point(520, 64)
        Me.pnlEnable.Name = "pnlEnable"
        Me.pnlEnable.Size = New System.Drawing.Size(112, 128)
        Me.pnlEnable.TabIndex = 29
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.ProgressBar)
        Me.Panel1.Controls.Add(Me.lblStatusType)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblMessage)
        Me.Panel1.Location = New System.Drawing.Point(24, 280)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(488, 40)
        Me.Panel1.TabIndex = 30
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(88, 24)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(392, 8)
        Me.ProgressBar.Step = 1
        Me.ProgressBar.TabIndex = 27
        Me.ProgressBar.Visible = False
        '
        'lblStatusType
        '
        Me.lblStatusType.BackColor = System.Drawing.Color.Red
        Me.lblStatusType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatusType.Location = New System.Drawing.Point(60, 4)
        Me.lblStatusType.Name = "lblStatusType"
        Me.lblStatusType.Size = New System.Drawing.Size(16, 16)
        Me.lblStatusType.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Status:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnClearCard
        '
        Me.btnClearCard.Enabled = False
        Me.btnClearCard.Location = New System.Drawing.Point(528, 232)
        Me.btnClearCard.Name = "btnClearCard"
        Me.btnClearCard.Size = New System.Drawing.Size(96, 24)
        Me.btnClearCard.TabIndex = 31
        Me.btnClearCard.Text = "Clear LogCard..."
        Me.tipLogCard.SetToolTip(Me.btnClearCard, "Clear ALL of the information from the log card.")
        Me.btnClearCard.Visible = False
        '
        'lblBackup
        '
        Me.lblBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackup.Location = New System.Drawing.Point(216, 8)
        Me.lblBackup.Name = "lblBackup"
        Me.lblBackup.Size = New System.Drawing.Size(88, 23)
        Me.lblBackup.TabIndex = 32
        Me.lblBackup.Text = "BACKUP DATA"
        Me.lblBackup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBackup.Visible = False
        '
        'btnRestoreCard
        '
        Me.btnRestoreCard.Location = New System.Drawing.Point(320, 8)
        Me.btnRestoreCard.Name = "btnRestoreCard"
        Me.btnRestoreCard.Size = New System.Drawing.Size(96, 24)
        Me.btnRestoreCard.TabIndex = 33
        Me.btnRestoreCard.Text = "RESTORE Card"
        Me.tipLogCard.SetToolTip(Me.btnRestoreCard, "Restore the currently viewed Users, Favorites and Results to the LogCard.")
        Me.btnRestoreCard.Visible = False
        '
        'tabPM3LogCard
        '
        Me.tabPM3LogCard.Controls.Add(Me.tabRows)
        Me.tabPM3LogCard.Controls.Add(Me.tabWorkouts)
        Me.tabPM3LogCard.Location = New System.Drawing.Point(24, 40)
        Me.tabPM3LogCard.Name = "tabPM3LogCard"
        Me.tabPM3LogCard.SelectedIndex = 0
        Me.tabPM3LogCard.Size = New System.Drawing.Size(488, 232)
        Me.tabPM3LogCard.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabPM3LogCard.TabIndex = 34
        '
        'tabRows
        '
        Me.tabRows.Controls.Add(Me.LsvRows)
        Me.tabRows.Location = New System.Drawing.Point(4, 22)
        Me.tabRows.Name = "tabRows"
        Me.tabRows.Size = New System.Drawing.Size(480, 206)
        Me.tabRows.TabIndex = 0
        Me.tabRows.Text = "Results"
        '
        'tabWorkouts
        '
        Me.tabWorkouts.Controls.Add(Me.Panel2)
        Me.tabWorkouts.Location = New System.Drawing.Point(4, 22)
        Me.tabWorkouts.Name = "tabWorkouts"
        Me.tabWorkouts.Size = New System.Drawing.Size(480, 206)
        Me.tabWorkouts.TabIndex = 1
        Me.tabWorkouts.Text = "Favorites"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.lblWorkout2)
        Me.Panel2.Controls.Add(Me.btnChangeWorkout2)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.lblWorkout1)
        Me.Panel2.Controls.Add(Me.btnChangeWorkout1)
        Me.Panel2.Controls.Add(Me.lblWorkoutNo1)
        Me.Panel2.Controls.Add(Me.lblWorkout5)
        Me.Panel2.Controls.Add(Me.btnChangeWorkout5)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.lblWorkout4)
        Me.Panel2.Controls.Add(Me.btnChangeWorkout4)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.lblWorkout3)
        Me.Panel2.Controls.Add(Me.btnChangeWorkout3)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(480, 206)
        Me.Panel2.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(416, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 176)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Currently unavailable in this release.  Sorry for the inconvenience."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label5.Visible = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(80, 112)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 16)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "3"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblWorkout2
        '
        Me.lblWorkout2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorkout2.Location = New System.Drawing.Point(128, 88)
        Me.lblWorkout2.Name = "lblWorkout2"
        Me.lblWorkout2.Size = New System.Drawing.Size(192, 16)
        Me.lblWorkout2.TabIndex = 8
        Me.lblWorkout2.Text = "Not Available"
        Me.lblWorkout2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'btnChangeWorkout2
        '
        Me.btnChangeWorkout2.Enabled = False
        Me.btnChangeWorkout2.Location = New System.Drawing.Point(328, 84)
        Me.btnChangeWorkout2.Name = "btnChangeWorkout2"
        Me.btnChangeWorkout2.Size = New System.Drawing.Size(75, 20)
        Me.btnChangeWorkout2.TabIndex = 7
        Me.btnChangeWorkout2.Tag = "1"
        Me.btnChangeWorkout2.Text = "Change"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(80, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "2"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(128, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Description"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(56, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 32)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Workout No"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblWorkout1
        '
        Me.lblWorkout1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorkout1.Location = New System.Drawing.Point(128, 64)
        Me.lblWorkout1.Name = "lblWorkout1"
        Me.lblWorkout1.Size = New System.Drawing.Size(192, 16)
        Me.lblWorkout1.TabIndex = 3
        Me.lblWorkout1.Text = "Not Available"
        Me.lblWorkout1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'btnChangeWorkout1
        '
        Me.btnChangeWorkout1.Enabled = False
        Me.btnChangeWorkout1.Location = New System.Drawing.Point(328, 60)
        Me.btnChangeWorkout1.Name = "btnChangeWorkout1"
        Me.btnChangeWorkout1.Size = New System.Drawing.Size(75, 20)
        Me.btnChangeWorkout1.TabIndex = 2
        Me.btnChangeWorkout1.Tag = "0"
        Me.btnChangeWorkout1.Text = "Change"
        '
        'lblWorkoutNo1
        '
        Me.lblWorkoutNo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorkoutNo1.Location = New System.Drawing.Point(80, 64)
        Me.lblWorkoutNo1.Name = "lblWorkoutNo1"
        Me.lblWorkoutNo1.Size = New System.Drawing.Size(24, 16)
        Me.lblWorkoutNo1.TabIndex = 0
        Me.lblWorkoutNo1.Text = "1"
        Me.lblWorkoutNo1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblWorkout5
        '
        Me.lblWorkout5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorkout5.Location = New System.Drawing.Point(128, 160)
        Me.lblWorkout5.Name = "lblWorkout5"
        Me.lblWorkout5.Size = New System.Drawing.Size(192, 16)
        Me.lblWorkout5.TabIndex = 17
        Me.lblWorkout5.Text = "Not Available"
        Me.lblWorkout5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'btnChangeWorkout5
        '
        Me.btnChangeWorkout5.Enabled = False
        Me.btnChangeWorkout5.Location = New System.Drawing.Point(328, 156)
        Me.btnChangeWorkout5.Name = "btnChangeWorkout5"
        Me.btnChangeWorkout5.Size = New System.Drawing.Size(75, 20)
        Me.btnChangeWorkout5.TabIndex = 16
        Me.btnChangeWorkout5.Tag = "4"
        Me.btnChangeWorkout5.Text = "Change"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(80, 160)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 16)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "5"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblWorkout4
        '
        Me.lblWorkout4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorkout4.Location = New System.Drawing.Point(128, 136)
        Me.lblWorkout4.Name = "lblWorkout4"
        Me.lblWorkout4.Size = New System.Drawing.Size(192, 16)
        Me.lblWorkout4.TabIndex = 14
        Me.lblWorkout4.Text = "Not Available"
        Me.lblWorkout4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'btnChangeWorkout4
        '
        Me.btnChangeWorkout4.Enabled = False
        Me.btnChangeWorkout4.Location = New System.Drawing.Point(328, 132)
        Me.btnChangeWorkout4.Name = "btnChangeWorkout4"
        Me.btnChangeWorkout4.Size = New System.Drawing.Size(75, 20)
        Me.btnChangeWorkout4.TabIndex = 13
        Me.btnChangeWorkout4.Tag = "3"
        Me.btnChangeWorkout4.Text = "Change"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(80, 136)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 16)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "4"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblWorkout3
        '
        Me.lblWorkout3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorkout3.Location = New System.Drawing.Point(128, 112)
        Me.lblWorkout3.Name = "lblWorkout3"
        Me.lblWorkout3.Size = New System.Drawing.Size(192, 16)
        Me.lblWorkout3.TabIndex = 11
        Me.lblWorkout3.Text = "Not Available"
        Me.lblWorkout3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'btnChangeWorkout3
        '
        Me.btnChangeWorkout3.Enabled = False
        Me.btnChangeWorkout3.Location = New System.Drawing.Point(328, 108)
        Me.btnChangeWorkout3.Name = "btnChangeWorkout3"
        Me.btnChangeWorkout3.Size = New System.Drawing.Size(75, 20)
        Me.btnChangeWorkout3.TabIndex = 10
        Me.btnChangeWorkout3.Tag = "2"
        Me.btnChangeWorkout3.Text = "Change"
        '
        'frmPm3LoadRow
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(634, 335)
        Me.Controls.Add(Me.tabPM3LogCard)
        Me.Controls.Add(Me.btnRestoreCard)
        Me.Controls.Add(Me.lblBackup)
        Me.Controls.Add(Me.btnClearCard)
        Me.Controls.Add(Me.pnlEnable)
        Me.Controls.Add(Me.comUserList)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnReadCard)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnSaveWorkouts)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPm3LoadRow"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PM3 LogCard Utility"
        Me.pnlEnable.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tabPM3LogCard.ResumeLayout(False)
        Me.tabRows.ResumeLayout(False)
        Me.tabWorkouts.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
