Partial Public Class ctlTimePicker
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
        Me.comDropDown = New System.Windows.Forms.ComboBox
        Me.txtDisplay = New System.Windows.Forms.TextBox
        Me.tipTime = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'comDropDown
        '
        Me.comDropDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comDropDown.ForeColor = System.Drawing.SystemColors.WindowText
        Me.comDropDown.ItemHeight = 20
        Me.comDropDown.Location = New System.Drawing.Point(0, 0)
        Me.comDropDown.Name = "comDropDown"
        Me.comDropDown.Size = New System.Drawing.Size(86, 28)
        Me.comDropDown.TabIndex = 31
        Me.comDropDown.TabStop = False
        '
        'txtDisplay
        '
        Me.txtDisplay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplay.Location = New System.Drawing.Point(2, 3)
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.Size = New System.Drawing.Size(54, 21)
        Me.txtDisplay.TabIndex = 32
        Me.txtDisplay.Text = ""
        Me.txtDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ctlTimePicker
        '
        Me.Controls.Add(Me.txtDisplay)
        Me.Controls.Add(Me.comDropDown)
        Me.Name = "ctlTimePicker"
        Me.Size = New System.Drawing.Size(86, 28)
        Me.ResumeLayout(False)

    End Sub

End Class
