Partial Class frmRowerStudio
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Friend WithEvents cmbOarList As System.Windows.Forms.ComboBox
    Friend WithEvents lblOar As System.Windows.Forms.Label
    Friend WithEvents pnlOar As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button

    'Windows Form Designer requires the following declaration.
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRowerStudio))
        Me.tipRowerStudio = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblShirtColor = New System.Windows.Forms.Label
        Me.lblRowerStudio = New System.Windows.Forms.Label
        Me.lblHairColor = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.picHairColour = New System.Windows.Forms.PictureBox
        Me.lblSkinColor = New System.Windows.Forms.Label
        Me.lblShortsColor = New System.Windows.Forms.Label
        Me.btnHairColour = New System.Windows.Forms.Button
        Me.btnSkinColour = New System.Windows.Forms.Button
        Me.picSkinColour = New System.Windows.Forms.PictureBox
        Me.btnShortsColour = New System.Windows.Forms.Button
        Me.picShortsColour = New System.Windows.Forms.PictureBox
        Me.btnShirtColour = New System.Windows.Forms.Button
        Me.picShirtColour = New System.Windows.Forms.PictureBox
        Me.btnBoatColour = New System.Windows.Forms.Button
        Me.picBoatColour = New System.Windows.Forms.PictureBox
        Me.lblBoatColour = New System.Windows.Forms.Label
        Me.lblOarEmblem = New System.Windows.Forms.Label
        Me.pnlRower = New System.Windows.Forms.Panel
        Me.lblRower = New System.Windows.Forms.Label
        Me.pnlBoat = New System.Windows.Forms.Panel
        Me.lblBoat = New System.Windows.Forms.Label
        Me.pnlOar = New System.Windows.Forms.Panel
        Me.cmbOarList = New System.Windows.Forms.ComboBox
        Me.lblOar = New System.Windows.Forms.Label
        Me.lblLoading = New System.Windows.Forms.Label
        Me.pnlRower.SuspendLayout()
        Me.pnlBoat.SuspendLayout()
        Me.pnlOar.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(536, 384)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(104, 32)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Cancel "
        Me.btnClose.Visible = False
        '
        'lblShirtColor
        '
        Me.lblShirtColor.Location = New System.Drawing.Point(32, 104)
        Me.lblShirtColor.Name = "lblShirtColor"
        Me.lblShirtColor.Size = New System.Drawing.Size(72, 16)
        Me.lblShirtColor.TabIndex = 2
        Me.lblShirtColor.Text = "Shirt Color:"
        Me.lblShirtColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRowerStudio
        '
        Me.lblRowerStudio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRowerStudio.Location = New System.Drawing.Point(8, 8)
        Me.lblRowerStudio.Name = "lblRowerStudio"
        Me.lblRowerStudio.Size = New System.Drawing.Size(568, 32)
        Me.lblRowerStudio.TabIndex = 2
        Me.lblRowerStudio.Text = "Select how you would like your rower to look on screen:"
        '
        'lblHairColor
        '
        Me.lblHairColor.Location = New System.Drawing.Point(32, 40)
        Me.lblHairColor.Name = "lblHairColor"
        Me.lblHairColor.Size = New System.Drawing.Size(72, 16)
        Me.lblHairColor.TabIndex = 2
        Me.lblHairColor.Text = "Hair Color:"
        Me.lblHairColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSave
        '
        Me.btnSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(536, 424)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(104, 32)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "OK "
        '
        'picHairColour
        '
        Me.picHairColour.BackColor = System.Drawing.Color.Orange
        Me.picHairColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picHairColour.Location = New System.Drawing.Point(104, 32)
        Me.picHairColour.Name = "picHairColour"
        Me.picHairColour.Size = New System.Drawing.Size(80, 24)
        Me.picHairColour.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picHairColour.TabIndex = 3
        Me.picHairColour.TabStop = False
        '
        'lblSkinColor
        '
        Me.lblSkinColor.Location = New System.Drawing.Point(32, 72)
        Me.lblSkinColor.Name = "lblSkinColor"
        Me.lblSkinColor.Size = New System.Drawing.Size(72, 16)
        Me.lblSkinColor.TabIndex = 2
        Me.lblSkinColor.Text = "Skin Color:"
        Me.lblSkinColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShortsColor
        '
        Me.lblShortsColor.Location = New System.Drawing.Point(32, 136)
        Me.lblShortsColor.Name = "lblShortsColor"
        Me.lblShortsColor.Size = New System.Drawing.Size(72, 16)
        Me.lblShortsColor.TabIndex = 2
        Me.lblShortsColor.Text = "Shorts Color:"
        Me.lblShortsColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnHairColour
        '
        Me.btnHairColour.Image = CType(resources.GetObject("btnHairColour.Image"), System.Drawing.Image)
        Me.btnHairColour.Location = New System.Drawing.Point(168, 34)
        Me.btnHairColour.Name = "btnHairColour"
        Me.btnHairColour.Size = New System.Drawing.Size(15, 21)
        Me.btnHairColour.TabIndex = 39
        '
        'btnSkinColour
        '
        Me.btnSkinColour.Image = CType(resources.GetObject("btnSkinColour.Image"), System.Drawing.Image)
        Me.btnSkinColour.Location = New System.Drawing.Point(168, 66)
        Me.btnSkinColour.Name = "btnSkinColour"
        Me.btnSkinColour.Size = New System.Drawing.Size(15, 21)
        Me.btnSkinColour.TabIndex = 41
        '
        'picSkinColour
        '
        Me.picSkinColour.BackColor = System.Drawing.Color.Orange
        Me.picSkinColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSkinColour.Location = New System.Drawing.Point(104, 64)
        Me.picSkinColour.Name = "picSkinColour"
        Me.picSkinColour.Size = New System.Drawing.Size(80, 24)
        Me.picSkinColour.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSkinColour.TabIndex = 40
        Me.picSkinColour.TabStop = False
        '
        'btnShortsColour
        '
        Me.btnShortsColour.Image = CType(resources.GetObject("btnShortsColour.Image"), System.Drawing.Image)
        Me.btnShortsColour.Location = New System.Drawing.Point(168, 130)
        Me.btnShortsColour.Name = "btnShortsColour"
        Me.btnShortsColour.Size = New System.Drawing.Size(15, 21)
        Me.btnShortsColour.TabIndex = 45
        '
        'picShortsColour
        '
        Me.picShortsColour.BackColor = System.Drawing.Color.Orange
        Me.picShortsColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picShortsColour.Location = New System.Drawing.Point(104, 128)
        Me.picShortsColour.Name = "picShortsColour"
        Me.picShortsColour.Size = New System.Drawing.Size(80, 24)
        Me.picShortsColour.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picShortsColour.TabIndex = 44
        Me.picShortsColour.TabStop = False
        '
        'btnShirtColour
        '
        Me.btnShirtColour.Image = CType(resources.GetObject("btnShirtColour.Image"), System.Drawing.Image)
        Me.btnShirtColour.Location = New System.Drawing.Point(168, 98)
        Me.btnShirtColour.Name = "btnShirtColour"
        Me.btnShirtColour.Size = New System.Drawing.Size(15, 21)
        Me.btnShirtColour.TabIndex = 43
        '
        'picShirtColour
        '
        Me.picShirtColour.BackColor = System.Drawing.Color.Orange
        Me.picShirtColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picShirtColour.Location = New System.Drawing.Point(104, 96)
        Me.picShirtColour.Name = "picShirtColour"
        Me.picShirtColour.Size = New System.Drawing.Size(80, 24)
        Me.picShirtColour.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picShirtColour.TabIndex = 42
        Me.picShirtColour.TabStop = False
        '
        'btnBoatColour
        '
        Me.btnBoatColour.Image = CType(resources.GetObject("btnBoatColour.Image"), System.Drawing.Image)
        Me.btnBoatColour.Location = New System.Drawing.Point(168, 34)
        Me.btnBoatColour.Name = "btnBoatColour"
        Me.btnBoatColour.Size = New System.Drawing.Size(15, 21)
        Me.btnBoatColour.TabIndex = 59
        '
        'picBoatColour
        '
        Me.picBoatColour.BackColor = System.Drawing.Color.Orange
        Me.picBoatColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picBoatColour.Location = New System.Drawing.Point(104, 32)
        Me.picBoatColour.Name = "picBoatColour"
        Me.picBoatColour.Size = New System.Drawing.Size(80, 24)
        Me.picBoatColour.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBoatColour.TabIndex = 58
        Me.picBoatColour.TabStop = False
        '
        'lblBoatColour
        '
        Me.lblBoatColour.Location = New System.Drawing.Point(32, 40)
        Me.lblBoatColour.Name = "lblBoatColour"
        Me.lblBoatColour.Size = New System.Drawing.Size(72, 16)
        Me.lblBoatColour.TabIndex = 57
        Me.lblBoatColour.Text = "Boat Color:"
        Me.lblBoatColour.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOarEmblem
        '
        Me.lblOarEmblem.Location = New System.Drawing.Point(32, 40)
        Me.lblOarEmblem.Name = "lblOarEmblem"
        Me.lblOarEmblem.Size = New System.Drawing.Size(72, 16)
        Me.lblOarEmblem.TabIndex = 61
        Me.lblOarEmblem.Text = "Oar Emblem:"
        Me.lblOarEmblem.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'pnlRower
        '
        Me.pnlRower.Controls.Add(Me.lblRower)
        Me.pnlRower.Controls.Add(Me.btnSkinColour)
        Me.pnlRower.Controls.Add(Me.btnShirtColour)
        Me.pnlRower.Controls.Add(Me.lblSkinColor)
        Me.pnlRower.Controls.Add(Me.lblShortsColor)
        Me.pnlRower.Controls.Add(Me.btnHairColour)
        Me.pnlRower.Controls.Add(Me.picSkinColour)
        Me.pnlRower.Controls.Add(Me.picShirtColour)
        Me.pnlRower.Controls.Add(Me.lblHairColor)
        Me.pnlRower.Controls.Add(Me.btnShortsColour)
        Me.pnlRower.Controls.Add(Me.picShortsColour)
        Me.pnlRower.Controls.Add(Me.lblShirtColor)
        Me.pnlRower.Controls.Add(Me.picHairColour)
        Me.pnlRower.Location = New System.Drawing.Point(8, 280)
        Me.pnlRower.Name = "pnlRower"
        Me.pnlRower.Size = New System.Drawing.Size(208, 168)
        Me.pnlRower.TabIndex = 63
        '
        'lblRower
        '
        Me.lblRower.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRower.Location = New System.Drawing.Point(8, 8)
        Me.lblRower.Name = "lblRower"
        Me.lblRower.Size = New System.Drawing.Size(80, 24)
        Me.lblRower.TabIndex = 46
        Me.lblRower.Text = "Rower"
        '
        'pnlBoat
        '
        Me.pnlBoat.Controls.Add(Me.lblBoat)
        Me.pnlBoat.Controls.Add(Me.lblBoatColour)
        Me.pnlBoat.Controls.Add(Me.btnBoatColour)
        Me.pnlBoat.Controls.Add(Me.picBoatColour)
        Me.pnlBoat.Location = New System.Drawing.Point(232, 280)
        Me.pnlBoat.Name = "pnlBoat"
        Me.pnlBoat.Size = New System.Drawing.Size(232, 64)
        Me.pnlBoat.TabIndex = 64
        '
        'lblBoat
        '
        Me.lblBoat.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBoat.Location = New System.Drawing.Point(8, 8)
        Me.lblBoat.Name = "lblBoat"
        Me.lblBoat.Size = New System.Drawing.Size(80, 24)
        Me.lblBoat.TabIndex = 47
        Me.lblBoat.Text = "Boat"
        '
        'pnlOar
        '
        Me.pnlOar.Controls.Add(Me.cmbOarList)
        Me.pnlOar.Controls.Add(Me.lblOar)
        Me.pnlOar.Controls.Add(Me.lblOarEmblem)
        Me.pnlOar.Location = New System.Drawing.Point(232, 360)
        Me.pnlOar.Name = "pnlOar"
        Me.pnlOar.Size = New System.Drawing.Size(256, 88)
        Me.pnlOar.TabIndex = 65
        '
        'cmbOarList
        '
        Me.cmbOarList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOarList.Location = New System.Drawing.Point(104, 40)
        Me.cmbOarList.Name = "cmbOarList"
        Me.cmbOarList.Size = New System.Drawing.Size(144, 21)
        Me.cmbOarList.Sorted = True
        Me.cmbOarList.TabIndex = 64
        '
        'lblOar
        '
        Me.lblOar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOar.Location = New System.Drawing.Point(8, 8)
        Me.lblOar.Name = "lblOar"
        Me.lblOar.Size = New System.Drawing.Size(80, 24)
        Me.lblOar.TabIndex = 48
        Me.lblOar.Text = "Oar"
        '
        'lblLoading
        '
        Me.lblLoading.BackColor = System.Drawing.Color.Transparent
        Me.lblLoading.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoading.ForeColor = System.Drawing.Color.Red
        Me.lblLoading.Location = New System.Drawing.Point(528, 276)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(104, 23)
        Me.lblLoading.TabIndex = 66
        Me.lblLoading.Text = "reloading..."
        Me.lblLoading.Visible = False
        '
        'frmRowerStudio
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(650, 471)
        Me.Controls.Add(Me.lblLoading)
        Me.Controls.Add(Me.pnlOar)
        Me.Controls.Add(Me.pnlBoat)
        Me.Controls.Add(Me.pnlRower)
        Me.Controls.Add(Me.lblRowerStudio)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRowerStudio"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Color Studio"
        Me.pnlRower.ResumeLayout(False)
        Me.pnlBoat.ResumeLayout(False)
        Me.pnlOar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
