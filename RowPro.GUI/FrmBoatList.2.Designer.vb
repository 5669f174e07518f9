Partial Class FrmBoatList
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmBoatList))
        Me.BtnDelete = New System.Windows.Forms.Button
        Me.LsvBoats = New System.Windows.Forms.ListView
        Me.ColOwner = New System.Windows.Forms.ColumnHeader
        Me.ColName = New System.Windows.Forms.ColumnHeader
        Me.ColType = New System.Windows.Forms.ColumnHeader
        Me.ColDuration = New System.Windows.Forms.ColumnHeader
        Me.ColModified = New System.Windows.Forms.ColumnHeader
        Me.LblSort = New System.Windows.Forms.Label
        Me.BtnNew = New System.Windows.Forms.Button
        Me.LblBoatId = New System.Windows.Forms.Label
        Me.LblSortCol = New System.Windows.Forms.Label
        Me.ShowAll = New System.Windows.Forms.CheckBox
        Me.BtnClose = New System.Windows.Forms.Button
        Me.BtnEdit = New System.Windows.Forms.Button
        Me.LblBoatIndex = New System.Windows.Forms.Label
        Me.PicBoat = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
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
        'LsvBoats
        '
        Me.LsvBoats.AllowColumnReorder = True
        Me.LsvBoats.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColOwner, Me.ColName, Me.ColType, Me.ColDuration, Me.ColModified})
        Me.LsvBoats.FullRowSelect = True
        Me.LsvBoats.HideSelection = False
        Me.LsvBoats.Location = New System.Drawing.Point(16, 32)
        Me.LsvBoats.MultiSelect = False
        Me.LsvBoats.Name = "LsvBoats"
        Me.LsvBoats.Size = New System.Drawing.Size(552, 352)
        Me.LsvBoats.TabIndex = 0
        Me.LsvBoats.View = System.Windows.Forms.View.Details
        '
        'ColOwner
        '
        Me.ColOwner.Text = "Owner"
        Me.ColOwner.Width = 115
        '
        'ColName
        '
        Me.ColName.Text = "Name"
        Me.ColName.Width = 140
        '
        'ColType
        '
        Me.ColType.Text = "Type"
        Me.ColType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColType.Width = 90
        '
        'ColDuration
        '
        Me.ColDuration.Text = "Duration"
        Me.ColDuration.Width = 100
        '
        'ColModified
        '
        Me.ColModified.Text = "Modified"
        Me.ColModified.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColModified.Width = 100
        '
        'LblSort
        '
        Me.LblSort.Location = New System.Drawing.Point(584, 272)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(80, 16)
        Me.LblSort.TabIndex = 4
        Me.LblSort.Visible = False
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
        'LblBoatId
        '
        Me.LblBoatId.Location = New System.Drawing.Point(584, 208)
        Me.LblBoatId.Name = "LblBoatId"
        Me.LblBoatId.Size = New System.Drawing.Size(40, 24)
        Me.LblBoatId.TabIndex = 3
        Me.LblBoatId.Visible = False
        '
        'LblSortCol
        '
        Me.LblSortCol.Location = New System.Drawing.Point(592, 240)
        Me.LblSortCol.Name = "LblSortCol"
        Me.LblSortCol.Size = New System.Drawing.Size(80, 16)
        Me.LblSortCol.TabIndex = 4
        Me.LblSortCol.Text = "0"
        Me.LblSortCol.Visible = False
        '
        'ShowAll
        '
        Me.ShowAll.Location = New System.Drawing.Point(592, 152)
        Me.ShowAll.Name = "ShowAll"
        Me.ShowAll.Size = New System.Drawing.Size(80, 24)
        Me.ShowAll.TabIndex = 5
        Me.ShowAll.Text = "Show All"
        '
        'BtnClose
        '
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnClose.Location = New System.Drawing.Point(584, 492)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(80, 24)
        Me.BtnClose.TabIndex = 0
        Me.BtnClose.Text = "Close"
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
        'LblBoatIndex
        '
        Me.LblBoatIndex.Location = New System.Drawing.Point(644, 208)
        Me.LblBoatIndex.Name = "LblBoatIndex"
        Me.LblBoatIndex.Size = New System.Drawing.Size(40, 24)
        Me.LblBoatIndex.TabIndex = 3
        Me.LblBoatIndex.Visible = False
        '
        'PicBoat
        '
        Me.PicBoat.Location = New System.Drawing.Point(164, 4)
        Me.PicBoat.Name = "PicBoat"
        Me.PicBoat.Size = New System.Drawing.Size(230, 120)
        Me.PicBoat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoat.TabIndex = 8
        Me.PicBoat.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PicBoat)
        Me.Panel1.Location = New System.Drawing.Point(16, 392)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(552, 128)
        Me.Panel1.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 23)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Available Pace Boats"
        '
        'FrmBoatList
        '
        Me.AcceptButton = Me.BtnClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(682, 531)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ShowAll)
        Me.Controls.Add(Me.LblBoatIndex)
        Me.Controls.Add(Me.LblSort)
        Me.Controls.Add(Me.LblSortCol)
        Me.Controls.Add(Me.LblBoatId)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnNew)
        Me.Controls.Add(Me.LsvBoats)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBoatList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pace Boats"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
