Partial Class frmColourList
    Inherits System.Windows.Forms.Form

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnMoreColours = New System.Windows.Forms.Button
        Me.dlgColorDialog = New System.Windows.Forms.ColorDialog
        Me.SuspendLayout()
        '
        'btnMoreColours
        '
        Me.btnMoreColours.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoreColours.Location = New System.Drawing.Point(5, 45)
        Me.btnMoreColours.Name = "btnMoreColours"
        Me.btnMoreColours.Size = New System.Drawing.Size(160, 20)
        Me.btnMoreColours.TabIndex = 0
        Me.btnMoreColours.Text = "More Colors..."
        '
        'dlgColorDialog
        '
        Me.dlgColorDialog.FullOpen = True
        '
        'frmColourList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(168, 70)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnMoreColours})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmColourList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
