' Builds a small swatch palette and writes the chosen colour into a caller's picture box.
' CreateColourDialog picks one of three fixed colour sets from its type argument, places one flat
' button-style swatch per colour in rows of eight, and keeps the picture box for later.
' ShowColourDialog then shows the form without blocking. When the form loses focus, ReturnColour
' copies the checked swatch's colour into the picture box and hides the form. The More Colours
' button writes a standard colour dialog's choice straight into the picture box instead.
' CreateColourDialog must run before the form is shown or deactivated, because both later paths
' read rdbColour, intNoColours and pbxPictureBox.
Option Strict On
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Partial Public Class frmColourList

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Any bytColourType other than conHair or conSkin falls to the general palette, which is the
    ''' only case that shows the More Colours button. Each call adds new swatch controls to the
    ''' form.
    ''' </summary>
    Public Sub CreateColourDialog(ByRef objPictureBox As PictureBox, ByVal bytColourType As Byte)

        Select Case bytColourType
            Case conHair
                intNoColours = 24
                ' ReDim takes an upper bound, so both arrays get 25 slots, indexes 0 to 24. Every
                ' loop stops at intNoColours - 1, so index 24 is never filled or read.
                ReDim rdbColour(intNoColours)
                ReDim lngRGBColour(intNoColours)
                'Scots Colours
                lngRGBColour(0) = System.Drawing.Color.FromArgb(255, 245, 225).ToArgb
                lngRGBColour(1) = System.Drawing.Color.FromArgb(220, 208, 186).ToArgb
                lngRGBColour(2) = System.Drawing.Color.FromArgb(230, 206, 168).ToArgb
                lngRGBColour(3) = System.Drawing.Color.FromArgb(214, 196, 194).ToArgb
                lngRGBColour(4) = System.Drawing.Color.FromArgb(229, 200, 168).ToArgb  'Strawberry Blonde
                lngRGBColour(5) = System.Drawing.Color.FromArgb(202, 191, 177).ToArgb
                lngRGBColour(6) = System.Drawing.Color.FromArgb(222, 188, 153).ToArgb  'Blonde
                lngRGBColour(7) = System.Drawing.Color.FromArgb(183, 166, 158).ToArgb
                lngRGBColour(8) = System.Drawing.Color.FromArgb(184, 151, 120).ToArgb  'Light Auburn
                lngRGBColour(9) = System.Drawing.Color.FromArgb(167, 133, 106).ToArgb
                lngRGBColour(10) = System.Drawing.Color.FromArgb(151, 121, 97).ToArgb    'Auburn
                lngRGBColour(11) = System.Drawing.Color.FromArgb(165, 107, 70).ToArgb  'Light Brown
                lngRGBColour(12) = System.Drawing.Color.FromArgb(181, 82, 57).ToArgb 'Brown
                lngRGBColour(13) = System.Drawing.Color.FromArgb(113, 99, 90).ToArgb
                lngRGBColour(14) = System.Drawing.Color.FromArgb(145, 85, 61).ToArgb   'Dark Brown
                lngRGBColour(15) = System.Drawing.Color.FromArgb(141, 74, 67).ToArgb
                lngRGBColour(16) = System.Drawing.Color.FromArgb(106, 78, 66).ToArgb
                lngRGBColour(17) = System.Drawing.Color.FromArgb(80, 68, 68).ToArgb
                lngRGBColour(18) = System.Drawing.Color.FromArgb(85, 72, 56).ToArgb
                lngRGBColour(19) = System.Drawing.Color.FromArgb(78, 67, 63).ToArgb
                lngRGBColour(20) = System.Drawing.Color.FromArgb(83, 61, 50).ToArgb   'Darkest Brown
                lngRGBColour(21) = System.Drawing.Color.FromArgb(59, 48, 36).ToArgb
                lngRGBColour(22) = System.Drawing.Color.FromArgb(44, 34, 43).ToArgb
                lngRGBColour(23) = System.Drawing.Color.FromArgb(9, 8, 6).ToArgb     'Black
                btnMoreColours.Visible = False
                ' 24 swatches make three rows of 20 pixels, so this shorter height fits the
                ' palette with no button row below it.
                Me.Height = 74
            Case conSkin
                intNoColours = 32
                ReDim rdbColour(intNoColours)
                ReDim lngRGBColour(intNoColours)

                lngRGBColour(0) = System.Drawing.Color.FromArgb(253, 228, 200).ToArgb
                lngRGBColour(1) = System.Drawing.Color.FromArgb(255, 224, 196).ToArgb
                lngRGBColour(2) = System.Drawing.Color.FromArgb(255, 220, 177).ToArgb
                lngRGBColour(3) = System.Drawing.Color.FromArgb(239, 214, 189).ToArgb
                lngRGBColour(4) = System.Drawing.Color.FromArgb(238, 207, 180).ToArgb
                lngRGBColour(5) = System.Drawing.Color.FromArgb(227, 194, 174).ToArgb
                lngRGBColour(6) = System.Drawing.Color.FromArgb(234, 189, 157).ToArgb
                lngRGBColour(7) = System.Drawing.Color.FromArgb(229, 194, 152).ToArgb
                lngRGBColour(8) = System.Drawing.Color.FromArgb(225, 173, 164).ToArgb
                lngRGBColour(9) = System.Drawing.Color.FromArgb(223, 185, 151).ToArgb
                lngRGBColour(10) = System.Drawing.Color.FromArgb(228, 185, 142).ToArgb
                lngRGBColour(11) = System.Drawing.Color.FromArgb(226, 185, 143).ToArgb
                lngRGBColour(12) = System.Drawing.Color.FromArgb(224, 177, 132).ToArgb
                lngRGBColour(13) = System.Drawing.Color.FromArgb(222, 171, 127).ToArgb
                lngRGBColour(14) = System.Drawing.Color.FromArgb(232, 166, 117).ToArgb
                lngRGBColour(15) = System.Drawing.Color.FromArgb(227, 161, 115).ToArgb
                lngRGBColour(16) = System.Drawing.Color.FromArgb(208, 146, 110).ToArgb
                lngRGBColour(17) = System.Drawing.Color.FromArgb(217, 145, 100).ToArgb
                lngRGBColour(18) = System.Drawing.Color.FromArgb(189, 151, 120).ToArgb
                lngRGBColour(19) = System.Drawing.Color.FromArgb(199, 122, 88).ToArgb
                lngRGBColour(20) = System.Drawing.Color.FromArgb(165, 136, 105).ToArgb
                lngRGBColour(21) = System.Drawing.Color.FromArgb(204, 132, 67).ToArgb
                lngRGBColour(22) = System.Drawing.Color.FromArgb(187, 109, 74).ToArgb
                lngRGBColour(23) = System.Drawing.Color.FromArgb(190, 114, 60).ToArgb
                lngRGBColour(24) = System.Drawing.Color.FromArgb(165, 57, 0).ToArgb
                lngRGBColour(25) = System.Drawing.Color.FromArgb(148, 10, 0).ToArgb
                lngRGBColour(26) = System.Drawing.Color.FromArgb(134, 4, 0).ToArgb
                lngRGBColour(27) = System.Drawing.Color.FromArgb(100, 25, 0).ToArgb
                lngRGBColour(28) = System.Drawing.Color.FromArgb(123, 0, 0).ToArgb
                lngRGBColour(29) = System.Drawing.Color.FromArgb(113, 2, 0).ToArgb
                lngRGBColour(30) = System.Drawing.Color.FromArgb(114, 0, 0).ToArgb
                lngRGBColour(31) = System.Drawing.Color.FromArgb(91, 0, 0).ToArgb

                btnMoreColours.Visible = False
                ' 32 swatches make four rows, one more than the 24-colour palettes need.
                Me.Height = 94
            Case Else
                intNoColours = 24
                ReDim rdbColour(intNoColours)
                ReDim lngRGBColour(intNoColours)
                lngRGBColour(0) = System.Drawing.Color.FromArgb(255, 130, 128).ToArgb
                lngRGBColour(1) = System.Drawing.Color.FromArgb(255, 195, 128).ToArgb
                lngRGBColour(2) = System.Drawing.Color.FromArgb(255, 227, 107).ToArgb
                lngRGBColour(3) = System.Drawing.Color.FromArgb(148, 255, 148).ToArgb
                lngRGBColour(4) = System.Drawing.Color.FromArgb(128, 128, 255).ToArgb
                lngRGBColour(5) = System.Drawing.Color.FromArgb(198, 138, 255).ToArgb
                lngRGBColour(6) = System.Drawing.Color.FromArgb(255, 128, 255).ToArgb
                lngRGBColour(7) = System.Drawing.Color.FromArgb(255, 255, 255).ToArgb

                lngRGBColour(8) = System.Drawing.Color.FromArgb(255, 0, 0).ToArgb
                lngRGBColour(9) = System.Drawing.Color.FromArgb(255, 128, 0).ToArgb
                lngRGBColour(10) = System.Drawing.Color.FromArgb(255, 207, 0).ToArgb
                lngRGBColour(11) = System.Drawing.Color.FromArgb(0, 207, 0).ToArgb
                lngRGBColour(12) = System.Drawing.Color.FromArgb(0, 0, 207).ToArgb
                lngRGBColour(13) = System.Drawing.Color.FromArgb(128, 0, 255).ToArgb
                lngRGBColour(14) = System.Drawing.Color.FromArgb(207, 0, 207).ToArgb
                lngRGBColour(15) = System.Drawing.Color.FromArgb(128, 128, 128).ToArgb

                lngRGBColour(16) = System.Drawing.Color.FromArgb(173, 0, 0).ToArgb
                lngRGBColour(17) = System.Drawing.Color.FromArgb(156, 75, 0).ToArgb
                lngRGBColour(18) = System.Drawing.Color.FromArgb(140, 109, 0).ToArgb
                lngRGBColour(19) = System.Drawing.Color.FromArgb(0, 113, 0).ToArgb
                lngRGBColour(20) = System.Drawing.Color.FromArgb(0, 0, 128).ToArgb
                lngRGBColour(21) = System.Drawing.Color.FromArgb(75, 0, 156).ToArgb
                lngRGBColour(22) = System.Drawing.Color.FromArgb(128, 0, 128).ToArgb
                lngRGBColour(23) = System.Drawing.Color.FromArgb(0, 0, 0).ToArgb
                btnMoreColours.Visible = True
                ' Three swatch rows plus the extra height leave room for btnMoreColours under the
                ' last row.
                Me.Height = 94
        End Select


        ' Swatches are laid out left to right, eight per row. For example, i = 10 gives column 10
        ' Mod 8 = 2 and row 10 \ 8 = 1, so the swatch sits at (5 + 40 - 1, 5 + 20 - 1) = (44, 24).
        For i As Integer = 0 To intNoColours - 1
            rdbColour(i) = New clsRadioButton
            With rdbColour(i)

                .Location = New System.Drawing.Point(5 + (20 * (i Mod 8)) - 1, 5 + (20 * (i \ 8)) - 1)
                .Appearance = Windows.Forms.Appearance.Button
                .FlatStyle = System.Windows.Forms.FlatStyle.Flat
                ' Each swatch is 20 pixels square and the grid step is also 20, so neighbouring
                ' swatches touch with no gap.
                .Size = New System.Drawing.Size(20, 20)
                .Text = ""
                .Colour = CInt(lngRGBColour(i))
            End With
            Me.Controls.Add(rdbColour(i))
            ' Only the last swatch moves the button, placing it one row below the final swatch
            ' row. With 24 colours, i = 23 gives row 2, so the top is 25 + 40 - 1 = 64. That is
            ' where the third row, which starts at 44, ends.
            If i = intNoColours - 1 Then
                btnMoreColours.Top = (25 + (20 * (i \ 8)) - 1)
            End If
        Next

        ' Both ReturnColour and the More Colours handler write to this stored picture box.
        pbxPictureBox = objPictureBox
    End Sub


    Public Sub ShowColourDialog()
        ' Show returns at once. The chosen colour reaches the picture box later, through
        ' OnDeactivate and ReturnColour, not as a return value.
        Me.Show()

    End Sub

  
    Private Sub btnMoreColours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoreColours.Click
        ' The dialog opens on the picture box's current colour, so cancelling leaves the colour as
        ' it was.
        dlgColorDialog.Color = pbxPictureBox.BackColor
        If dlgColorDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pbxPictureBox.BackColor = dlgColorDialog.Color
            ' Clearing every swatch means the next ReturnColour finds none checked, so it leaves
            ' the custom colour in place instead of overwriting it with a palette colour.
            For i As Integer = 0 To intNoColours - 1
                rdbColour(i).Checked = False
            Next
            ' On a form shown modally, a DialogResult of None does not close it.
            Me.DialogResult = Windows.Forms.DialogResult.None
        End If
    End Sub

    
    Private Sub btnMoreColours_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnMoreColours.Paint
        ' With ButtonBorderStyle.None, no border line is drawn over the button's clip rectangle.
        Call ControlPaint.DrawBorder(e.Graphics, e.ClipRectangle, System.Drawing.Color.FromName("Control"), ButtonBorderStyle.None)
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)
        MyBase.OnVisibleChanged(e)
        If Me.Visible = False Then

        End If
    End Sub

    ''' <summary>
    ''' Losing focus, such as a click outside the palette, commits the selection and hides the form.
    ''' MyBase.OnDeactivate is not called, so handlers attached to the Deactivate event are not
    ''' raised.
    ''' </summary>
    Protected Overrides Sub OnDeactivate(ByVal e As EventArgs)
        Call ReturnColour()
    End Sub
    Public Sub ReturnColour()
        blnChecked = False
        ' If more than one swatch is checked, the highest index wins, because each match
        ' overwrites lngShowColourDialog. Converting Colour with FromArgb and back with ToArgb
        ' gives the same Integer.
        For i As Integer = 0 To intNoColours - 1
            If rdbColour(i).Checked Then
                blnChecked = True
                lngShowColourDialog = System.Drawing.Color.FromArgb(rdbColour(i).Colour).ToArgb
            End If
        Next
        ' With no swatch checked, the picture box keeps its current colour. That colour may be one
        ' set by the More Colours dialog.
        If blnChecked Then
            pbxPictureBox.BackColor = System.Drawing.Color.FromArgb(CInt(lngShowColourDialog))
        End If
        Me.Visible = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
        ' DoEvents runs pending window messages, so the hide and the picture box repaint happen
        ' before control returns to the caller.
        Application.DoEvents()
    End Sub
End Class
