Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSessionList
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmSessionList))
        Me.ColDuration = New System.Windows.Forms.ColumnHeader
        Me.BtnNew = New System.Windows.Forms.Button
        Me.BtnDelete = New System.Windows.Forms.Button
        Me.LblSessionIndex = New System.Windows.Forms.Label
        Me.ChkShowAll = New System.Windows.Forms.CheckBox
        Me.LblSort = New System.Windows.Forms.Label
        Me.ColModified = New System.Windows.Forms.ColumnHeader
        Me.ColType = New System.Windows.Forms.ColumnHeader
        Me.LblSortCol = New System.Windows.Forms.Label
        Me.BtnEdit = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LsvSessions = New System.Windows.Forms.ListView
        Me.ColOwner = New System.Windows.Forms.ColumnHeader
        Me.ColName = New System.Windows.Forms.ColumnHeader
        Me.BtnClose = New System.Windows.Forms.Button
        Me.LblSessionId = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColDuration
        '
        Me.ColDuration.Text = "Duration"
        Me.ColDuration.Width = 100
        '
        'BtnNew
        '
        Me.BtnNew.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnNew.Location = New System.Drawing.Point(584, 32)
        Me.BtnNew.Name = "BtnNew"
        Me.BtnNew.Size = New System.Drawing.Size(80, 24)
        Me.BtnNew.TabIndex = 0
        Me.BtnNew.Text = "New..."
        '
        'BtnDelete
        '
        Me.BtnDelete.Enabled = False
        Me.BtnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDelete.Location = New System.Drawing.Point(584, 112)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(80, 24)
        Me.BtnDelete.TabIndex = 0
        Me.BtnDelete.Text = "Remove"
        '
        'LblSessionIndex
        '
        Me.LblSessionIndex.Location = New System.Drawing.Point(608, 272)
        Me.LblSessionIndex.Name = "LblSessionIndex"
        Me.LblSessionIndex.Size = New System.Drawing.Size(40, 24)
        Me.LblSessionIndex.TabIndex = 3
        Me.LblSessionIndex.Visible = False
        '
        'ChkShowAll
        '
        Me.ChkShowAll.Location = New System.Drawing.Point(592, 152)
        Me.ChkShowAll.Name = "ChkShowAll"
        Me.ChkShowAll.Size = New System.Drawing.Size(88, 24)
        Me.ChkShowAll.TabIndex = 5
        Me.ChkShowAll.Text = "Show All"
        '
        'LblSort
        '
        Me.LblSort.Location = New System.Drawing.Point(608, 248)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(80, 16)
        Me.LblSort.TabIndex = 4
        Me.LblSort.Visible = False
        '
        'ColModified
        '
        Me.ColModified.Text = "Modified"
        Me.ColModified.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColModified.Width = 100
        '
        'ColType
        '
        Me.ColType.Text = "Type"
        Me.ColType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColType.Width = 90
        '
        'LblSortCol
        '
        Me.LblSortCol.Location = New System.Drawing.Point(656, 216)
        Me.LblSortCol.Name = "LblSortCol"
        Me.LblSortCol.Size = New System.Drawing.Size(32, 16)
        Me.LblSortCol.TabIndex = 4
        Me.LblSortCol.Text = "0"
        Me.LblSortCol.Visible = False
        '
        'BtnEdit
        '
        Me.BtnEdit.Enabled = False
        Me.BtnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnEdit.Location = New System.Drawing.Point(584, 72)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(80, 24)
        Me.BtnEdit.TabIndex = 0
        Me.BtnEdit.Text = "Edit..."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(536, 184)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'LsvSessions
        '
        Me.LsvSessions.AllowColumnReorder = True
        Me.LsvSessions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColOwner, Me.ColName, Me.ColType, Me.ColDuration, Me.ColModified})
        Me.LsvSessions.FullRowSelect = True
        Me.LsvSessions.HideSelection = False
        Me.LsvSessions.Location = New System.Drawing.Point(16, 32)
        Me.LsvSessions.MultiSelect = False
        Me.LsvSessions.Name = "LsvSessions"
        Me.LsvSessions.Size = New System.Drawing.Size(552, 480)
        Me.LsvSessions.TabIndex = 0
        Me.LsvSessions.View = System.Windows.Forms.View.Details
        '
        'ColOwner
        '
        Me.ColOwner.Text = "Owner"
        Me.ColOwner.Width = 112
        '
        'ColName
        '
        Me.ColName.Text = "Name"
        Me.ColName.Width = 146
        '
        'BtnClose
        '
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnClose.Location = New System.Drawing.Point(584, 488)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(80, 24)
        Me.BtnClose.TabIndex = 0
        Me.BtnClose.Text = "Close"
        '
        'LblSessionId
        '
        Me.LblSessionId.Location = New System.Drawing.Point(608, 216)
        Me.LblSessionId.Name = "LblSessionId"
        Me.LblSessionId.Size = New System.Drawing.Size(40, 24)
        Me.LblSessionId.TabIndex = 3
        Me.LblSessionId.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(16, 304)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(552, 208)
        Me.Panel1.TabIndex = 7
        Me.Panel1.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(304, 23)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Available Custom Rows"
        '
        'FrmSessionList
        '
        Me.AcceptButton = Me.BtnClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(686, 529)
        Me.Controls.Add(Me.LsvSessions)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ChkShowAll)
        Me.Controls.Add(Me.LblSessionIndex)
        Me.Controls.Add(Me.LblSort)
        Me.Controls.Add(Me.LblSortCol)
        Me.Controls.Add(Me.LblSessionId)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnNew)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSessionList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Custom Rows"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
