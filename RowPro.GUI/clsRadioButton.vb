''' <summary>
''' A radio button that paints a colour swatch from Colour in place of the usual look, and hides its
''' parent container once checked.
''' </summary>
Public Class clsRadioButton

    ''' <summary>
    ''' ARGB value; Paint converts it with Color.FromArgb each time it draws.
    ''' </summary>
    Private intColour As Integer = &HFFFF0000

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' Runs InitializeComponent before the control joins Container.
        MyClass.New()

        Container.Add(Me)

    End Sub

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

#Region " Public Class Properties "
    Public Property Colour() As Integer
        Get
            Return intColour
        End Get

        Set(ByVal Value As Integer)
            intColour = Value
        End Set
    End Property

#End Region

#Region " Private Class Methods "
    Private Sub clsRadioButton_Paint(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' Get the size of one 3D border.
        Dim objColour As Color = Drawing.Color.FromArgb(intColour)
        ' Side is client height minus 9, e.g. a 24-pixel-high button gives a 15x15 square at (4,
        ' top + 4).
        Dim objRect As New Rectangle(4, Me.ClientRectangle.Top + 4, Me.ClientRectangle.Height - 9, Me.ClientRectangle.Height - 9)

        Using objPen As New Pen(objColour)
            e.Graphics.DrawRectangle(objPen, objRect)
        End Using

        ' Fill the body so the user can see it changed
        Using objBrush As New SolidBrush(objColour)
            e.Graphics.FillRectangle(objBrush, objRect)
        End Using

        ' One pixel larger on each side, so the gray outline sits just outside the colour.
        objRect.Inflate(1, 1)
        e.Graphics.DrawRectangle(System.Drawing.Pens.Gray, objRect)

        ' Draw a raised border.
        ControlPaint.DrawBorder(e.Graphics, e.ClipRectangle, _
            Color.FromName("Control"), ButtonBorderStyle.Solid)
    End Sub
#End Region

#Region " Protected Class Methods "
    Protected Overrides Sub OnCheckedChanged(ByVal e As System.EventArgs)
        MyBase.OnCheckedChanged(e)

        ' Only checking hides Parent, which must be set; unchecking does not show it again.
        If Checked Then Me.Parent.Hide()
    End Sub
#End Region

End Class
