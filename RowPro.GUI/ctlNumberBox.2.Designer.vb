Partial Class ctlNumberBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Me.txtNumber = New System.Windows.Forms.TextBox
        Me.tipNumberBox = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'txtNumber
        '
        Me.txtNumber.AutoSize = False
        Me.txtNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumber.Location = New System.Drawing.Point(0, 0)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.Size = New System.Drawing.Size(32, 20)
        Me.txtNumber.TabIndex = 58
        Me.txtNumber.Text = ""
        Me.txtNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNumber.WordWrap = False
        '
        'ctlNumberBox
        '
        Me.Controls.Add(Me.txtNumber)
        Me.Name = "ctlNumberBox"
        Me.Size = New System.Drawing.Size(32, 24)
        Me.ResumeLayout(False)

    End Sub

End Class
