' Gathers Win32 message, window-position and window-long constants with Declare statements for
' user32 and kernel32 functions, so other code can post messages, change a window's z-order, read
' window attributes, wait on kernel objects and flash a window. Declare statements in a class are
' implicitly Shared and the class keeps no state, so every member is used through the class name.
Option Strict Off
Option Explicit On 


Public Class clsAPI

    Public Const WM_DESTROY As Integer = &H2
    Public Const WM_QUIT As Integer = &H12
    Public Const SWP_NOMOVE As Integer = &H2
    Public Const SWP_NOSIZE As Integer = &H1
    ''' <summary>
    ''' Combined so SetWindowPos keeps the window's position and size and changes only its z-order,
    ''' for example together with HWND_TOPMOST or HWND_NOTOPMOST.
    ''' </summary>
    Public Const FLAGS As Integer = SWP_NOMOVE Or SWP_NOSIZE
    ''' <summary>
    ''' Passed as hWndInsertAfter to SetWindowPos in place of a real window handle.
    ''' </summary>
    Public Const HWND_TOPMOST As Integer = -1
    Public Const HWND_NOTOPMOST As Integer = -2
    Public Const SWP_NOACTIVATE As Integer = &H10
    Public Const SWP_SHOWWINDOW As Integer = &H40
    Public Const GWL_WNDPROC As Integer = (-4)
    Public Const GWL_HINSTANCE As Integer = (-6)
    Public Const GWL_HWNDPARENT As Integer = (-8)
    Public Const GWL_STYLE As Integer = (-16)
    Public Const GWL_EXSTYLE As Integer = (-20)
    Public Const GWL_USERDATA As Integer = (-21)
    Public Const GWL_ID As Integer = (-12)
    Public Const WM_CANCELMODE As Integer = &H1F
    Public Const WM_CLOSE As Integer = &H10
    Public Const WS_DISABLED As Integer = &H8000000
    ''' <summary>
    ''' The hex literal is typed Integer in Visual Basic, so it holds -1, which has the all-ones bit
    ''' pattern that WaitForSingleObject reads as no timeout.
    ''' </summary>
    Public Const INFINITE As Long = &HFFFFFFFF

    Public Const WM_USER As Integer = &H400

    Public Declare Auto Function PostMessage Lib "user32.dll" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Public Declare Auto Function GetLastError Lib "kernel32.dll" () As Integer

    ' hHandle is a Synchronisation object such as a Mutex
    ' or Process object, NOT a window handle. Returns -1 on failure. Call Err.LastDllError for details if -1.
    Public Declare Auto Function WaitForSingleObject Lib "kernel32.dll" (ByVal hHandle As Integer, ByVal dwMilliseconds As Integer) As Integer
    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' nIndex takes one of the GWL_ offsets above; with GWL_STYLE the result holds the style bits,
    ''' which can be tested against WS_DISABLED.
    ''' </summary>
    Public Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
    Public Declare Function IsWindow Lib "user32" (ByVal hwnd As Integer) As Integer

    ''' <summary>
    ''' Argument of FlashWindowEx; cbSize is the structure's size in bytes (20).
    ''' </summary>
    Public Structure FLASHWINFO
        Public cbSize As Integer
        Public hWnd As Integer
        Public dwFlags As Integer
        Public uCount As Integer
        Public dwTimeout As Integer
    End Structure
    ''' <summary>
    ''' The structure is passed ByRef so the function receives its address; the caller fills in
    ''' cbSize and hWnd before calling.
    ''' </summary>
    Public Declare Function FlashWindowEx Lib "user32" (ByRef pfwi As FLASHWINFO) As Integer

End Class
