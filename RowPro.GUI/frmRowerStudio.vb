' Lets the user recolour a rower avatar's hair, skin, shirt, shorts and boat and choose an oar
' emblem, previewing the result in a 3D colour-studio control. The form is opened modally through
' ShowDialog for one Visual, optionally a pace boat, or through ShowTheme for a named VisualTheme.
' Each colour picture box's BackColorChanged handler writes its ARGB value into the shared
' gvobjVisual and calls RedrawRower, which rebuilds the rower, boat and oar images and hands them
' to the control. blnLoading stays True until Load has set the starting colours, so those handlers
' do nothing while the form is being filled in. Save either stores the images or saves the theme,
' then sets DialogResult to OK, which closes the dialog.
Imports System.Math
Imports System.Drawing
Imports Atalasoft.ImgX6Net
Imports RowPro.GUI.frmLoading

Public Class frmRowerStudio
    Inherits RowPro.Controls.Template

#Region "Private Fields"
    Private gvobjVisualTheme As VisualTheme
    ''' <summary>
    ''' Both fields are assigned from the same source in ShowDialog and ShowTheme, and Cancel
    ''' reloads through gvobjOriginalVisual.
    ''' </summary>
    Private gvobjVisual, gvobjOriginalVisual As Visual
    Private objColorStudioControl As Rowpro.Realtime.OpenGL.ColorStudioControl = New Rowpro.Realtime.OpenGL.ColorStudioControl
    Private intBoatID As Integer
    Public frmColorSeletion As New ColorDialog
    ''' <summary>
    ''' Starts True so that BackColorChanged and SelectedIndexChanged events raised while Load fills
    ''' the controls neither write to the visual nor redraw.
    ''' </summary>
    Private blnLoading As Boolean = True
    Private blnPaceBoatStudio As Boolean = False
    ''' <summary>
    ''' These hold the images last built by RedrawRower, and btnSave_Click persists whatever they
    ''' hold at that moment.
    ''' </summary>
    Private imgx_Original As New ImgX
    Private imgx_Boat As New ImgX
    Private imgx_Oar As New ImgX
    ''' <summary>
    ''' There is one popup list per colour picker, bound to its picture box in Load with indexes 0
    ''' to 4.
    ''' </summary>
    Private frmHairList As New frmColourList
    Private frmSkinList As New frmColourList
    Private frmShirtList As New frmColourList
    Private frmShortsList As New frmColourList
    Private frmBoatList As New frmColourList

#End Region

#Region "ShowDialog"
    ''' <summary>
    ''' A BoatID of 0 edits the rower, and any other value edits that pace boat. On OK the visual is
    ''' saved here, after btnSave has already stored the images; otherwise the field is reset to the
    ''' argument.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal objVisual As Visual, Optional ByVal BoatID As Integer = 0) As DialogResult
        pnlThemeName.Visible = False
        gvobjVisual = objVisual
        gvobjOriginalVisual = objVisual
        intBoatID = BoatID
        If MyBase.ShowDialog() = Windows.Forms.DialogResult.OK Then
            gvobjVisual.Save()
        Else
            gvobjVisual = objVisual
        End If
        Application.DoEvents()
        Return Me.DialogResult

    End Function

    ''' <summary>
    ''' The theme name panel is shown only in this mode. On OK nothing more is saved here, because
    ''' btnSave_Click has already saved or overwritten the theme before it set OK.
    ''' </summary>
    Public Overloads Function ShowTheme(ByVal VisualThemeID As Integer) As DialogResult
        pnlThemeName.Visible = True
        gvobjVisualTheme = New VisualTheme(VisualThemeID)
        gvobjVisual = gvobjVisualTheme.Visual
        gvobjOriginalVisual = gvobjVisualTheme.Visual
        ' Setting this text raises txtThemeName_TextChanged, which is safe only because
        ' gvobjVisualTheme was assigned on the line above.
        txtThemeName.Text = gvobjVisualTheme.Description
        If MyBase.ShowDialog() = Windows.Forms.DialogResult.OK Then
        Else
            gvobjVisual = gvobjVisualTheme.Visual
        End If
        Application.DoEvents()
        Return Me.DialogResult

    End Function
