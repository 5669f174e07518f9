<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPm3LoadRow
    Inherits RowPro.Controls.Template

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

    Friend WithEvents LsvRows As System.Windows.Forms.ListView
    Friend WithEvents Check As System.Windows.Forms.ColumnHeader
    Friend WithEvents RDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents RType As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnUnselectAll As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comUserList As System.Windows.Forms.ComboBox
    Friend WithEvents RTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents RRowTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents RRowDistance As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnReadCard As System.Windows.Forms.Button
    Friend WithEvents pnlEnable As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblStatusType As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents btnClearCard As System.Windows.Forms.Button
    Friend WithEvents lblBackup As System.Windows.Forms.Label
    Friend WithEvents tipLogCard As System.Windows.Forms.ToolTip
    Friend WithEvents btnRestoreCard As System.Windows.Forms.Button
    Friend WithEvents tabRows As System.Windows.Forms.TabPage
    Friend WithEvents tabWorkouts As System.Windows.Forms.TabPage
    Friend WithEvents tabPM3LogCard As System.Windows.Forms.TabControl
    Friend WithEvents btnChangeWorkout1 As System.Windows.Forms.Button
    Friend WithEvents lblWorkoutNo1 As System.Windows.Forms.Label
    Friend WithEvents lblWorkout1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblWorkout2 As System.Windows.Forms.Label
    Friend WithEvents btnChangeWorkout2 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblWorkout3 As System.Windows.Forms.Label
    Friend WithEvents btnChangeWorkout3 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblWorkout4 As System.Windows.Forms.Label
    Friend WithEvents btnChangeWorkout4 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblWorkout5 As System.Windows.Forms.Label
    Friend WithEvents btnChangeWorkout5 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnSaveWorkouts As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPm3LoadRow))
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
        resources.ApplyResources(Me.btnReadCard, "btnReadCard")
        Me.btnReadCard.Name = "btnReadCard"
        Me.tipLogCard.SetToolTip(Me.btnReadCard, resources.GetString("btnReadCard.ToolTip"))
        '
        'LsvRows
        '
        Me.LsvRows.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Check, Me.RDate, Me.RTime, Me.RType, Me.RRowTime, Me.RRowDistance})
        resources.ApplyResources(Me.LsvRows, "LsvRows")
        Me.LsvRows.FullRowSelect = True
        Me.LsvRows.Name = "LsvRows"
        Me.LsvRows.UseCompatibleStateImageBehavior = False
        Me.LsvRows.View = System.Windows.Forms.View.Details
        '
        'Check
        '
        resources.ApplyResources(Me.Check, "Check")
        '
        'RDate
        '
        resources.ApplyResources(Me.RDate, "RDate")
        '
        'RTime
        '
        resources.ApplyResources(Me.RTime, "RTime")
        '
        'RType
        '
        resources.ApplyResources(Me.RType, "RType")
        '
        'RRowTime
        '
        resources.ApplyResources(Me.RRowTime, "RRowTime")
        '
        'RRowDistance
        '
        resources.ApplyResources(Me.RRowDistance, "RRowDistance")
        '
        'btnDelete
        '
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.Name = "btnDelete"
        Me.tipLogCard.SetToolTip(Me.btnDelete, resources.GetString("btnDelete.ToolTip"))
        '
        'btnAdd
        '
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        Me.tipLogCard.SetToolTip(Me.btnAdd, resources.GetString("btnAdd.ToolTip"))
        '
        'btnSelectAll
        '
        resources.ApplyResources(Me.btnSelectAll, "btnSelectAll")
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.tipLogCard.SetToolTip(Me.btnSelectAll, resources.GetString("btnSelectAll.ToolTip"))
        '
        'btnUnselectAll
        '
        resources.ApplyResources(Me.btnUnselectAll, "btnUnselectAll")
        Me.btnUnselectAll.Name = "btnUnselectAll"
        Me.tipLogCard.SetToolTip(Me.btnUnselectAll, resources.GetString("btnUnselectAll.ToolTip"))
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'comUserList
        '
        Me.comUserList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.comUserList, "comUserList")
        Me.comUserList.Name = "comUserList"
        '
        'lblMessage
        '
        resources.ApplyResources(Me.lblMessage, "lblMessage")
        Me.lblMessage.Name = "lblMessage"
        '
        'btnSaveWorkouts
        '
        resources.ApplyResources(Me.btnSaveWorkouts, "btnSaveWorkouts")
        Me.btnSaveWorkouts.Name = "btnSaveWorkouts"
        Me.tipLogCard.SetToolTip(Me.btnSaveWorkouts, resources.GetString("btnSaveWorkouts.ToolTip"))
        '
        'pnlEnable
        '
        Me.pnlEnable.Controls.Add(Me.btnSelectAll)
        Me.pnlEnable.Controls.Add(Me.btnUnselectAll)
        Me.pnlEnable.Controls.Add(Me.btnAdd)
        resources.ApplyResources(Me.pnlEnable, "pnlEnable")
        Me.pnlEnable.Name = "pnlEnable"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.ProgressBar)
        Me.Panel1.Controls.Add(Me.lblStatusType)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblMessage)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'ProgressBar
        '
        resources.ApplyResources(Me.ProgressBar, "ProgressBar")
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Step = 1
        '
        'lblStatusType
        '
        Me.lblStatusType.BackColor = System.Drawing.Color.Red
        Me.lblStatusType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblStatusType, "lblStatusType")
        Me.lblStatusType.Name = "lblStatusType"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'btnClearCard
        '
        resources.ApplyResources(Me.btnClearCard, "btnClearCard")
        Me.btnClearCard.Name = "btnClearCard"
        Me.tipLogCard.SetToolTip(Me.btnClearCard, resources.GetString("btnClearCard.ToolTip"))
        '
        'lblBackup
        '
        resources.ApplyResources(Me.lblBackup, "lblBackup")
        Me.lblBackup.Name = "lblBackup"
        '
        'btnRestoreCard
        '
        resources.ApplyResources(Me.btnRestoreCard, "btnRestoreCard")
        Me.btnRestoreCard.Name = "btnRestoreCard"
        Me.tipLogCard.SetToolTip(Me.btnRestoreCard, resources.GetString("btnRestoreCard.ToolTip"))
        '
        'tabPM3LogCard
        '
        Me.tabPM3LogCard.Controls.Add(Me.tabRows)
        Me.tabPM3LogCard.Controls.Add(Me.tabWorkouts)
        resources.ApplyResources(Me.tabPM3LogCard, "tabPM3LogCard")
        Me.tabPM3LogCard.Name = "tabPM3LogCard"
        Me.tabPM3LogCard.SelectedIndex = 0
        Me.tabPM3LogCard.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'tabRows
        '
        Me.tabRows.Controls.Add(Me.LsvRows)
        resources.ApplyResources(Me.tabRows, "tabRows")
        Me.tabRows.Name = "tabRows"
        '
        'tabWorkouts
        '
        Me.tabWorkouts.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.tabWorkouts, "tabWorkouts")
        Me.tabWorkouts.Name = "tabWorkouts"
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
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'lblWorkout2
        '
        resources.ApplyResources(Me.lblWorkout2, "lblWorkout2")
        Me.lblWorkout2.Name = "lblWorkout2"
        '
        'btnChangeWorkout2
        '
        resources.ApplyResources(Me.btnChangeWorkout2, "btnChangeWorkout2")
        Me.btnChangeWorkout2.Name = "btnChangeWorkout2"
        Me.btnChangeWorkout2.Tag = "1"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblWorkout1
        '
        resources.ApplyResources(Me.lblWorkout1, "lblWorkout1")
        Me.lblWorkout1.Name = "lblWorkout1"
        '
        'btnChangeWorkout1
        '
        resources.ApplyResources(Me.btnChangeWorkout1, "btnChangeWorkout1")
        Me.btnChangeWorkout1.Name = "btnChangeWorkout1"
        Me.btnChangeWorkout1.Tag = "0"
        '
        'lblWorkoutNo1
        '
        resources.ApplyResources(Me.lblWorkoutNo1, "lblWorkoutNo1")
        Me.lblWorkoutNo1.Name = "lblWorkoutNo1"
        '
        'lblWorkout5
        '
        resources.ApplyResources(Me.lblWorkout5, "lblWorkout5")
        Me.lblWorkout5.Name = "lblWorkout5"
        '
        'btnChangeWorkout5
        '
        resources.ApplyResources(Me.btnChangeWorkout5, "btnChangeWorkout5")
        Me.btnChangeWorkout5.Name = "btnChangeWorkout5"
        Me.btnChangeWorkout5.Tag = "4"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'lblWorkout4
        '
        resources.ApplyResources(Me.lblWorkout4, "lblWorkout4")
        Me.lblWorkout4.Name = "lblWorkout4"
        '
        'btnChangeWorkout4
        '
        resources.ApplyResources(Me.btnChangeWorkout4, "btnChangeWorkout4")
        Me.btnChangeWorkout4.Name = "btnChangeWorkout4"
        Me.btnChangeWorkout4.Tag = "3"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'lblWorkout3
        '
        resources.ApplyResources(Me.lblWorkout3, "lblWorkout3")
        Me.lblWorkout3.Name = "lblWorkout3"
        '
        'btnChangeWorkout3
        '
        resources.ApplyResources(Me.btnChangeWorkout3, "btnChangeWorkout3")
        Me.btnChangeWorkout3.Name = "btnChangeWorkout3"
        Me.btnChangeWorkout3.Tag = "2"
        '
        'frmPm3LoadRow
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btnClose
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
        Me.Name = "frmPm3LoadRow"
        Me.pnlEnable.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tabPM3LogCard.ResumeLayout(False)
        Me.tabRows.ResumeLayout(False)
        Me.tabWorkouts.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
