' Stand-in for the user32.dll functions that the GUI's TextBoxMarginCustomise calls to paint a
' picture in the margin of a text box, which can't be had here. It does their work with Mono's
' Windows Forms on the control behind the window handle: GetWindowLong gives the right-to-left
' bits of its extended style (set when the control is RightToLeft), GetClientRect its client
' rectangle, GetDC the device context of a Graphics on the window, which ReleaseDC gives back.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Module User32

    Private Const GWL_EXSTYLE As Integer = -20
    Private Const WS_EX_RIGHT As Integer = &H1000
    Private Const WS_EX_RTLREADING As Integer = &H2000
    Private Const WS_EX_LEFTSCROLLBAR As Integer = &H4000

    Private ReadOnly colDCs As New Dictionary(Of IntPtr, Graphics)

    Public Function GetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer) As Integer
        Dim objControl As Control = Control.FromHandle(hWnd)
        If objControl Is Nothing OrElse nIndex <> GWL_EXSTYLE OrElse objControl.RightToLeft <> RightToLeft.Yes Then Return 0
        Return WS_EX_RIGHT Or WS_EX_RTLREADING Or WS_EX_LEFTSCROLLBAR
    End Function

    ''' <summary>Fills the caller's RECT (four Integers: left, top, right, bottom) with the client rectangle.</summary>
    Public Function GetClientRect(Of T As Structure)(ByVal hWnd As IntPtr, ByRef lpRect As T) As Integer
        Dim objControl As Control = Control.FromHandle(hWnd)
        If objControl Is Nothing Then Return 0
        Dim rc As Rectangle = objControl.ClientRectangle
        Dim ptrRect As IntPtr = Marshal.AllocHGlobal(16)
        Marshal.Copy(New Integer() {rc.Left, rc.Top, rc.Right, rc.Bottom}, 0, ptrRect, 4)
        lpRect = CType(Marshal.PtrToStructure(ptrRect, GetType(T)), T)
        Marshal.FreeHGlobal(ptrRect)
        Return 1
    End Function

    Public Function GetDC(ByVal hWnd As IntPtr) As IntPtr
        Dim objControl As Control = Control.FromHandle(hWnd)
        If objControl Is Nothing Then Return IntPtr.Zero
        Dim objGraphics As Graphics = objControl.CreateGraphics()
        Dim hDC As IntPtr = objGraphics.GetHdc()
        colDCs(hDC) = objGraphics
        Return hDC
    End Function

    Public Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
        Dim objGraphics As Graphics = Nothing
        If Not colDCs.TryGetValue(hDC, objGraphics) Then Return 0
        colDCs.Remove(hDC)
        objGraphics.ReleaseHdc(hDC)
        objGraphics.Dispose()
        Return 1
    End Function

End Module