#End Region

#Region "Form Load"
    ''' <summary>
    ''' The order matters here: colours are assigned while blnLoading is still True, so the handlers
    ''' ignore them, and then a single RedrawRower runs before the preview control is made visible.
    ''' </summary>
    Private Sub frmRowerStudio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnLoading = True
        modInit.frmLoading.ShowForm(conLoadingImage.RowerStudio, "")
        LoadOarFiles()
        'load rower demo control
        With objColorStudioControl
            .Location = New System.Drawing.Point(40, 50)
            .Size = New System.Drawing.Size(574, 226)
            .SetFieldOfView(2.2)
            .Visible = False
            ' The preview control is added hidden, so nothing is shown until the first RedrawRower
            ' has given it a rower.
            Me.Controls.Add(objColorStudioControl)
            .Refresh()
        End With

        frmHairList.CreateColourDialog(picHairColour, 0)
        frmSkinList.CreateColourDialog(picSkinColour, 1)
        frmShirtList.CreateColourDialog(picShirtColour, 2)
        frmShortsList.CreateColourDialog(picShortsColour, 3)
        frmBoatList.CreateColourDialog(picBoatColour, 4)

        Application.DoEvents()
        ' The stored colours are ARGB integers. The change handlers write them back with ToArgb,
        ' so the value round-trips unchanged.
        picHairColour.BackColor = System.Drawing.Color.FromArgb(CInt(Me.gvobjVisual.Hair))
        picSkinColour.BackColor = System.Drawing.Color.FromArgb(CInt(Me.gvobjVisual.Skin))
        picShirtColour.BackColor = System.Drawing.Color.FromArgb(CInt(Me.gvobjVisual.Shirt))
        picShortsColour.BackColor = System.Drawing.Color.FromArgb(CInt(Me.gvobjVisual.Shorts))
        picBoatColour.BackColor = System.Drawing.Color.FromArgb(CInt(Me.gvobjVisual.Boat))
        Application.DoEvents()

        blnLoading = False
        RedrawRower()
        Me.objColorStudioControl.Visible = True
        objColorStudioControl.Refresh()
        modInit.frmLoading.HideForm()
    End Sub
#End Region

#Region " Public Methods "
    ''' <summary>
    ''' Builds the oar combo list with an empty first entry followed by bare .jpg file names. For
    ''' example, with a.jpg and b.jpg in the folder, the list becomes {"", "a.jpg", "b.jpg"}.
    ''' </summary>
    Public Sub LoadOarFiles()
        Dim intNextOar As Integer
        Dim strOarList() As String
        Dim strOars() As String = {""}

        strOarList = System.IO.Directory.GetFiles(modInit.dirMedia & "\oar emblems\", "*.jpg")
        ' ReDim uses the new upper bound, so this grows the array to Length + 1, keeping slot 0
        ' for the empty entry that the file paths are copied after.
        ReDim Preserve strOars(strOarList.Length)
        strOarList.CopyTo(strOars, 1)
        If strOars.Length > 1 Then
            For intNextOar = 1 To strOars.Length - 1
                strOars(intNextOar) = System.IO.Path.GetFileName(strOars(intNextOar))
            Next intNextOar
        End If
        Me.comOarList.Items.AddRange(strOars)
        ' Selects the visual's current emblem by its text. During Load the resulting
        ' SelectedIndexChanged is ignored because blnLoading is True.
        Me.comOarList.Text = Me.gvobjVisual.OarEmblem
    End Sub

#End Region

#Region "Control Selection Panel - Colour Pickers"

    Private Sub btnColour_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnHairColour.Paint, btnSkinColour.Paint, btnShirtColour.Paint, btnShortsColour.Paint, btnBoatColour.Paint
        ' Draws a solid white border around each colour button's clip rectangle.
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, e.ClipRectangle, Color.FromName("White"), System.Windows.Forms.ButtonBorderStyle.Solid)
    End Sub
#End Region

