' A user control that edits a time span as fixed-width two-digit parts in a text box, either
' "mm:ss.hh" or "hh:mm:ss.hh", with a spin control beside it. Keyboard, mouse and spin events
' first move the selection onto one two-digit part, and digit keys, arrow keys and the spinner
' then rewrite only that part through InsertIntoTimeStr. The text itself is the only store of the
' value: GetSecondCount parses it into seconds and SetDisplayFromSeconds formats seconds back.
' miSelOffSet, mbDisplayHrs and the text length must stay in step, which DisplayHours maintains.
' MinSeconds and MaxSeconds are enforced by clamping on leave and after each spin.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design
Imports System.Drawing
Imports System.Windows.Forms

Public Class TimePicker

    Public Sub New()
        MyBase.New()


        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Field initializers have already run here, so mbDisplayHrs is False and the short form is
        ' used, matching the initial miSelOffSet of 3.
        If (mbDisplayHrs = True) Then
            txtTime.Text = "00:00:00.00"
        Else
            txtTime.Text = "00:00.00"
        End If
        ' The upper bound starts at the cap, while mdMinSeconds is left at 0.
        mdMaxSeconds = MAX_SECONDS
        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Class variables and enumerations "

    ''' <summary>
    ''' 23 * 3600 + 59 * 60 + 59.99 = 86399.99, the largest value the "hh:mm:ss.hh" layout can hold.
    ''' </summary>
    Const MAX_SECONDS As Decimal = 86399.99

    Private mbDisplayHrs As Boolean = False 'true and the time picker will display the hours component
    ''' <summary>
    ''' Added to a text position to map it onto the full "hh:mm:ss.hh" layout: 3 while hours are
    ''' hidden, 0 while they are shown.
    ''' </summary>
    Private miSelOffSet As Integer = 3      'If we are not displaying the hour then the text selection start
    Private mbShowUpDown As Boolean = True
    Private mdMaxSeconds As Decimal         'Maximum number of seconds allowed
    Private mdMinSeconds As Decimal         'Minimum number of seconds allowed
    Private mdLastSelPos As Integer         'Last text selection position


    'Time components
    Private Enum TimeComponent
        Hour = 1
        Minute = 2
        Second = 3
        MilliSecond = 4
    End Enum

#End Region

#Region " Private routines "

    ''' <summary>
    ''' Get maps the selection start plus the offset to a part, so part starts fall at 0, 3, 6 and
    ''' 9. For example, with hours hidden a caret at 3 gives 6, which is Second. Any other position
    ''' returns Nothing, which is 0, and SnapToTimeComponent tests for that. Set places the caret at
    ''' a part start and always selects two characters.
    ''' </summary>
    Private Property CurrentTimeComponent() As TimeComponent
        Get
            Select Case txtTime.SelectionStart + miSelOffSet
                Case 0
                    Return TimeComponent.Hour
                Case 3
                    Return TimeComponent.Minute
                Case 6
                    Return TimeComponent.Second
                Case 9
                    Return TimeComponent.MilliSecond
            End Select
        End Get
        Set(ByVal Value As TimeComponent)
            Select Case Value
                Case TimeComponent.Hour
                    txtTime.SelectionStart = 0
                Case TimeComponent.Minute
                    txtTime.SelectionStart = 3 - miSelOffSet
                Case TimeComponent.Second
                    txtTime.SelectionStart = 6 - miSelOffSet
                Case TimeComponent.MilliSecond
                    txtTime.SelectionStart = 9 - miSelOffSet
            End Select
            txtTime.SelectionLength = 2
        End Set
    End Property

    ''' <summary>
    ''' Gives the wrap-around maximum for the selected part. It returns 0 when the selection is not
    ''' at a part start.
    ''' </summary>
    Private Function GetMaxTmeCmp() As Integer

        Dim MaxTime As Integer

        Select Case CurrentTimeComponent
            Case TimeComponent.Hour
                MaxTime = 23
            Case TimeComponent.Minute
                MaxTime = 59
            Case TimeComponent.Second
                MaxTime = 59
            Case TimeComponent.MilliSecond
                MaxTime = 99
        End Select
        Return MaxTime
    End Function

    ''' <summary>
    ''' Runs after the text box has already moved the caret. Left at position 2 or less wraps to the
    ''' end, and Right at the end wraps to 2. Mid is 1-based, so Mid(text, SelectionStart, 1) is the
    ''' character just before the caret; a separator there is skipped by two positions.
    ''' TimeComponentSel then selects the two digits that end at the caret.
    ''' </summary>
    Private Sub txtTime_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTime.KeyUp
        Dim IsLeft, IsRight As Boolean
        Dim CurrSel As Integer
        Dim TimeLen As Integer


        CurrSel = txtTime.SelectionStart
        TimeLen = Len(txtTime.Text)
        IsRight = (e.KeyCode = Keys.Right)
        IsLeft = (e.KeyCode = Keys.Left)

        If (e.KeyCode = Keys.Left And CurrSel <= 2) Then
            txtTime.SelectionStart = TimeLen
        End If

        If (IsRight = True And CurrSel = TimeLen) Then
            txtTime.SelectionStart = 2
        End If

        If (IsLeft = True AndAlso Mid(txtTime.Text, txtTime.SelectionStart - 1, 1) = ":") Then
            txtTime.SelectionStart = txtTime.SelectionStart - 2
        End If
        If (IsRight = True AndAlso Mid(txtTime.Text, txtTime.SelectionStart, 1) = ":") Then
            txtTime.SelectionStart = txtTime.SelectionStart + 2
        End If

        If (IsLeft = True AndAlso Mid(txtTime.Text, txtTime.SelectionStart - 1, 1) = ".") Then
            txtTime.SelectionStart = txtTime.SelectionStart - 2
        End If
        If (IsRight = True AndAlso Mid(txtTime.Text, txtTime.SelectionStart, 1) = ".") Then
            txtTime.SelectionStart = txtTime.SelectionStart + 2
        End If

        If (IsLeft = True Or IsRight = True) Then
            TimeComponentSel()
        End If
    End Sub

    ''' <summary>
    ''' Up and Down change the current part with wrap-around instead of moving the caret, and Delete
    ''' is marked handled as well.
    ''' </summary>
    Private Sub txtTime_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTime.KeyDown

        e.Handled = False
        mdLastSelPos = txtTime.SelectionStart

        If e.KeyValue = Keys.Up Then
            e.Handled = True
            Increment(GetMaxTmeCmp())
        ElseIf e.KeyValue = Keys.Down Then
            e.Handled = True
            Decrement(GetMaxTmeCmp())
        ElseIf e.KeyValue = Keys.Delete Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Every character except Tab is marked handled, so the text changes only through
    ''' HandleNumericKeypress. ":" steps from hours to minutes or from minutes to seconds, "." jumps
    ''' to hundredths, and any other non-digit beeps.
    ''' </summary>
    Private Sub txtTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTime.KeyPress

        If Not IsNumeric(e.KeyChar) Then
            e.Handled = True
            Select Case e.KeyChar
                Case ":"
                    If (CurrentTimeComponent = TimeComponent.Hour) Then
                        CurrentTimeComponent = TimeComponent.Minute
                    ElseIf (CurrentTimeComponent = TimeComponent.Minute) Then
                        CurrentTimeComponent = TimeComponent.Second
                    End If
                Case "."
                    CurrentTimeComponent = TimeComponent.MilliSecond
                Case ControlChars.Tab
                    e.Handled = False
                Case Else
                    Beep()
            End Select
        Else
            HandleNumericKeypress(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    Private Sub txtTime_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtTime.DragOver
        TimeComponentSel()
    End Sub

    ''' <summary>
    ''' A click always leaves two characters selected. A caret inside or just after a part is
    ''' snapped to the part's start.
    ''' </summary>
    Private Sub txtTime_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtTime.MouseUp

        Dim CurrSelStart As Integer
        CurrSelStart = txtTime.SelectionStart

        txtTime.SelectionLength = 2
        Select Case CurrSelStart
            Case 1, 2, 4, 5, 7, 8, 10, 11
                TimeComponentSel()
        End Select
    End Sub


    Private Sub txtTime_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtTime.MouseDown
        TimeComponentSel()
    End Sub

    ''' <summary>
    ''' Moves the caret to the end of a two-digit group, using the table below, and then back two
    ''' places. For example, caret 4 becomes 5 and then 3, selecting characters 3 and 4; carets at
    ''' 2, 5, 8 and 11 are already at a group end.
    ''' </summary>
    Private Sub TimeComponentSel()
        Dim CurrSelStart As Integer

        CurrSelStart = txtTime.SelectionStart
        'Check for a last parition sel at index 0,1
        If CurrSelStart = 0 Then txtTime.SelectionStart = 2
        If CurrSelStart = 1 Then txtTime.SelectionStart = 2

        'Check for a last parition sel at index 3
        If CurrSelStart = 3 Then txtTime.SelectionStart = 2

        'Check for a last parition sel at index 4,6
        If CurrSelStart = 4 Then txtTime.SelectionStart = 5
        If CurrSelStart = 6 Then txtTime.SelectionStart = 5

        'Check for a last parition sel at index 7,9
        If CurrSelStart = 7 Then txtTime.SelectionStart = 8
        If CurrSelStart = 9 Then txtTime.SelectionStart = 8

        'Check for a last parition sel at index 10
        If CurrSelStart = 10 Then txtTime.SelectionStart = 11
        txtTime.SelectionStart -= 2
        txtTime.SelectionLength = 2
    End Sub

    ''' <summary>
    ''' Makes the selection exactly one whole two-character part.
    ''' </summary>
    Private Sub SnapToTimeComponent()
        ' A zero result means the caret is not at a part start, so it is snapped first.
        If CurrentTimeComponent = 0 Then TimeComponentSel()
        txtTime.SelectionLength = 2
    End Sub


    ''' <summary>
    ''' When the parsed value lies outside mdMinSeconds..mdMaxSeconds, the display is rewritten to
    ''' the nearer bound and False is returned so callers can beep.
    ''' </summary>
    Private Function ValidSecondRange() As Boolean

        Dim NumSeconds As Decimal
        NumSeconds = GetSecondCount()

        If (NumSeconds > mdMaxSeconds) Then
            ValidSecondRange = False
            SetDisplayFromSeconds(mdMaxSeconds)
        ElseIf NumSeconds < mdMinSeconds Then
            ValidSecondRange = False
            SetDisplayFromSeconds(mdMinSeconds)
        Else
            ValidSecondRange = True
        End If
    End Function

    ''' <summary>
    ''' Builds a two-digit value from successive keystrokes: a part holding 9 or less becomes the
    ''' tens digit of the new value. For example, "05" followed by 3 gives 53. A part above 9, such
    ''' as "12", restarts, so typing 4 gives 4. When the combined value exceeds the part maximum,
    ''' such as 35 for hours (maximum 23), only the typed digit is kept.
    ''' </summary>
    Private Sub HandleNumericKeypress(ByVal CurrChar As Char)

        Dim strCurrValue As String
        Dim iCurrPart As Integer
        Dim iNewValue As Integer

        SnapToTimeComponent()
        'get the index of the current
        Dim iStartIndex As Integer = txtTime.SelectionStart
        Dim iSelLen As Integer = txtTime.SelectionLength
        Dim strTime As String = txtTime.Text
        Dim iMaxPartVal As Integer

        iMaxPartVal = GetMaxTmeCmp()

        'get the value of the time part the val
        'that the selection start has in it
        strCurrValue = Mid$(strTime, iStartIndex + 1, iSelLen)
        ' Int converts the selected text, so a space-padded part such as " 5" reads as 5.
        iCurrPart = Int(strCurrValue)

        'this checks to see if the date part
        'selected is 2 characters. If we have already
        'entered a value in that part then a 2 character
        'part would be selected.
        If iCurrPart > 9 Then
            iCurrPart = 0
        End If

        'shift the current value in the date part
        'to the left to seed a value for the new
        'value entered
        iNewValue = iCurrPart & CurrChar

        'if the new value is bigger than the maximum
        'allowed for that part then we do not allow
        'that number to be entered
        If iNewValue > (iMaxPartVal) Then
            iNewValue = " " & CurrChar
        End If

        'set the date string with the new value
        'of the date part
        txtTime.Text = InsertIntoTimeStr(strTime, iNewValue, iStartIndex, iSelLen)

        'set the new selection start position
        txtTime.SelectionStart = iStartIndex
        txtTime.SelectionLength = iSelLen
    End Sub

    ''' <summary>
    ''' Replaces SelLen characters at SelStart with the part value formatted as two digits. At
    ''' position 0 a value of 9 or less is padded with a space, giving " 7", to match the leading
    ''' space that SetDisplayFromSeconds writes.
    ''' </summary>
    Private Function InsertIntoTimeStr(ByVal SrcStr As String, ByVal CmptVal As Integer, ByVal SelStart As Integer, ByVal SelLen As Integer) As String

        Dim strTimeBuilder As String
        strTimeBuilder = SrcStr.Substring(0, SelStart)
        If SelStart = 0 And CmptVal <= 9 Then
            'Need to put a space in between
            'cause of the way the format string is put together
            strTimeBuilder += " " & CmptVal
        Else
            strTimeBuilder += Format(CmptVal, "00")
        End If

        strTimeBuilder += SrcStr.Substring(SelStart + SelLen)
        Return strTimeBuilder
    End Function


    ''' <summary>
    ''' At MaxVal the part wraps to 0; for example, minutes go from 59 to 00. Neighbouring parts are
    ''' never carried into, and the selection is restored after the text is replaced.
    ''' </summary>
    Private Sub Increment(ByVal MaxVal As Integer)
        Dim CurrSel As String
        Dim NumVal As Integer
        SnapToTimeComponent()

        Dim CurrStart As Integer = txtTime.SelectionStart
        Dim CurrSelLen As Integer = txtTime.SelectionLength
        Dim TimeStr As String = txtTime.Text
        CurrSel = Mid$(TimeStr, CurrStart + 1, CurrSelLen)

        NumVal = CInt(CurrSel)
        If NumVal = MaxVal Then
            NumVal = 0
        Else
            NumVal += 1
        End If


        txtTime.Text = InsertIntoTimeStr(TimeStr, NumVal, CurrStart, CurrSelLen)
        txtTime.SelectionStart = CurrStart
        txtTime.SelectionLength = CurrSelLen

    End Sub

    ''' <summary>
    ''' Mirror of Increment: 0 wraps to MaxVal, for example hours go from 00 to 23, with no borrow
    ''' from neighbouring parts.
    ''' </summary>
    Private Sub Decrement(ByVal MaxVal As Integer)
        Dim CurrSel As String
        Dim NumVal As Integer
        SnapToTimeComponent()

        Dim CurrStart As Integer = txtTime.SelectionStart
        Dim CurrSelLen As Integer = txtTime.SelectionLength
        Dim TimeStr As String = txtTime.Text
        CurrSel = Mid$(TimeStr, CurrStart + 1, CurrSelLen)

        NumVal = CInt(CurrSel)
        If NumVal = 0 Then
            NumVal = MaxVal
        Else
            NumVal -= 1
        End If

        txtTime.Text = InsertIntoTimeStr(TimeStr, NumVal, CurrStart, CurrSelLen)
        txtTime.SelectionStart = CurrStart
        txtTime.SelectionLength = CurrSelLen

    End Sub

    ''' <summary>
    ''' With nothing selected, the first part is selected so that spinning and typing have a target.
    ''' </summary>
    Private Sub CheckForNoTimeCompSel()
        If txtTime.SelectionLength = 0 Then
            txtTime.SelectionStart = 0
            txtTime.SelectionLength = 2
        End If
    End Sub

    ''' <summary>
    ''' A spinner Value of 1 increments and anything else decrements. The Static flag is kept per
    ''' instance across calls, and the loop waits while it is set. The selection is saved before the
    ''' change and put back afterwards.
    ''' </summary>
    Private Sub HandleSpin()
        Static gvbInSpin As Boolean
        Dim CurrStart As Integer
        Dim CurrSelLen As Integer
        CheckForNoTimeCompSel()
        CurrStart = txtTime.SelectionStart
        CurrSelLen = txtTime.SelectionLength
        Do While gvbInSpin
        Loop
        gvbInSpin = True
        Try
            txtTime.Focus()
            If (spnTime.Value = 1) Then
                Increment(GetMaxTmeCmp())
            Else
                Decrement(GetMaxTmeCmp())
            End If
            txtTime.SelectionStart = CurrStart
            txtTime.SelectionLength = CurrSelLen
        Finally
            gvbInSpin = False
        End Try
    End Sub

#End Region

#Region "Public Routines"

#End Region

#Region " Control Event handlers "
    Private Sub txtTime_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTime.Enter
        CheckForNoTimeCompSel()
    End Sub

    ''' <summary>
    ''' Focuses the text box so the spin acts on its selection, then clamps the result to the Min
    ''' and Max bounds.
    ''' </summary>
    Private Sub spnTime_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles spnTime.MouseDown
        txtTime.Focus()
        HandleSpin()
        If Not ValidSecondRange() Then Beep()
    End Sub

#End Region

#Region " Control Top routines "

    ''' <summary>
    ''' The text box fills the width minus the spinner, and the spinner is placed one pixel over its
    ''' right edge. When ShowUpDown is off the spinner is hidden, but it is still positioned.
    ''' </summary>
    Private Sub ResizeControl()

        txtTime.Top = 0
        txtTime.Left = 0
        spnTime.Top = 0
        If mbShowUpDown Then
            txtTime.Width = (Me.Width - spnTime.Width) - 1
        Else
            txtTime.Width = Me.Width
        End If
        spnTime.Left = txtTime.Width - 1
    End Sub

    Private Sub TimePicker_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeControl()
    End Sub

#End Region

#Region "Properties"

    Public Property ShowUpDown() As Boolean
        Get
            Return mbShowUpDown
        End Get
        Set(ByVal Value As Boolean)
            mbShowUpDown = Value
            spnTime.Visible = mbShowUpDown
            ResizeControl()
        End Set
    End Property

    ''' <summary>
    ''' Eleven characters is the "hh:mm:ss.hh" form, and anything else is treated as the short form.
    ''' </summary>
    Private Function HoursCurrentlyShow() As Boolean
        Dim sTime As String = txtTime.Text
        If sTime.Length = 11 Then
            HoursCurrentlyShow = True
        Else
            HoursCurrentlyShow = False
        End If
    End Function

    ''' <summary>
    ''' Either strips the leading "hh:" or prepends "00:". When the text is already in the requested
    ''' form, sChangedStr stays empty and the text is left as it is.
    ''' </summary>
    Private Sub HideHour(ByVal HideHour As Boolean)

        Dim sChangedStr As String = ""
        Dim sOriginalStr As String = txtTime.Text
        If (HideHour And HoursCurrentlyShow()) Then
            sChangedStr = sOriginalStr.Substring(3)
        ElseIf (Not HideHour And Not HoursCurrentlyShow()) Then
            sChangedStr = "00:" + sOriginalStr
        End If

        If sChangedStr.Length > 0 Then txtTime.Text = sChangedStr
    End Sub

    ''' <summary>
    ''' Reads each part at its offset-adjusted position. For example, "01:02:03.45" with hours shown
    ''' gives 3600 + 120 + 3 + 0.45 = 3723.45, and "02:03.45" with hours hidden gives 123.45. The
    ''' hour field is read only when mbDisplayHrs is set.
    ''' </summary>
    Private Function GetSecondCount() As Decimal
        Dim strTime As String = txtTime.Text
        GetSecondCount = 0
        Dim hr, min, sec As Integer
        Dim dMilli As Decimal
        Dim iSeconds As Integer

        hr = 0
        If (mbDisplayHrs = True) Then
            hr = CInt(strTime.Substring(0, 2)) * 3600
        End If
        min = CInt(strTime.Substring(3 - miSelOffSet, 2)) * 60
        sec = CInt(strTime.Substring(6 - miSelOffSet, 2))
        dMilli = CDbl(strTime.Substring(9 - miSelOffSet, 2)) / 100
        iSeconds = hr + min + sec
        GetSecondCount = iSeconds + dMilli
    End Function

    ''' <summary>
    ''' Rounds to hundredths and then peels off hours, minutes, seconds and hundredths. For example,
    ''' 3723.456 rounds to 3723.46, which gives hr 1, min 2, sec 3, milli 46 and the text "
    ''' 1:02:03.46". Hours are subtracted even when not shown, so with hours hidden the same input
    ''' displays " 2:03.46".
    ''' </summary>
    Private Function SetDisplayFromSeconds(ByVal NumSeconds As Decimal)

        Dim hr As Integer
        Dim min, sec As Integer
        Dim milli As Integer
        Dim strDisplayTime As String

        NumSeconds = Int((NumSeconds + 0.005D) * 100) / 100
        If (Int(NumSeconds / 3600) >= 1) Then
            hr = CInt(Int(NumSeconds / 3600))
            NumSeconds -= hr * 3600
        Else
            hr = Nothing
        End If

        If (Int(NumSeconds / 60) >= 1) Then
            min = CInt(Int(NumSeconds / 60))
            NumSeconds -= min * 60
        Else
            min = Nothing
        End If

        If Int(NumSeconds) >= 1 Then
            sec = CInt(Int(NumSeconds))
            NumSeconds -= sec
        Else
            sec = Nothing
        End If
        milli = CInt(Int((NumSeconds + 0.005) * 100))

        If mbDisplayHrs Then
            strDisplayTime = Format(hr, "00:")
        End If
        strDisplayTime += Format(min, "00:")
        strDisplayTime += Format(sec, "00") + "."
        strDisplayTime += Format(milli, "00")
        ' A leading "0" becomes a space, which is the same padding InsertIntoTimeStr uses at
        ' position 0.
        If strDisplayTime.Substring(0, 1) = "0" Then strDisplayTime = " " & strDisplayTime.Substring(1)
        txtTime.Text = strDisplayTime

    End Function


    ''' <summary>
    ''' The offset must be updated together with the flag, because GetSecondCount and
    ''' CurrentTimeComponent use both of them; HideHour then converts the text to the matching
    ''' length.
    ''' </summary>
    Public Property DisplayHours() As Boolean

        Get
            Return mbDisplayHrs
        End Get
        Set(ByVal Value As Boolean)
            mbDisplayHrs = Value

            If mbDisplayHrs Then
                miSelOffSet = 0
            Else
                miSelOffSet = 3

            End If
            HideHour(Not Value)

        End Set

    End Property

    ''' <summary>
    ''' Object-typed. Only MAX_SECONDS caps the value here, and the Min and Max bounds are applied
    ''' later by ValidSecondRange on leave or after a spin.
    ''' </summary>
    Public Property Seconds() As Object
        Get
            Seconds = GetSecondCount()
        End Get
        Set(ByVal Value As Object)
            If Value > MAX_SECONDS Then
                Value = MAX_SECONDS
            End If

            Call SetDisplayFromSeconds(Value)
        End Set
    End Property

    ''' <summary>
    ''' Zero or any value above the cap means the cap. Lowering the bound below the shown value
    ''' rewrites the display at once.
    ''' </summary>
    Public Property MaxSeconds() As Object
        Get
            Return mdMaxSeconds
        End Get
        Set(ByVal Value As Object)
            If Value > MAX_SECONDS Then Value = MAX_SECONDS
            If Value = 0 Then Value = MAX_SECONDS
            mdMaxSeconds = Value
            If GetSecondCount() > mdMaxSeconds Then
                SetDisplayFromSeconds(mdMaxSeconds)
            End If

        End Set
    End Property

    Public Property TextAlignment() As System.Windows.Forms.HorizontalAlignment
        Get
            TextAlignment = txtTime.TextAlign
        End Get
        Set(ByVal Value As System.Windows.Forms.HorizontalAlignment)
            txtTime.TextAlign = Value
        End Set
    End Property

    ''' <summary>
    ''' Negative values become 0, and a shown value under the new minimum is raised to it.
    ''' </summary>
    Public Property MinSeconds() As Object
        Get
            Return mdMinSeconds
        End Get
        Set(ByVal Value As Object)
            If Value < 0 Then Value = 0
            mdMinSeconds = Value
            If GetSecondCount() < mdMinSeconds Then
                SetDisplayFromSeconds(mdMinSeconds)
            End If

        End Set
    End Property

    ''' <summary>
    ''' Layout is recomputed on every resize, keeping the text box and spinner aligned to the
    ''' control width.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ResizeControl()
    End Sub
#End Region


#Region " Hide overridden properties "

    ''' <summary>
    ''' The setter ignores its value, so the text changes only through editing or the Seconds, Min
    ''' and Max properties.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Return txtTime.Text
        End Get
        Set(ByVal Value As String)
            'do nothing
        End Set
    End Property

    ''' <summary>
    ''' Leaving the field clamps an out-of-range value and beeps.
    ''' </summary>
    Private Sub txtTime_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTime.Leave
        If Not ValidSecondRange() Then Beep()
    End Sub

    ''' <summary>
    ''' Keeps the spinner's font the same as the text box's.
    ''' </summary>
    Private Sub TimePicker_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        spnTime.Font = txtTime.Font
    End Sub
#End Region

End Class
