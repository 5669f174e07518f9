' Provides a modal editor where the user recolours a rower's hair, skin, shirt, shorts and boat
' and picks an oar emblem, with every change previewed in a 3D control. The custom ShowDialog
' stores the Visual being edited, runs the form, and saves the Visual when the result is OK. Load
' builds the preview and colour lists, seeds the swatches and oar list from the Visual, then
' clears blnLoading and renders once. After that, each swatch or oar change writes back into the
' Visual and calls RedrawRower, which rebuilds the rower, boat and oar images. Closing persists
' those images on OK.
Imports System.IO
Imports Rowpro.Realtime.Interop
Imports Rowpro.Realtime.OpenGL
Imports Atalasoft.ImgX6Net
Public Class frmRowerStudio

    ''' <summary>
    ''' Every colour and emblem edit is written straight into this object, so the caller's Visual
    ''' changes live while the form is open.
    ''' </summary>
    Private gvobjVisual As Visual 'This passed in
    Private gvobjOriginalVisual As Visual 'Original Visual is to allow for cancelling
    Private objColorStudioControl As New ColorStudioControl
    ''' <summary>
    ''' Zero means the rower's own image; any other value makes RedrawRower use the pace boat image
    ''' and pass this id to GetRowerData.
    ''' </summary>
    Private intBoatID As Integer
    Public frmColorSeletion As New ColorDialog
    ''' <summary>
    ''' Starts True so the BackColorChanged and SelectedIndexChanged events raised while Load seeds
    ''' the swatches and oar list neither write back nor render.
    ''' </summary>
    Private blnLoading As Boolean = True
    Private blnPaceBoatStudio As Boolean = False 'Used to take a picture of either the rower or the boat himself
    ''' <summary>
    ''' These three images are replaced on every RedrawRower; Closing saves whatever was rendered
    ''' last.
    ''' </summary>
    Private imgx_Original As New ImgX
    Private imgx_Boat As New ImgX
    Private imgx_Oar As New ImgX
    ''' <summary>
    ''' Load ties each colour list to its swatch and section, so a pick in the list changes that
    ''' swatch's BackColor and fires its handler.
    ''' </summary>
    Private frmHairList As New frmColourList
    Private frmSkinList As New frmColourList
    Private frmShirtList As New frmColourList
    Private frmShortsList As New frmColourList
    Private frmBoatList As New frmColourList

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Callers must use this overload, because LoadOarFiles reads gvobjVisual during Load and would
    ''' fail if the Visual had not been set first.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal objVisual As Visual, Optional ByVal BoatID As Integer = 0) As DialogResult

        gvobjVisual = objVisual
        ' Cancel reloads this visual's stored look by its VisualId in btnClose_Click.
        gvobjOriginalVisual = objVisual 'for cancels
        intBoatID = BoatID

        ' Closing runs and saves the images before this call returns, so on OK the images are
        ' written before the Visual itself is saved.
        Dim dlgResult As DialogResult = Me.ShowDialog()
        If dlgResult = DialogResult.OK Then
            'Save the color changes
            gvobjVisual.Save()
        Else
            gvobjVisual = objVisual 'to revert back to original
        End If

        'Allow the screen to update itself before the iamge is grabbed.
        System.Windows.Forms.Application.DoEvents()
        Return dlgResult
    End Function

    Private Sub frmRowerStudio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        blnLoading = True

        ' The loading screen stays up until the end of Load, where it is hidden after the first
        ' render.
        modInit.frmLoading.ShowForm(frmLoading.conLoadingImage.RowerStudio)

        'Load the oar image up list
        LoadOarFiles()

        'Set up color studio control
        With objColorStudioControl
            .Location = New System.Drawing.Point(40, 50)
            .Size = New System.Drawing.Size(574, 226)
            .SetFieldOfView(2.2)
            ' Kept hidden until the first render has finished, so an empty preview is never shown.
            .Visible = False
        End With
        Me.Controls.Add(objColorStudioControl)

        objColorStudioControl.Refresh()


        'Set up all the color dialogs
        frmHairList.CreateColourDialog(picHairColour, Section.Hair)
        frmSkinList.CreateColourDialog(picSkinColour, Section.Skin)
        frmShirtList.CreateColourDialog(picShirtColour, Section.Shirt)
        frmShortsList.CreateColourDialog(picShortsColour, Section.Legs)
        frmBoatList.CreateColourDialog(picBoatColour, Section.Boat)

        'Get the default color from the visual both in code and screen   
        Application.DoEvents()

        ' The Visual stores colours as ARGB integers, and FromArgb turns them back into colours.
        ' These assignments still raise BackColorChanged, but the handlers skip their work because
        ' blnLoading is True.
        picHairColour.BackColor() = Color.FromArgb(gvobjVisual.Hair)
        picSkinColour.BackColor() = Color.FromArgb(gvobjVisual.Skin)
        picShirtColour.BackColor() = Color.FromArgb(gvobjVisual.Shirt)
        picShortsColour.BackColor() = Color.FromArgb(gvobjVisual.Shorts)
        picBoatColour.BackColor() = Color.FromArgb(gvobjVisual.Boat)

        Application.DoEvents()

        ' From here on, any swatch or oar change renders the preview.
        blnLoading = False

        'Render the image on the screen
        RedrawRower()


        objColorStudioControl.Visible = True
        objColorStudioControl.Refresh()

        modInit.frmLoading.Hide()

    End Sub

    ''' <summary>
    ''' The leading blank entry stands for no emblem. File names are listed without their folder so
    ''' they can match the stored OarEmblem value. Setting SelectedItem raises SelectedIndexChanged,
    ''' which does nothing while loading.
    ''' </summary>
    Public Sub LoadOarFiles()

        Dim strOar As String

        'Blank Oar
        cmbOarList.Items.Add("")

        For Each strOar In Directory.GetFiles(dirMedia & "\oar emblems\", "*.jpg")
            ' For example, dirMedia & "\oar emblems\club.jpg" is listed as "club.jpg".
            cmbOarList.Items.Add(Replace(strOar, dirMedia & "\oar emblems\", ""))
        Next

        cmbOarList.SelectedItem = (gvobjVisual.OarEmblem)

    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmRowerStudio_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing


        ' Closing runs for OK, Cancel and the close box alike, and it runs before ShowDialog
        ' returns. The images are therefore written here, only when the result is OK.
        If Me.DialogResult = DialogResult.OK Then
            gvobjVisual.SaveRowerImage(imgx_Original, 4, True) : gvobjVisual.SaveBoatImage(imgx_Boat, 4, True) : gvobjVisual.SaveOarImage(imgx_Oar, 4, True)
        End If

        Exit Sub

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' The cancel path restores the stored look before closing, so the edits written live into
        ' the Visual are undone.
        gvobjOriginalVisual.GetVisual(gvobjOriginalVisual.VisualId)
        Me.Close()
    End Sub

    Private Sub btnColour_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnBoatColour.Paint, btnHairColour.Paint, btnShirtColour.Paint, btnShortsColour.Paint, btnSkinColour.Paint
        ' Draws a white border around each colour button on every paint.
        ControlPaint.DrawBorder(e.Graphics, e.ClipRectangle, System.Drawing.Color.FromName("White"), ButtonBorderStyle.Solid)
    End Sub


    ''' <summary>
    ''' Does nothing while loading. Otherwise it rebuilds all three images from the Visual's current
    ''' settings and hands the combined rower data to the preview.
    ''' </summary>
    Private Sub RedrawRower()

        'Render the image on the screen
        If Not blnLoading Then

            Cursor.Current = Cursors.WaitCursor

            ' The work runs on the UI thread without pumping messages, so the label is refreshed
            ' at once to show before the slow render starts.
            lblLoading.Visible = True : lblLoading.Refresh()

            If intBoatID = 0 Then
                imgx_Original = gvobjVisual.GetRowerImage()
            Else
                imgx_Original = gvobjVisual.GetPaceBoatImage(intBoatID)
            End If
            imgx_Boat = gvobjVisual.GetBoatImage(5, 4, 0)
            imgx_Oar = gvobjVisual.GetOarImage(5, 0)

            Dim objCoachBoat As New CoachBoatM()


            If intBoatID = 0 Then
                ' The rower case passes 5 and boat id 0, while the pace boat case passes 4 and
                ' intBoatID; the other arguments are the same.
                objColorStudioControl.SetRower(clsSession.GetRowerData(imgx_Original, imgx_Boat, imgx_Oar, 5, 4, objCoachBoat, 0))
            Else
                objColorStudioControl.SetRower(clsSession.GetRowerData(imgx_Original, imgx_Boat, imgx_Oar, 4, 4, objCoachBoat, intBoatID))
            End If

            ' Invalidate followed by Refresh repaints the preview right away instead of waiting
            ' for the message loop.
            objColorStudioControl.Invalidate()
            objColorStudioControl.Refresh() : lblLoading.Visible = False : lblLoading.Refresh()


            Cursor.Current = Cursors.Default()

        End If

    End Sub
    Private Sub pic_HairColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHairColour.BackColorChanged

        'Render the image on the screen
        If Not blnLoading Then
            ' The form is repainted first so the new swatch colour is visible before the slower
            ' redraw. The colour is then stored as ARGB on the Visual.
            Me.Refresh()
            gvobjVisual.Hair = picHairColour.BackColor.ToArgb()
            RedrawRower()
        End If
    End Sub

    Private Sub pic_SkinColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSkinColour.BackColorChanged

        'Render the image on the screen
        If Not blnLoading Then
            Me.Refresh()
            gvobjVisual.Skin = picSkinColour.BackColor.ToArgb()
            RedrawRower()
        End If
    End Sub


    Private Sub pic_ShirtColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles picShirtColour.BackColorChanged

        'Render the image on the screen
        If Not blnLoading Then
            Me.Refresh()
            gvobjVisual.Shirt = picShirtColour.BackColor.ToArgb()
            RedrawRower()
        End If
    End Sub


    Private Sub pic_ShortsColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles picShortsColour.BackColorChanged

        'Render the image on the screen
        If Not blnLoading Then
            Me.Refresh()
            gvobjVisual.Shorts = picShortsColour.BackColor.ToArgb()
            RedrawRower()
        End If
    End Sub

    Private Sub pic_BoatBackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoatColour.BackColorChanged

        'Render the image on the screen
        If Not blnLoading Then
            Me.Refresh()
            gvobjVisual.Boat = picBoatColour.BackColor.ToArgb()
            RedrawRower()
        End If
    End Sub

    Private Sub btnHairColour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHairColour.Click

        ' The popup is placed in screen terms from the form's position plus the button's offset
        ' within its parent and the parent's offset. For example, form Top 100, parent Top 300,
        ' button Top 10 and Height 20 give 100+10+300+20+22 = 452. Because sender is an Object,
        ' these members are late-bound.
        frmHairList.Top = Me.Top + sender.Top + sender.Parent.Top + sender.Height + 22
        frmHairList.Left = Me.Left + sender.Left + sender.Parent.Left + 2
        frmHairList.ShowColourDialog()
        ' Focus moves to Save once the list call returns.
        btnSave.Select()

    End Sub

    Private Sub btnSkinColour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSkinColour.Click

        frmSkinList.Top = Me.Top + sender.Top + sender.Parent.Top + sender.Height + 22
        frmSkinList.Left = Me.Left + sender.Left + sender.Parent.Left + 2
        frmSkinList.ShowColourDialog()
        btnSave.Select()

    End Sub

    Private Sub btnShirtColour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShirtColour.Click

        frmShirtList.Top = Me.Top + sender.Top + sender.Parent.Top + sender.Height + 22
        ' The terms are in a different order from the other buttons, but the sum and the position
        ' are the same.
        frmShirtList.Left = Me.Left + sender.Parent.Left + sender.Left + 2
        frmShirtList.ShowColourDialog()
        btnSave.Select()

    End Sub

    Private Sub btnShortsColour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShortsColour.Click

        frmShortsList.Top = Me.Top + sender.Top + sender.Parent.Top + sender.Height + 22
        frmShortsList.Left = Me.Left + sender.Left + sender.Parent.Left + 2
        frmShortsList.ShowColourDialog()
        btnSave.Select()

    End Sub

    Private Sub btnBoatColour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBoatColour.Click

        frmBoatList.Top = Me.Top + sender.Top + sender.Parent.Top + sender.Height + 22
        frmBoatList.Left = Me.Left + sender.Left + sender.Parent.Left + 2
        frmBoatList.ShowColourDialog()
        btnSave.Select()

    End Sub

    Private Sub cmbOarList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOarList.SelectedIndexChanged
        'Render the image on the screen
        If Not blnLoading Then
            Refresh()
            ' SelectedItem is an Object holding the file name, and the blank entry stores an empty
            ' emblem. The redraw then shows the new emblem on the oar.
            gvobjVisual.OarEmblem = cmbOarList.SelectedItem
            RedrawRower()

        End If

    End Sub

End Class