#Region "RedrawRower"
    ''' <summary>
    ''' Rebuilds all three images from gvobjVisual on every colour or oar change and shows a loading
    ''' label and wait cursor while it works. Its output is also what btnSave writes to disk.
    ''' </summary>
    Private Sub RedrawRower()
        ' No, don't redraw it when it's loading!
        If blnLoading Then Return

        Cursor.Current = Cursors.WaitCursor
        Me.lblLoading.Visible = True
        lblLoading.Refresh()
        ' A pace boat image is built from intBoatID, and the same test picks which GetRowerData
        ' arguments are used below.
        If intBoatID = 0 Then
            imgx_Original = gvobjVisual.GetRowerImage()
        Else
            imgx_Original = gvobjVisual.GetPaceBoatImage(intBoatID)
        End If
        imgx_Boat = gvobjVisual.GetBoatImage(5, 4, 0, "")
        imgx_Oar = gvobjVisual.GetOarImage(5, 0)

        Dim objCoachBoat As New Realtime.Interop.CoachBoatM
        Dim objMovementModel As Realtime.Interop.MovementModelM

        If intBoatID = 0 Then
            ' The control receives the rower data built from the three fresh images and a new
            ' default coach boat.
            Me.objColorStudioControl.SetRower(modInit.clsSession.GetRowerData(imgx_Original, imgx_Boat, Me.imgx_Oar, 5, 4, objCoachBoat, 0))
        Else
            Me.objColorStudioControl.SetRower(modInit.clsSession.GetRowerData(imgx_Original, imgx_Boat, Me.imgx_Oar, 4, 4, objCoachBoat, Me.intBoatID))
        End If

        Me.objColorStudioControl.Invalidate()
        objColorStudioControl.Refresh()
        Me.lblLoading.Visible = False
        lblLoading.Refresh()
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "Colour Changes"
    ''' <summary>
    ''' All five colour handlers follow the same pattern: repaint the form, store the picture box's
    ''' new ARGB value on the visual, then redraw the preview.
    ''' </summary>
    Private Sub pic_HairColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHairColour.BackColorChanged
        If blnLoading = False Then
            Me.Refresh()
            Me.gvobjVisual.Hair = picHairColour.BackColor.ToArgb
            RedrawRower()
        End If
    End Sub

    Private Sub pic_SkinColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSkinColour.BackColorChanged
        If blnLoading = False Then
            Me.Refresh()
            Me.gvobjVisual.Skin = picSkinColour.BackColor.ToArgb
            RedrawRower()
        End If
    End Sub

    Private Sub pic_ShirtColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles picShirtColour.BackColorChanged
        If blnLoading = False Then
            Me.Refresh()
            Me.gvobjVisual.Shirt = picShirtColour.BackColor.ToArgb
            RedrawRower()
        End If
    End Sub

    Private Sub pic_ShortsColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles picShortsColour.BackColorChanged
        If blnLoading = False Then
            Me.Refresh()
            Me.gvobjVisual.Shorts = picShortsColour.BackColor.ToArgb
            RedrawRower()
        End If
    End Sub

    Private Sub pic_BoatBackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoatColour.BackColorChanged
        If blnLoading = False Then
            Me.Refresh()
            Me.gvobjVisual.Boat = picBoatColour.BackColor.ToArgb
            RedrawRower()
        End If
    End Sub

#End Region

