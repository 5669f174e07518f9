''' <summary>
''' Class to overcome the inbuilt problem of textbox control
''' preventing the user from writing into the margins of the
''' textbox.
''' </summary>
''' <remarks>
''' Derived from System.Windows.Forms.NativeWindow to override
''' the WndProc(...) function in order to capture the windows
''' messages.
'''
''' Note: Right to Left documents handled correctly.
''' Note: Can be used with either TextBox or ComboBox.
''' </remarks>
Public Class TextBoxMarginCustomise
    Inherits System.Windows.Forms.NativeWindow

#Region ""
    'Some win32 constants
    Const EC_LEFTMARGIN As Integer = &H1
    Const EC_RIGHTMARGIN As Integer = &H2
    ''' <summary>
    ''' Besides being a flag value, &amp;HFFFF also serves as the mask for the low word of a packed
    ''' margin pair.
    ''' </summary>
    Const EC_USEFONTINFO As Integer = &HFFFF

    ''' <summary>
    ''' Both messages pack the left margin in the low word and the right margin in the high word.
    ''' </summary>
    Const EM_SETMARGINS As Integer = &HD3
    Const EM_GETMARGINS As Integer = &HD4

    Const WM_PAINT As Integer = &HF
    Const WM_SETFOCUS As Integer = &H7
    Const WM_KILLFOCUS As Integer = &H8
    Const WM_SETFONT As Integer = &H30
    Const WM_MOUSEMOVE As Integer = &H200
    Const WM_LBUTTONDOWN As Integer = &H201
    Const WM_RBUTTONDOWN As Integer = &H204
    Const WM_MBUTTONDOWN As Integer = &H207
    Const WM_LBUTTONUP As Integer = &H202
    Const WM_RBUTTONUP As Integer = &H205
    Const WM_MBUTTONUP As Integer = &H208
    Const WM_LBUTTONDBLCLK As Integer = &H203
    Const WM_RBUTTONDBLCLK As Integer = &H206
    Const WM_MBUTTONDBLCLK As Integer = &H209
    Const WM_KEYDOWN As Integer = &H100
    Const WM_KEYUP As Integer = &H101
    Const WM_CHAR As Integer = &H102

    Const GWL_EXSTYLE = -20
    Const WS_EX_RIGHT = &H1000
    Const WS_EX_LEFT = &H0
    Const WS_EX_RTLREADING = &H2000
    Const WS_EX_LTRREADING = &H0
    Const WS_EX_LEFTSCROLLBAR = &H4000
    Const WS_EX_RIGHTSCROLLBAR = &H0

    'Win32 function declarations
    Private Declare Auto Function SendMessage Lib "user32" ( _
           ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Private Declare Auto Function FindWindowEx Lib "user32" ( _
           ByVal hwndParent As IntPtr, ByVal hwndChildAfter As IntPtr, ByVal lpszClass As String, ByVal lpszWindow As String) As IntPtr

    ' The user32.dll calls GetWindowLong, GetDC, ReleaseDC and GetClientRect are answered by the
    ' User32 stand-in module.
    Private Declare Function GetWindowRect Lib "user32" (ByVal hwnd As IntPtr, ByRef rc As RECT) As Integer

    ''' <summary>
    ''' Right alignment, right-to-left reading or a left scroll bar each count as right-to-left. So
    ''' a right-aligned left-to-right box also swaps its near and far sides.
    ''' </summary>
    Private Shared Function IsRightToLeft(ByVal theHandle As IntPtr) As Boolean
        Dim retval As Boolean    'the boolean return value
        Dim val As Integer       'value of the window extended style
        val = GetWindowLong(theHandle, GWL_EXSTYLE)
        retval = (val And WS_EX_RIGHT) = WS_EX_RIGHT Or (val And WS_EX_RTLREADING) = WS_EX_RTLREADING Or (val And WS_EX_LEFTSCROLLBAR) = WS_EX_LEFTSCROLLBAR
        Return retval
    End Function

    ''' <summary>
    ''' For a combo box the margin is read from its EDIT child window, not from the combo box
    ''' itself.
    ''' </summary>
    Public Shared Function FarMargin(ByVal ctl As System.Windows.Forms.Control) As Integer
        Dim retval As Integer
        Dim handle As IntPtr
        handle = ctl.Handle
        If TypeOf (ctl) Is ComboBox Then
            handle = ComboEdithWnd(handle)
        End If
        retval = TextBoxMarginCustomise.FarMargin(handle)
        Return retval
    End Function

    Private Shared Function FarMargin(ByVal theHandle As IntPtr) As Integer
        Dim retval As Integer
        retval = SendMessage(theHandle, EM_GETMARGINS, 0, 0)
        If TextBoxMarginCustomise.IsRightToLeft(theHandle) Then
            retval = retval And EC_USEFONTINFO
        Else
            ' "/" is floating division, and the result is rounded back into an Integer. For
            ' example, left 5 and right 10 pack as 655365, and 655365/65536 gives 10.
            retval = retval / 65536
        End If
        Return retval
    End Function

    ''' <summary>
    ''' Sets the far margin of the text box.
    ''' Note: The far margin is defined as the right side for LtoR
    ''' documents and as the left side for RtoL documents.
    ''' </summary>
    ''' <param name="ctl">The text box or combo box</param>
    ''' <param name="margin">The margin width in pixels</param>
    Public Shared Sub FarMargin(ByVal ctl As System.Windows.Forms.Control, ByVal margin As Integer)
        Dim handle As IntPtr
        handle = ctl.Handle
        If TypeOf (ctl) Is ComboBox Then
            handle = ComboEdithWnd(handle)
        End If
        TextBoxMarginCustomise.FarMargin(handle, margin)
    End Sub

    Private Shared Sub FarMargin(ByVal theHandle As IntPtr, ByVal margin As Integer)
        ' The far side is the right margin for left-to-right text and the left margin for
        ' right-to-left text.
        Dim side As Integer = CInt(IIf(TextBoxMarginCustomise.IsRightToLeft(theHandle), EC_LEFTMARGIN, EC_RIGHTMARGIN))
        If side = EC_LEFTMARGIN Then
            ' A left margin goes in the low word, and a right margin is shifted into the high word
            ' (26 becomes 1703936). Only the side named by the flag is changed.
            margin = margin And EC_USEFONTINFO
        Else
            margin = margin * 65536
        End If
        SendMessage(theHandle, EM_SETMARGINS, side, margin)
    End Sub

    ''' <summary>
    ''' Gets the near margin value of the text box.
    '''
    ''' Note: The near margin is defined as the left side for LtoR
    ''' documents and as the right side for RtoL documents.
    ''' </summary>
    ''' <param name="ctl">The text box or combo box</param>
    ''' <returns>The margin width in pixels</returns>
    Public Shared Function NearMargin(ByVal ctl As System.Windows.Forms.Control) As Integer
        Dim retval As Integer
        Dim handle As IntPtr
        handle = ctl.Handle
        If TypeOf (ctl) Is ComboBox Then
            handle = ComboEdithWnd(handle)
        End If
        retval = TextBoxMarginCustomise.NearMargin(handle)
        Return retval
    End Function

    Private Shared Function NearMargin(ByVal theHandle As IntPtr) As Integer
        Dim retval As Integer
        retval = SendMessage(theHandle, EM_GETMARGINS, 0, 0)
        If TextBoxMarginCustomise.IsRightToLeft(theHandle) Then
            retval = retval / 65536
        Else
            retval = retval And EC_USEFONTINFO
        End If
        Return retval
    End Function

    ''' <summary>
    ''' Sets the near margin of the text box.
    ''' Note: The near margin is defined as the left side for LtoR
    ''' documents and as the right side for RtoL documents.
    ''' </summary>
    ''' <param name="ctl">The text box or combo box</param>
    ''' <param name="margin">The margin width in pixels</param>
    Public Shared Sub NearMargin(ByVal ctl As System.Windows.Forms.Control, ByVal margin As Integer)
        Dim handle As IntPtr
        handle = ctl.Handle
        If TypeOf (ctl) Is ComboBox Then
            handle = ComboEdithWnd(handle)
        End If
        TextBoxMarginCustomise.NearMargin(handle, margin)
    End Sub

    Private Shared Sub NearMargin(ByVal theHandle As IntPtr, ByVal margin As Integer)
        ' The near side is the left margin for left-to-right text and the right margin for
        ' right-to-left text.
        Dim side As Integer = CInt(IIf(TextBoxMarginCustomise.IsRightToLeft(theHandle), EC_RIGHTMARGIN, EC_LEFTMARGIN))
        If side = EC_LEFTMARGIN Then
            margin = margin And EC_USEFONTINFO
        Else
            margin = margin * 65536
        End If
        SendMessage(theHandle, EM_SETMARGINS, side, margin)
    End Sub

    ''' <summary>
    ''' Returns the first child window of class EDIT, or IntPtr.Zero if there is none. A
    ''' DropDownList combo box has no such child.
    ''' </summary>
    Public Shared Function ComboEdithWnd(ByVal theHandle As IntPtr) As IntPtr
        Dim result As IntPtr
        result = FindWindowEx(theHandle, IntPtr.Zero, "EDIT", Nothing)
        Return result
    End Function

    Private m_image As Image
    Private m_control As System.Windows.Forms.Control = Nothing
    Private m_customPainter As ITextBoxMarginCustomisePainter = Nothing
    ''' <summary>
    ''' Caches the painter's width so that RePaint draws over exactly the width that was reserved.
    ''' </summary>
    Private customWidth As Integer = 0

    Private Structure RECT
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
    End Structure


#End Region

    ''' <summary>
    ''' A NativeWindow holds one handle at a time, so any earlier attachment is released first.
    ''' Reading comboBox.Handle creates the window if it does not exist yet.
    ''' </summary>
    Public Sub Attach(ByVal comboBox As ComboBox)
        If Not Handle.Equals(IntPtr.Zero) Then ReleaseHandle()
        Dim theHandle As IntPtr
        theHandle = TextBoxMarginCustomise.ComboEdithWnd(comboBox.Handle)
        AssignHandle(theHandle)
        ' setMargin does nothing while no handle is assigned. An Image, Control or CustomPainter
        ' set earlier only takes effect here.
        Me.setMargin()
    End Sub

    Public Sub Attach(ByVal textBox As TextBox)
        If Not Handle.Equals(IntPtr.Zero) Then ReleaseHandle()
        AssignHandle(textBox.Handle)
        Me.setMargin()
    End Sub

    Public Property Image() As Image
        Get
            Return m_image
        End Get
        Set(ByVal Value As Image)
            m_image = Value
            Me.setMargin()
        End Set
    End Property

    Public Property Control() As Control
        Get
            Return m_control
        End Get
        Set(ByVal Value As Control)
            m_control = Value
            Me.setMargin()
        End Set
    End Property

    Public Property CustomPainter() As ITextBoxMarginCustomisePainter
        Get
            Return m_customPainter
        End Get
        Set(ByVal Value As ITextBoxMarginCustomisePainter)
            m_customPainter = Value
            Me.setMargin()
        End Set
    End Property

    ''' <summary>
    ''' Only one source is used, in this order: hosted control, then image, then custom painter. A
    ''' control or image reserves its width plus 10, so a 16-pixel image reserves 26.
    ''' </summary>
    Private Sub setMargin()
        If Not Handle.Equals(IntPtr.Zero) Then
            If m_control IsNot Nothing Then
                TextBoxMarginCustomise.NearMargin(Handle, m_control.Width + 10)
                moveControl()
            ElseIf Not IsNothing(m_image) Then
                TextBoxMarginCustomise.NearMargin(Handle, m_image.Width + 10)
            ElseIf Not m_customPainter Is Nothing Then
                customWidth = m_customPainter.GetMarginWidth()
                TextBoxMarginCustomise.NearMargin(Handle, customWidth)
            End If
        End If
    End Sub

    Private Sub moveControl()
        If Not m_control Is Nothing Then
            Dim oldLocation As Point
            oldLocation = m_control.Location
            Dim newLocation As Point
            Dim rc As RECT
            rc = New RECT()
            GetWindowRect(Handle, rc)
            ' Places the control 2 pixels in from the near edge and centres it vertically in
            ' screen coordinates. For example, a window with top 100 and bottom 122 and a control
            ' of height 16 gives y = 103.
            newLocation = New Point(rc.left + 2, rc.top + (rc.bottom - rc.top - m_control.Height) / 2)
            If IsRightToLeft(Handle) Then
                newLocation.X = rc.right - m_control.Width - 2
            End If
            ' The control's Parent must be set, because the point is converted into the parent's
            ' client coordinates.
            newLocation = m_control.Parent.PointToClient(newLocation)
            ' This runs on every WM_PAINT. Moving and reordering only on a real change avoids
            ' redundant relayout.
            If Not oldLocation.Equals(newLocation) Then
                m_control.Location = newLocation
                m_control.BringToFront()
            End If
        End If
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base handler runs first so the margin drawing happens after the box's own painting,
        ' which would otherwise cover it.
        MyBase.WndProc(m)

        ' Without a hosted control the margin is painted here, so
        ' repaint it after every message that may redraw the text box.
        If m_control Is Nothing Then
            Select Case m.Msg
                ' A font change can reset the edit margins, so the reserved width is applied
                ' again.
                Case WM_SETFONT
                    setMargin()
                Case WM_PAINT
                    Me.RePaint()
                Case WM_SETFOCUS, WM_KILLFOCUS
                    Me.RePaint()
                Case WM_LBUTTONDOWN, WM_RBUTTONDOWN, WM_MBUTTONDOWN, _
                     WM_LBUTTONUP, WM_RBUTTONUP, WM_MBUTTONUP, _
                     WM_LBUTTONDBLCLK, WM_RBUTTONDBLCLK, WM_MBUTTONDBLCLK
                    Me.RePaint()
                Case WM_KEYDOWN, WM_KEYUP, WM_CHAR
                    Me.RePaint()
                Case WM_MOUSEMOVE
                    ' A non-zero WParam means a mouse button or modifier key is held, as in drag
                    ' selection. Plain hovering causes no repaint.
                    If Not m.WParam.Equals(IntPtr.Zero) Then
                        Me.RePaint()
                    End If
            End Select
        Else
            Select Case m.Msg
                Case WM_PAINT
                    ' A hosted control draws itself, so it only needs to follow the box when the
                    ' box is painted.
                    moveControl()
            End Select
        End If
    End Sub

    Private Sub RePaint()
        'Return if image not defined.
        If m_image Is Nothing And m_customPainter Is Nothing Then
            Return
        End If

        Dim g As Graphics
        Dim myHdc As IntPtr
        Dim rc As TextBoxMarginCustomise.RECT

        rc = New TextBoxMarginCustomise.RECT()
        GetClientRect(Handle, rc)
        Dim isRtoL As Boolean = TextBoxMarginCustomise.IsRightToLeft(Handle)
        Dim hwnd As IntPtr = Me.Handle
        ' Each GetDC is paired with a ReleaseDC. The Graphics is disposed before the DC is
        ' released.
        myHdc = GetDC(hwnd)
        g = Graphics.FromHdc(myHdc)

        ' Draw the image
        If m_image IsNot Nothing Then
            Dim height As Integer = m_image.Height
            ' Drawing at x = 2 inside a width+10 margin leaves an 8-pixel gap before the text. For
            ' example, a 16-pixel image sits in a 26-pixel margin.
            Dim pt As New Point(0, rc.top + (rc.bottom - rc.top - height) / 2)
            If isRtoL Then
                pt.X = rc.right - m_image.Width - 2
            Else
                pt.X = 2
            End If
            g.DrawImage(m_image, pt.X, pt.Y)
        Else
            ' The painter always gets a rectangle starting at x = 0 with the full client height.
            ' It receives isRtoL so it can place its drawing itself.
            Dim rec As New Rectangle(New Point(0, 0), New Size(customWidth, rc.bottom - rc.top))
            m_customPainter.Draw(g, rec, isRtoL)
        End If

        g.Dispose()
        ReleaseDC(hwnd, myHdc)
    End Sub

End Class
