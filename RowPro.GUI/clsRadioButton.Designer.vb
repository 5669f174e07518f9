Partial Class clsRadioButton
    Inherits System.Windows.Forms.RadioButton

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
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RadioButton As System.Windows.Forms.RadioButton

    'THE FOLLOWING PROCEDURE IS *REQUIRED* BY THE WINDOWS FORM DESIGNER
    'IT CAN BE MODIFIED USING THE FORM EDITOR.  DO NOT MODIFY IT 
    'USING THE CODE EDITOR.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.RadioButton = New System.Windows.Forms.RadioButton
        Me.RadioButton.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton.Location = New System.Drawing.Point(17, 17)
        Me.RadioButton.Name = "RadioButton"
        Me.RadioButton.TabIndex = 0

    End Sub

End Class
