Option Explicit On
Option Strict On

Public Class clsRadioButton

#Region " My Constructors"
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        Container.Add(Me)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
#End Region

#Region "Private Variables"
    ''' <summary>
    ''' Colour holds an ARGB integer and starts as opaque red.
    ''' </summary>
    Private intColour As Integer = System.Drawing.Color.Red.ToArgb
#End Region

#Region "Public Methods"
    Public Property Colour() As Integer
        Get
            Colour = intColour
        End Get
        Set(ByVal Value As Integer)
            intColour = Value
        End Set
    End Property
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Draws a filled square in Colour at x=4 with a gray outline one pixel larger. Its side is the
    ''' client height minus 9, so a 24-pixel button gives a 15x15 square.
    ''' </summary>
    Private Sub clsRadioButton_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim c As System.Drawing.Color
        Dim r As System.Drawing.Rectangle
        
        c = System.Drawing.Color.FromArgb(intColour)
        r = New System.Drawing.Rectangle(4, Me.ClientRectangle.Top + 4, Me.ClientRectangle.Height - 9, Me.ClientRectangle.Height - 9)
        Using p As New Pen(c), b As New SolidBrush(c)
            e.Graphics.DrawRectangle(p, r)
            e.Graphics.FillRectangle(b, r)
        End Using
        r.Inflate(1, 1)
        e.Graphics.DrawRectangle(System.Drawing.Pens.Gray, r)
        ControlPaint.DrawBorder(e.Graphics, e.ClipRectangle, System.Drawing.Color.FromName("Control"), Windows.Forms.ButtonBorderStyle.Solid)
    End Sub

    ''' <summary>
    ''' Checking this button hides its parent container, so the button must sit inside a parent.
    ''' </summary>
    Protected Overloads Overrides Sub OnCheckedChanged(ByVal e As System.EventArgs)
        MyBase.OnCheckedChanged(e)
        If Me.Checked Then
            Me.Parent.Hide()
        End If
    End Sub
#End Region

End Class
