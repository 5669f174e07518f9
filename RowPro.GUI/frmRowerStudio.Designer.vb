<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRowerStudio
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblHairColor As System.Windows.Forms.Label
    Friend WithEvents lblShirtColor As System.Windows.Forms.Label
    Friend WithEvents lblShortsColor As System.Windows.Forms.Label
    Friend WithEvents lblSkinColor As System.Windows.Forms.Label
    Friend WithEvents tipRowerStudio As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblRowerStudio As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRowerStudio))
        Me.tipRowerStudio = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblShirtColor = New System.Windows.Forms.Label
        Me.lblRowerStudio = New System.Windows.Forms.Label
        Me.lblHairColor = New System.Windows.Forms.Label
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
        Me.comOarList = New System.Windows.Forms.ComboBox
        Me.lblLoading = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlThemeName = New System.Windows.Forms.Panel
        Me.lblThemeName = New System.Windows.Forms.Label
        Me.txtThemeName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.picHairColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSkinColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picShortsColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picShirtColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBoatColour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRower.SuspendLayout()
        Me.pnlBoat.SuspendLayout()
        Me.pnlThemeName.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblShirtColor
        '
        resources.ApplyResources(Me.lblShirtColor, "lblShirtColor")
        Me.lblShirtColor.Name = "lblShirtColor"
        '
        'lblRowerStudio
        '
        resources.ApplyResources(Me.lblRowerStudio, "lblRowerStudio")
        Me.lblRowerStudio.Name = "lblRowerStudio"
        '
        'lblHairColor
        '
        resources.ApplyResources(Me.lblHairColor, "lblHairColor")
        Me.lblHairColor.Name = "lblHairColor"
        '
        'picHairColour
        '
        Me.picHairColour.BackColor = System.Drawing.Color.Orange
        Me.picHairColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.picHairColour, "picHairColour")
        Me.picHairColour.Name = "picHairColour"
        Me.picHairColour.TabStop = False
        '
        'lblSkinColor
        '
        resources.ApplyResources(Me.lblSkinColor, "lblSkinColor")
        Me.lblSkinColor.Name = "lblSkinColor"
        '
        'lblShortsColor
        '
        resources.ApplyResources(Me.lblShortsColor, "lblShortsColor")
        Me.lblShortsColor.Name = "lblShortsColor"
        '
        'btnHairColour
        '
        resources.ApplyResources(Me.btnHairColour, "btnHairColour")
        Me.btnHairColour.Name = "btnHairColour"
        '
        'btnSkinColour
        '
        resources.ApplyResources(Me.btnSkinColour, "btnSkinColour")
        Me.btnSkinColour.Name = "btnSkinColour"
        '
        'picSkinColour
        '
        Me.picSkinColour.BackColor = System.Drawing.Color.Orange
        Me.picSkinColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.picSkinColour, "picSkinColour")
        Me.picSkinColour.Name = "picSkinColour"
        Me.picSkinColour.TabStop = False
        '
        'btnShortsColour
        '
        resources.ApplyResources(Me.btnShortsColour, "btnShortsColour")
        Me.btnShortsColour.Name = "btnShortsColour"
        '
        'picShortsColour
        '
        Me.picShortsColour.BackColor = System.Drawing.Color.Orange
        Me.picShortsColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.picShortsColour, "picShortsColour")
        Me.picShortsColour.Name = "picShortsColour"
        Me.picShortsColour.TabStop = False
        '
        'btnShirtColour
        '
        resources.ApplyResources(Me.btnShirtColour, "btnShirtColour")
        Me.btnShirtColour.Name = "btnShirtColour"
        '
        'picShirtColour
        '
        Me.picShirtColour.BackColor = System.Drawing.Color.Orange
        Me.picShirtColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.picShirtColour, "picShirtColour")
        Me.picShirtColour.Name = "picShirtColour"
        Me.picShirtColour.TabStop = False
        '
        'btnBoatColour
        '
        resources.ApplyResources(Me.btnBoatColour, "btnBoatColour")
        Me.btnBoatColour.Name = "btnBoatColour"
        '
        'picBoatColour
        '
        Me.picBoatColour.BackColor = System.Drawing.Color.Orange
        Me.picBoatColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.picBoatColour, "picBoatColour")
        Me.picBoatColour.Name = "picBoatColour"
        Me.picBoatColour.TabStop = False
        '
        'lblBoatColour
        '
        resources.ApplyResources(Me.lblBoatColour, "lblBoatColour")
        Me.lblBoatColour.Name = "lblBoatColour"
        '
        'lblOarEmblem
        '
        resources.ApplyResources(Me.lblOarEmblem, "lblOarEmblem")
        Me.lblOarEmblem.Name = "lblOarEmblem"
        '
        'pnlRower
        '
        Me.pnlRower.Controls.Add(Me.btnSkinColour)
        Me.pnlRower.Controls.Add(Me.btnShirtColour)
        Me.pnlRower.Controls.Add(Me.btnShortsColour)
        Me.pnlRower.Controls.Add(Me.btnHairColour)
        Me.pnlRower.Controls.Add(Me.picSkinColour)
        Me.pnlRower.Controls.Add(Me.picShirtColour)
        Me.pnlRower.Controls.Add(Me.picShortsColour)
        Me.pnlRower.Controls.Add(Me.picHairColour)
        Me.pnlRower.Controls.Add(Me.lblRower)
        Me.pnlRower.Controls.Add(Me.lblSkinColor)
        Me.pnlRower.Controls.Add(Me.lblShortsColor)
        Me.pnlRower.Controls.Add(Me.lblHairColor)
        Me.pnlRower.Controls.Add(Me.lblShirtColor)
        resources.ApplyResources(Me.pnlRower, "pnlRower")
        Me.pnlRower.Name = "pnlRower"
        '
        'lblRower
        '
        resources.ApplyResources(Me.lblRower, "lblRower")
        Me.lblRower.Name = "lblRower"
        '
        'pnlBoat
        '
        Me.pnlBoat.Controls.Add(Me.comOarList)
        Me.pnlBoat.Controls.Add(Me.lblOarEmblem)
        Me.pnlBoat.Controls.Add(Me.btnBoatColour)
        Me.pnlBoat.Controls.Add(Me.picBoatColour)
        Me.pnlBoat.Controls.Add(Me.lblBoat)
        Me.pnlBoat.Controls.Add(Me.lblBoatColour)
        resources.ApplyResources(Me.pnlBoat, "pnlBoat")
        Me.pnlBoat.Name = "pnlBoat"
        '
        'lblBoat
        '
        resources.ApplyResources(Me.lblBoat, "lblBoat")
        Me.lblBoat.Name = "lblBoat"
        '
        'comOarList
        '
        Me.comOarList.FormattingEnabled = True
        resources.ApplyResources(Me.comOarList, "comOarList")
        Me.comOarList.Name = "comOarList"
        '
        'lblLoading
        '
        Me.lblLoading.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLoading, "lblLoading")
        Me.lblLoading.ForeColor = System.Drawing.Color.Red
        Me.lblLoading.Name = "lblLoading"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pnlThemeName
        '
        Me.pnlThemeName.Controls.Add(Me.txtThemeName)
        Me.pnlThemeName.Controls.Add(Me.lblThemeName)
        Me.pnlThemeName.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.pnlThemeName, "pnlThemeName")
        Me.pnlThemeName.Name = "pnlThemeName"
        '
        'lblThemeName
        '
        resources.ApplyResources(Me.lblThemeName, "lblThemeName")
        Me.lblThemeName.Name = "lblThemeName"
        '
        'txtThemeName
        '
        resources.ApplyResources(Me.txtThemeName, "txtThemeName")
        Me.txtThemeName.Name = "txtThemeName"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'frmRowerStudio
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.pnlBoat)
        Me.Controls.Add(Me.pnlThemeName)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblLoading)
        Me.Controls.Add(Me.pnlRower)
        Me.Controls.Add(Me.lblRowerStudio)
        Me.Name = "frmRowerStudio"
        CType(Me.picHairColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSkinColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picShortsColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picShirtColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBoatColour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRower.ResumeLayout(False)
        Me.pnlBoat.ResumeLayout(False)
        Me.pnlThemeName.ResumeLayout(False)
        Me.pnlThemeName.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picHairColour As System.Windows.Forms.PictureBox
    Friend WithEvents btnHairColour As System.Windows.Forms.Button
    Friend WithEvents btnSkinColour As System.Windows.Forms.Button
    Friend WithEvents picSkinColour As System.Windows.Forms.PictureBox
    Friend WithEvents btnShortsColour As System.Windows.Forms.Button
    Friend WithEvents picShortsColour As System.Windows.Forms.PictureBox
    Friend WithEvents btnShirtColour As System.Windows.Forms.Button
    Friend WithEvents picShirtColour As System.Windows.Forms.PictureBox
    Friend WithEvents btnBoatColour As System.Windows.Forms.Button
    Friend WithEvents picBoatColour As System.Windows.Forms.PictureBox
    Friend WithEvents lblBoatColour As System.Windows.Forms.Label
    Friend WithEvents lblOarEmblem As System.Windows.Forms.Label
    Friend WithEvents pnlRower As System.Windows.Forms.Panel
    Friend WithEvents lblRower As System.Windows.Forms.Label
    Friend WithEvents pnlBoat As System.Windows.Forms.Panel
    Friend WithEvents lblBoat As System.Windows.Forms.Label
    Friend WithEvents lblLoading As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlThemeName As System.Windows.Forms.Panel
    Friend WithEvents lblThemeName As System.Windows.Forms.Label
    Friend WithEvents txtThemeName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comOarList As System.Windows.Forms.ComboBox
End Class
