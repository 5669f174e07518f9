Partial Public Class clsRadioButton
    Inherits System.Windows.Forms.RadioButton

#Region " Windows Form Designer generated code "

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
        Me.RadioButton = New System.Windows.Forms.RadioButton
        Me.RadioButton.Appearance = System.Windows.Forms.Appearance.Button
        '
        'RadioButton
        '
        Me.RadioButton.Location = New System.Drawing.Point(17, 17)
        Me.RadioButton.Name = "RadioButton"
        Me.RadioButton.TabIndex = 0

    End Sub

#End Region

End Class
