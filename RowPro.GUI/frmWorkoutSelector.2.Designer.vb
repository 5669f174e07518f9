<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWorkoutSelector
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

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmWorkoutSelector))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.LsvSession = New System.Windows.Forms.ListView
        Me.Column1 = New System.Windows.Forms.ColumnHeader
        Me.Column2 = New System.Windows.Forms.ColumnHeader
        Me.Column3 = New System.Windows.Forms.ColumnHeader
        Me.Column4 = New System.Windows.Forms.ColumnHeader
        Me.Column5 = New System.Windows.Forms.ColumnHeader
        Me.Column6 = New System.Windows.Forms.ColumnHeader
        Me.btnTrainingPlan = New System.Windows.Forms.RadioButton
        Me.btnSetPiece = New System.Windows.Forms.RadioButton
        Me.btnCustom = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(448, 296)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 24)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "Close"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(448, 264)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(96, 24)
        Me.btnOK.TabIndex = 22
        Me.btnOK.Text = "OK"
        '
        'LsvSession
        '
        Me.LsvSession.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        Me.LsvSession.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LsvSession.FullRowSelect = True
        Me.LsvSession.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LsvSession.HideSelection = False
        Me.LsvSession.Location = New System.Drawing.Point(128, 16)
        Me.LsvSession.MultiSelect = False
        Me.LsvSession.Name = "LsvSession"
        Me.LsvSession.Size = New System.Drawing.Size(416, 232)
        Me.LsvSession.TabIndex = 25
        Me.LsvSession.View = System.Windows.Forms.View.Details
        '
        'Column1
        '
        Me.Column1.Text = "Name"
        Me.Column1.Width = 252
        '
        'Column2
        '
        Me.Column2.Text = "Owner"
        Me.Column2.Width = 126
        '
        'Column3
        '
        Me.Column3.Text = ""
        Me.Column3.Width = 0
        '
        'Column4
        '
        Me.Column4.Text = ""
        Me.Column4.Width = 0
        '
        'Column5
        '
        Me.Column5.Text = ""
        Me.Column5.Width = 0
        '
        'Column6
        '
        Me.Column6.Text = ""
        Me.Column6.Width = 0
        '
        'btnTrainingPlan
        '
        Me.btnTrainingPlan.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnTrainingPlan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTrainingPlan.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrainingPlan.Location = New System.Drawing.Point(16, 64)
        Me.btnTrainingPlan.Name = "btnTrainingPlan"
        Me.btnTrainingPlan.Size = New System.Drawing.Size(96, 40)
        Me.btnTrainingPlan.TabIndex = 27
        Me.btnTrainingPlan.Tag = "2"
        Me.btnTrainingPlan.Text = "Training"
        Me.btnTrainingPlan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSetPiece
        '
        Me.btnSetPiece.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnSetPiece.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSetPiece.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetPiece.Location = New System.Drawing.Point(16, 16)
        Me.btnSetPiece.Name = "btnSetPiece"
        Me.btnSetPiece.Size = New System.Drawing.Size(96, 40)
        Me.btnSetPiece.TabIndex = 26
        Me.btnSetPiece.Tag = "1"
        Me.btnSetPiece.Text = "Set Piece"
        Me.btnSetPiece.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCustom
        '
        Me.btnCustom.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnCustom.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCustom.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCustom.Location = New System.Drawing.Point(16, 112)
        Me.btnCustom.Name = "btnCustom"
        Me.btnCustom.Size = New System.Drawing.Size(96, 40)
        Me.btnCustom.TabIndex = 28
        Me.btnCustom.Tag = "3"
        Me.btnCustom.Text = "Custom"
        Me.btnCustom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmWorkoutSelector
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(562, 335)
        Me.Controls.Add(Me.btnTrainingPlan)
        Me.Controls.Add(Me.btnSetPiece)
        Me.Controls.Add(Me.btnCustom)
        Me.Controls.Add(Me.LsvSession)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWorkoutSelector"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select the Workout"
        Me.ResumeLayout(False)

    End Sub

End Class
