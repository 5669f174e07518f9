''' <summary>
''' A pop-up colour picker that fills one of three fixed palettes (type 0 hair, type 1 skin, any
''' other value eye) as a grid of flat toggle buttons, and remembers the caller's picture box.
''' ShowColourDialog displays the form. When the form loses focus, ReturnColour copies the checked
''' swatch's colour into that picture box's BackColor and hides the form. Only the eye palette shows
''' the extra button, which opens the standard colour dialog and writes straight to the picture box.
''' CreateColourDialog must run first, because the other members use the arrays, count and picture
''' box it sets.
''' </summary>
Public Class frmColourList

    Inherits RowPro.Controls.Template

#Region "Variable Declarations"

    ''' <summary>
    ''' These values match the type codes tested by the Select Case in CreateColourDialog.
    ''' </summary>
    Private Const conSkin As Byte = 1
    Private Const conHair As Byte = 0

    ''' <summary>
    ''' ReDim sets the upper bound to intNoColours, so each array has one more element than the
    ''' loops visit (0 to intNoColours - 1).
    ''' </summary>
    Private rdbColour() As clsRadioButton, lngRGBColour() As Long
    ''' <summary>
    ''' lngShowColourDialog holds the ARGB value chosen in ReturnColour. intNoColours is the palette
    ''' size set by CreateColourDialog.
    ''' </summary>
    Private lngShowColourDialog As Long, intNoColours As Integer
    Private pbxPictureBox As PictureBox
    ''' <summary>
    ''' Reset and then set again on every ReturnColour call, so it only says whether a swatch was
    ''' checked at that moment.
    ''' </summary>
    Private blnChecked As Boolean = False

#End Region
#Region "Code"

    ''' <summary>
    ''' The palette size fixes the layout at eight swatches per row. 24 colours make 3 rows and 32
    ''' colours make 4, and the form height is set to match.
    ''' </summary>
    Public Sub CreateColourDialog(ByRef objPictureBox As PictureBox, ByVal bytColourType As Byte)

        Select Case bytColourType

            Case 0
                'Hair type specified
                intNoColours = 24

                ReDim rdbColour(intNoColours), lngRGBColour(intNoColours)
                lngRGBColour(0) = Color.FromArgb(255, 245, 225).ToArgb
                lngRGBColour(1) = Color.FromArgb(220, 208, 186).ToArgb
                lngRGBColour(2) = Color.FromArgb(230, 206, 168).ToArgb
                lngRGBColour(3) = Color.FromArgb(214, 196, 194).ToArgb
                lngRGBColour(4) = Color.FromArgb(229, 200, 168).ToArgb
                lngRGBColour(5) = Color.FromArgb(202, 191, 177).ToArgb
                lngRGBColour(6) = Color.FromArgb(222, 188, 153).ToArgb
                lngRGBColour(7) = Color.FromArgb(183, 166, 158).ToArgb
                lngRGBColour(8) = Color.FromArgb(184, 151, 120).ToArgb
                lngRGBColour(9) = Color.FromArgb(167, 133, 106).ToArgb
                lngRGBColour(10) = Color.FromArgb(151, 121, 97).ToArgb
                lngRGBColour(11) = Color.FromArgb(165, 107, 70).ToArgb
                lngRGBColour(12) = Color.FromArgb(181, 82, 57).ToArgb
                lngRGBColour(13) = Color.FromArgb(113, 99, 90).ToArgb
                lngRGBColour(14) = Color.FromArgb(145, 85, 61).ToArgb
                lngRGBColour(15) = Color.FromArgb(141, 74, 67).ToArgb
                lngRGBColour(16) = Color.FromArgb(106, 78, 66).ToArgb
                lngRGBColour(17) = Color.FromArgb(80, 68, 68).ToArgb
                lngRGBColour(18) = Color.FromArgb(85, 72, 56).ToArgb
                lngRGBColour(19) = Color.FromArgb(78, 67, 63).ToArgb
                lngRGBColour(20) = Color.FromArgb(83, 61, 50).ToArgb
                lngRGBColour(21) = Color.FromArgb(59, 48, 36).ToArgb
                lngRGBColour(22) = Color.FromArgb(44, 34, 43).ToArgb
                lngRGBColour(23) = Color.FromArgb(9, 8, 6).ToArgb

                btnMoreColours.Visible = False
                ' 74 pixels fits three swatch rows with the extra button hidden.
                Me.Height = 74


            Case 1

                'Skin type specifed

                intNoColours = 32

                ReDim rdbColour(intNoColours), lngRGBColour(intNoColours)
                lngRGBColour(0) = Color.FromArgb(253, 228, 200).ToArgb
                lngRGBColour(1) = Color.FromArgb(255, 224, 196).ToArgb
                lngRGBColour(2) = Color.FromArgb(255, 220, 177).ToArgb
                lngRGBColour(3) = Color.FromArgb(239, 214, 189).ToArgb
                lngRGBColour(4) = Color.FromArgb(238, 207, 180).ToArgb
                lngRGBColour(5) = Color.FromArgb(227, 194, 174).ToArgb
                lngRGBColour(6) = Color.FromArgb(234, 189, 157).ToArgb
                lngRGBColour(7) = Color.FromArgb(229, 194, 152).ToArgb
                lngRGBColour(8) = Color.FromArgb(225, 173, 164).ToArgb
                lngRGBColour(9) = Color.FromArgb(223, 185, 151).ToArgb
                lngRGBColour(10) = Color.FromArgb(228, 185, 142).ToArgb
                lngRGBColour(11) = Color.FromArgb(226, 185, 143).ToArgb
                lngRGBColour(12) = Color.FromArgb(224, 177, 132).ToArgb
                lngRGBColour(13) = Color.FromArgb(222, 171, 127).ToArgb
                lngRGBColour(14) = Color.FromArgb(232, 166, 117).ToArgb
                lngRGBColour(15) = Color.FromArgb(227, 161, 115).ToArgb
                lngRGBColour(16) = Color.FromArgb(208, 146, 110).ToArgb
                lngRGBColour(17) = Color.FromArgb(217, 145, 100).ToArgb
                lngRGBColour(18) = Color.FromArgb(189, 151, 120).ToArgb
                lngRGBColour(19) = Color.FromArgb(199, 122, 88).ToArgb
                lngRGBColour(20) = Color.FromArgb(165, 136, 105).ToArgb
                lngRGBColour(21) = Color.FromArgb(204, 132, 67).ToArgb
                lngRGBColour(22) = Color.FromArgb(187, 109, 74).ToArgb
                lngRGBColour(23) = Color.FromArgb(190, 114, 60).ToArgb
                lngRGBColour(24) = Color.FromArgb(165, 57, 0).ToArgb
                lngRGBColour(25) = Color.FromArgb(148, 10, 0).ToArgb
                lngRGBColour(26) = Color.FromArgb(134, 4, 0).ToArgb
                lngRGBColour(27) = Color.FromArgb(100, 25, 0).ToArgb
                lngRGBColour(28) = Color.FromArgb(123, 0, 0).ToArgb
                lngRGBColour(29) = Color.FromArgb(113, 2, 0).ToArgb
                lngRGBColour(30) = Color.FromArgb(114, 0, 0).ToArgb
                lngRGBColour(31) = Color.FromArgb(91, 0, 0).ToArgb

                btnMoreColours.Visible = False
                ' 94 pixels fits four swatch rows.
                Me.Height = 94


            Case Else

                'Eye type

                intNoColours = 24

                ReDim rdbColour(intNoColours), lngRGBColour(intNoColours)
                lngRGBColour(0) = Color.FromArgb(255, 130, 128).ToArgb
                lngRGBColour(1) = Color.FromArgb(255, 195, 128).ToArgb
                lngRGBColour(2) = Color.FromArgb(255, 227, 107).ToArgb
                lngRGBColour(3) = Color.FromArgb(148, 255, 148).ToArgb
                lngRGBColour(4) = Color.FromArgb(128, 128, 255).ToArgb
                lngRGBColour(5) = Color.FromArgb(198, 138, 255).ToArgb
                lngRGBColour(6) = Color.FromArgb(255, 128, 255).ToArgb
                lngRGBColour(7) = Color.FromArgb(255, 255, 255).ToArgb
                lngRGBColour(8) = Color.FromArgb(255, 0, 0).ToArgb
                lngRGBColour(9) = Color.FromArgb(255, 128, 0).ToArgb
                lngRGBColour(10) = Color.FromArgb(255, 207, 0).ToArgb
                lngRGBColour(11) = Color.FromArgb(0, 207, 0).ToArgb
                lngRGBColour(12) = Color.FromArgb(0, 0, 207).ToArgb
                lngRGBColour(13) = Color.FromArgb(128, 0, 255).ToArgb
                lngRGBColour(14) = Color.FromArgb(207, 0, 207).ToArgb
                lngRGBColour(15) = Color.FromArgb(128, 128, 128).ToArgb
                lngRGBColour(16) = Color.FromArgb(173, 0, 0).ToArgb
                lngRGBColour(17) = Color.FromArgb(156, 75, 0).ToArgb
                lngRGBColour(18) = Color.FromArgb(140, 109, 0).ToArgb
                lngRGBColour(19) = Color.FromArgb(0, 113, 0).ToArgb
                lngRGBColour(20) = Color.FromArgb(0, 0, 128).ToArgb
                lngRGBColour(21) = Color.FromArgb(75, 0, 156).ToArgb
                lngRGBColour(22) = Color.FromArgb(128, 0, 128).ToArgb
                lngRGBColour(23) = Color.FromArgb(0, 0, 0).ToArgb

                btnMoreColours.Visible = True
                ' The same 94 pixels here fits three rows plus the visible button beneath them.
                Me.Height = 94

        End Select


        For intCount As Integer = 0 To intNoColours - 1
            rdbColour(intCount) = New clsRadioButton()
            With rdbColour(intCount)
                ' The column is intCount Mod 8 and the row is intCount \ 8, with a 20-pixel pitch
                ' offset by 4. For example, index 9 gives column 1, row 1, so it sits at (24, 24).
                ' Index 0 sits at (4, 4). The 20x20 size makes neighbouring swatches touch.
                .Location = New Point(5 + (20 * (intCount Mod 8) - 1), 5 + (20 * (intCount \ 8) - 1))
                .Appearance = Appearance.Button
                .FlatStyle = FlatStyle.Flat
                .Size = New Size(20, 20)
                .Text = ""
                ' ToArgb returns an Integer, so the stored Long always converts back with CInt
                ' without overflow.
                .Colour = CInt(lngRGBColour(intCount))
            End With
            Me.Controls.Add(rdbColour(intCount))

            ' The button goes one row below the last swatch row. For 24 colours, index 23 is in
            ' row 2, so Top = 25 + 39 = 64.
            If intCount = intNoColours - 1 Then
                btnMoreColours.Top = 25 + (20 * (intCount \ 8) - 1)
            End If

        Next intCount

        ' ReturnColour and the button handler write the result through this stored reference.
        pbxPictureBox = objPictureBox

    End Sub

    ''' <summary>
    ''' Shown modeless, so the result arrives through the picture box when the form deactivates, not
    ''' through a return value.
    ''' </summary>
    Public Sub ShowColourDialog()
        Me.Show()
    End Sub

    Private Sub btnMoreColours_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoreColours.Click

        ' The standard dialog opens preset to the picture box's current colour.
        dlgColorDialog.Color = pbxPictureBox.BackColor
        If dlgColorDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            pbxPictureBox.BackColor = dlgColorDialog.Color
            For intCount As Integer = 0 To intNoColours - 1
                ' Unchecking every swatch means ReturnColour finds none checked on deactivation
                ' and leaves the custom colour in place instead of overwriting it.
                rdbColour(intCount).Checked = False
            Next intCount
            Me.DialogResult = Windows.Forms.DialogResult.None
        End If
    End Sub

    Private Sub btnMoreColours_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnMoreColours.Paint

        ControlPaint.DrawBorder(e.Graphics, e.ClipRectangle, Color.FromName("Control"), ButtonBorderStyle.None)

    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)
        MyBase.OnVisibleChanged(e)

        If Me.Visible = True Then
        Else
        End If


    End Sub

    ''' <summary>
    ''' Clicking anywhere outside the form commits the selection and closes the picker.
    ''' </summary>
    Protected Overrides Sub OnDeactivate(ByVal e As System.EventArgs)
        ReturnColour()
    End Sub

    ''' <summary>
    ''' If several swatches were checked, the highest index wins, because the loop keeps overwriting
    ''' the stored value. If none is checked, the picture box keeps its colour.
    ''' </summary>
    Public Sub ReturnColour()
        blnChecked = False
        For intCount As Integer = 0 To intNoColours - 1
            If rdbColour(intCount).Checked Then
                blnChecked = True
                ' Converting to Color and back with ToArgb yields the same integer as the stored
                ' Colour value.
                lngShowColourDialog = Color.FromArgb(rdbColour(intCount).Colour).ToArgb
            End If
        Next intCount

        If blnChecked = True Then
            pbxPictureBox.BackColor = Color.FromArgb(CInt(lngShowColourDialog))
        End If

        ' The form is hidden rather than disposed, so CreateColourDialog's swatches and arrays
        ' stay available for later ShowColourDialog calls.
        Me.Visible = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
        ' DoEvents processes queued window messages before returning, so the hide and the picture
        ' box change are handled right away.
        Application.DoEvents()
    End Sub

#End Region
End Class