#Region "Colour Selection - Button Clicks"
    Private Sub btnHairColour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHairColour.Click
        ' Places the popup just below the clicked button. For example, a form Top of 100, a panel
        ' Top of 300, and a button Top of 10 with a Height of 20 give 100 + 10 + 300 + 20 + 22 =
        ' 452. Because sender is an Object, these members are late-bound.
        Me.frmHairList.Top = Me.Top + sender.Top + sender.Parent.Top + sender.Height + 22
        Me.frmHairList.Left = Me.Left + sender.Left + sender.Parent.Left + 2
        Me.frmHairList.ShowColourDialog()
        ' Moves focus to Save once the popup has been shown.
        btnSave.Select()
    End Sub

    Private Sub btnSkinColour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSkinColour.Click
        Me.frmSkinList.Top = Me.Top + sender.Top + sender.Parent.Top + sender.Height + 22
        Me.frmSkinList.Left = Me.Left + sender.Left + sender.Parent.Left + 2
        Me.frmSkinList.ShowColourDialog()
        btnSave.Select()
    End Sub

    Private Sub btnShirtColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShirtColour.Click
        Me.frmShirtList.Top = Me.Top + sender.Top + sender.Parent.Top + sender.Height + 22
        Me.frmShirtList.Left = Me.Left + sender.Parent.Left + sender.Left + 2
        Me.frmShirtList.ShowColourDialog()
        btnSave.Select()
    End Sub

    Private Sub btnShortsColour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShortsColour.Click
        Me.frmShortsList.Top = Me.Top + sender.Top + sender.Parent.Top + sender.Height + 22
        Me.frmShortsList.Left = Me.Left + sender.Left + sender.Parent.Left + 2
        Me.frmShortsList.ShowColourDialog()
        btnSave.Select()
    End Sub

    Private Sub btnBoatColour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBoatColour.Click
        Me.frmBoatList.Top = Me.Top + sender.Top + sender.Parent.Top + sender.Height + 22
        Me.frmBoatList.Left = Me.Left + sender.Left + sender.Parent.Left + 2
        Me.frmBoatList.ShowColourDialog()
        btnSave.Select()
    End Sub

#End Region

#Region "Oar Selection - Combobox"

    Private Sub comOarList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comOarList.SelectedIndexChanged
        If blnLoading = False Then
            Me.Refresh()
            ' The emblem is stored as the bare file name taken from the combo text, and an empty
            ' text is a valid choice.
            Me.gvobjVisual.OarEmblem = comOarList.Text
            RedrawRower()
        End If
    End Sub

#End Region

#Region "btnSave_Click"
    ''' <summary>
    ''' In visual mode, saves the three current images and accepts. In theme mode, requires a
    ''' non-blank name and checks for a theme with that name. An existing one is overwritten only on
    ''' a Yes answer; No or Cancel leaves the form open with DialogResult unset.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If IsNothing(gvobjVisualTheme) Then
            Dim imgx_Saved As Atalasoft.ImgX6Net.ImgX

            imgx_Saved = imgx_Original
            gvobjVisual.SaveRowerImage(imgx_Saved, 4, True)
            gvobjVisual.SaveBoatImage(imgx_Boat, 4, True)
            gvobjVisual.SaveOarImage(imgx_Oar, 4, True)
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            If Trim(txtThemeName.Text).Length = 0 Then
                Messaging.MessageBox(MLString.ml_string(1908, "Blank Theme Name"), MLString.ml_string(1909, "The Theme Name cannot be left blank.  Please enter a Theme Name and try again."), Messaging.MessageBoxStyle.Exclamation)
            Else
                ' The edited visual is attached to the theme before the existence check and the
                ' save, so either path stores the current colours.
                gvobjVisualTheme.Visual = gvobjVisual
                'save theme
                Dim strResponse As String = "Yes", intThemeID As Integer
                intThemeID = gvobjVisualTheme.Exists()
                ' Exists returning an ID greater than 0 means the name is already used, and that
                ' ID is the target of SaveAs.
                If intThemeID > 0 Then
                    Beep()
                    strResponse = Messaging.MessageBox(MLString.ml_string(952, "Overwrite"), String.Format(MLString.ml_string(1910, "A Theme with name '{0}' is already being used! Do you wish to replace it?"), txtThemeName.Text), Messaging.MessageBoxStyle.YesNoCancel)
                    If strResponse = "Yes" Then
                        gvobjVisual.SaveAs(intThemeID)
                        DialogResult = Windows.Forms.DialogResult.OK
                    End If
                Else
                    gvobjVisualTheme.Save()
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub
#End Region

#Region "btnCancel_Click"
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Reloads the original visual by its own ID before closing. Closing a modal form with
        ' Close gives a Cancel result, so ShowDialog takes its non-saving branch.
        gvobjOriginalVisual.GetVisual(gvobjOriginalVisual.VisualId)
        Me.Close()
    End Sub
#End Region

#Region "txtThemeName_TextChanged"
    Private Sub txtThemeName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtThemeName.TextChanged
        ' Keeps the theme's description in step with the name box as the user types, and btnSave
        ' checks this same text for blanks.
        gvobjVisualTheme.Description = txtThemeName.Text
    End Sub
#End Region

End Class
