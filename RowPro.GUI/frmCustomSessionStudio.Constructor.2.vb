' Adds a pace entry box to the designer-built form and frees the designer's components on
' disposal. The constructor runs the designer setup first, then builds the pace box in code and
' places it on the first tab page.
Imports System.ComponentModel

Partial Public Class frmCustomSessionStudio
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel

#Region " Code "

    'Variables

    'Lookup
    Const Freestyle = 4
    ''' <summary>
    ''' These values and the interval values below share numbers (Classic and VariableInterval are
    ''' both 2), so keep each group for its own setting.
    ''' </summary>
    Const Modern = 3
    Const Classic = 2

    Const Continuous = 0
    Const FixedInterval = 1
    Const VariableInterval = 2

    'Classic Controls

#End Region

#Region " Constructors "

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Set properties of the pace timer
        Me.PaceTimePicker = New ctlPaceBox
        ' The pace box accepts only values from 60 to 26999, shown as whole numbers.
        Me.PaceTimePicker.MaxTime = 26999
        Me.PaceTimePicker.MinTime = 60
        Me.PaceTimePicker.DecimalPlaces = 0
        Me.PaceTimePicker.Visible = False
        Me.PaceTimePicker.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.PaceTimePicker.Location = New System.Drawing.Point(420, 422)
        Me.PaceTimePicker.Name = "PaceTimePicker"
        Me.PaceTimePicker.Size = New System.Drawing.Size(56, 21)
        Me.PaceTimePicker.Tag = "Pac0"
        ' Raises the inner text display 2 pixels within the box.
        Me.PaceTimePicker.txtDisplay.Top -= 2
        ' This has to follow InitializeComponent, which creates TabPage1.
        Me.TabPage1.Controls.Add(Me.PaceTimePicker)

    End Sub

#End Region

#Region " Methods "

    'Clean up any resources being used.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose; the base cleanup always runs.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
