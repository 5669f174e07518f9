Public Class uclCalButton

    ''' <summary>
    ''' Only the New(f) constructor sets this. SelectDay needs it, so cells must be built with
    ''' New(f) and given a frmDatePicker.
    ''' </summary>
    Dim objParentForm As frmDatePicker
    Dim blnSelected As Boolean
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Property Selected() As Boolean
        'Selects the day of the month
        Get
            Selected = blnSelected
        End Get
        Set(ByVal Value As Boolean)
            blnSelected = Value
        End Set
    End Property

    Private Sub lblDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDay.Click
        Call SelectDay(False)
    End Sub
    Private Sub lblDay_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDay.DoubleClick
        Call SelectDay(True)
    End Sub
    ''' <summary>
    ''' Colours are set before calling the form. Its loop skips this cell's Tag, so the highlight
    ''' stays. True also closes the dialog.
    ''' </summary>
    Public Sub SelectDay(ByVal blnClose As Boolean)
        'Set colours for selected day
        'Set background and foreground colours of current day
        lblDay.BackColor = Color.MediumBlue
        lblDay.ForeColor = Color.White
        objParentForm.ChangeDateSelected(Me.Tag, blnClose)
        blnSelected = True
    End Sub

    Public Sub New(ByRef f As Form)
        objParentForm = f
        InitializeComponent()
    End Sub

End Class
