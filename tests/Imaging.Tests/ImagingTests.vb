Imports System.Windows.Forms
Imports Imaging.Tests.TestApp
Imports RowPro.GUI

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The picture jobs of the program, each in an app folder of its own whose mask and base pictures
''' the test draws: mid-grey bases (the colour shift then gives the chosen colour exactly) and
''' masks that are black where a colour goes.
''' </summary>
Public Class ImagingTests

    Private Shared ReadOnly Grey As Color = Color.FromArgb(128, 128, 128)

    ''' <summary>Theme swatch masks: the shirt colour on the top half, the boat colour on the bottom.</summary>
    Private Shared Sub ThemeMasks(ByVal app As TestApp)
        Dim masks As String = app.Folder & "Media/masks/"
        WriteJpeg(masks & "theme_base.jpg", 32, 32, Grey)
        WriteJpeg(masks & "theme_mask_top.jpg", 32, 32, Color.White, Area(0, 0, 32, 16, Color.Black))
        WriteJpeg(masks & "theme_mask_bottom.jpg", 32, 32, Color.White, Area(0, 16, 32, 16, Color.Black))
    End Sub

    ''' <summary>
    ''' Rower masks, one quarter each: hair top left, skin top right, shirt bottom left, shorts
    ''' bottom right; a white blade and one oar emblem, Flag.jpg, in red.
    ''' </summary>
    Private Shared Sub RowerMasks(ByVal app As TestApp)
        Dim masks As String = app.Folder & "Media/masks/"
        For Each gender As String In {"Male", "Female"}
            WriteJpeg(masks & "rower_" & gender & "_base.jpg", 64, 64, Grey)
            WriteJpeg(masks & "rower_" & gender & "_mask_hair.jpg", 64, 64, Color.White, Area(0, 0, 32, 32, Color.Black))
            WriteJpeg(masks & "rower_" & gender & "_mask_skin.jpg", 64, 64, Color.White, Area(32, 0, 32, 32, Color.Black))
            WriteJpeg(masks & "rower_" & gender & "_mask_shirt.jpg", 64, 64, Color.White, Area(0, 32, 32, 32, Color.Black))
            WriteJpeg(masks & "rower_" & gender & "_mask_shorts.jpg", 64, 64, Color.White, Area(32, 32, 32, 32, Color.Black))
        Next
        WriteJpeg(masks & "oarblade_base.jpg", 256, 256, Color.White)
        WriteJpeg(app.Folder & "Media/oar emblems/Flag.jpg", 60, 30, Color.Red)
    End Sub

    ''' <summary>The four quarters of a rower picture and the middle of an oar's emblem.</summary>
    Private Shared Sub AssertRower(ByVal file As String, ByVal hair As Color, ByVal skin As Color, ByVal shirt As Color, ByVal shorts As Color)
        Using rower As Bitmap = ReadPicture(file)
            AssertColour(hair, rower.GetPixel(12, 12), where:=file & " hair")
            AssertColour(skin, rower.GetPixel(52, 12), where:=file & " skin")
            AssertColour(shirt, rower.GetPixel(12, 52), where:=file & " shirt")
            AssertColour(shorts, rower.GetPixel(52, 52), where:=file & " shorts")
        End Using
    End Sub

    ''' <summary>
    ''' The emblem is turned and laid on the blade at (0, 85); its middle lands near the middle of
    ''' the blade's lower part, while the blade's top stays plain.
    ''' </summary>
    Private Shared Sub AssertOar(ByVal file As String, ByVal emblem As Color)
        Using oar As Bitmap = ReadPicture(file)
            Assert.Equal(New Size(256, 256), oar.Size)
            AssertColour(Color.White, oar.GetPixel(128, 30), where:=file & " blade")
            AssertColour(emblem, oar.GetPixel(128, 169), where:=file & " emblem")
        End Using
    End Sub

    <Fact>
    Public Sub ThemeListAndComboShowEachThemesShirtAndBoatColours()
        Using app As New TestApp
            ThemeMasks(app)
            RowerMasks(app)
            Dim user As User = NewUser("Ann", "Lee")
            user.Visual.Shirt = Color.Lime.ToArgb()
            user.Visual.Boat = Color.Yellow.ToArgb()

            ' A new theme made in the theme list with the rower studio: a red shirt, a blue boat.
            Dim boat As Color = Color.FromArgb(0, 0, 207)
            Using list As New frmThemeList
                list.Show()
                WhileShown(Of frmRowerStudio)(
                    Sub() Field(Of Button)(list, "btnNew").PerformClick(),
                    Sub(studio)
                        Assert.Equal(Color.Red.ToArgb(), PickColour(studio, "btnShirtColour", "frmShirtList", 8).ToArgb())
                        Assert.Equal(boat.ToArgb(), PickColour(studio, "btnBoatColour", "frmBoatList", 12).ToArgb())
                        Field(Of TextBox)(studio, "txtThemeName").Text = "Reds"
                        Field(Of Button)(studio, "btnSave").PerformClick()
                    End Sub)

                Dim themes As ListView = Field(Of ListView)(list, "LsvThemes")
                Assert.Equal("Reds", themes.Items.Cast(Of ListViewItem).Single().Text)
                Using swatch As New Bitmap(themes.SmallImageList.Images(0))
                    AssertColour(Color.Red, swatch.GetPixel(8, 3), where:="list shirt")
                    AssertColour(boat, swatch.GetPixel(8, 12), where:="list boat")
                End Using
            End Using

            ' The session setup's theme combo, with its blank entry in the user's own colours.
            Using host As New Form, combo As New ThemeCombo
                host.Controls.Add(combo)
                host.Show()
                combo.LoadData("Default")
                Dim images As ImageList = Field(Of ImageList)(combo, "imlThemes")
                Assert.Equal({"Default", "Reds"}, combo.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("Description"))).ToArray())
                Using mine As New Bitmap(images.Images(0)), reds As New Bitmap(images.Images(1))
                    AssertColour(Color.Lime, mine.GetPixel(8, 3), where:="combo own shirt")
                    AssertColour(Color.Yellow, mine.GetPixel(8, 12), where:="combo own boat")
                    AssertColour(Color.Red, reds.GetPixel(8, 3), where:="combo theme shirt")
                    AssertColour(boat, reds.GetPixel(8, 12), where:="combo theme boat")
                End Using
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAgainAfterAThemeIsDeletedDoesNothing()
        Using app As New TestApp
            ThemeMasks(app)
            NewUser("Ann", "Lee")
            Dim theme As New VisualTheme(0)
            theme.Description = "Reds"
            theme.Save()
            Using list As New frmThemeList
                list.Show()
                Dim themes As ListView = Field(Of ListView)(list, "LsvThemes")
                Dim row As ListViewItem = themes.Items(0)
                row.Selected = True
                Invoke(list, "LsvThemes_MouseUp", themes, New MouseEventArgs(MouseButtons.Left, 1, row.Bounds.X + 2, row.Bounds.Y + 2, 0))
                Field(Of Button)(list, "btnDelete").PerformClick()
                Field(Of Button)(list, "btnDelete").PerformClick()
                Assert.Empty(themes.Items)
                Assert.Equal(0L, app.Db.GetTableCount("VisualTheme"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ASessionWritesEachLanesRowerBoatAndOarPictures()
        Using app As New TestApp
            RowerMasks(app)
            Dim user As User = NewUser("Ann", "Lee")
            With user.Visual
                .Hair = Color.FromArgb(90, 60, 30).ToArgb()
                .Skin = Color.FromArgb(230, 190, 160).ToArgb()
                .Shirt = Color.FromArgb(200, 0, 0).ToArgb()
                .Shorts = Color.FromArgb(0, 0, 160).ToArgb()
                .Boat = Color.FromArgb(0, 150, 0).ToArgb()
                .OarEmblem = "Flag.jpg"
            End With

            ' The user's own lane and a quick pace boat, as the lane options set them.
            Dim session As clsSessionA = CType(Globals("clsSession"), clsSessionA)
            session.Field.ResetMe()
            session.Field.Add(New clsLane_QuickPaceBoat(2, 120D, 24))
            Dim lanes As ArrayList = session.Field.GetFieldArray(4)

            Assert.Equal(4, lanes.Count)
            Assert.Equal({True, False, True, False}, lanes.Cast(Of Object).Select(Function(l) l IsNot Nothing).ToArray())
            Dim hires As String = app.Folder & "Media/hires/"
            For Each lane As Integer In {4, 2}
                AssertRower(hires & "rower_lane_" & lane & ".jpg", Color.FromArgb(90, 60, 30), Color.FromArgb(230, 190, 160), Color.FromArgb(200, 0, 0), Color.FromArgb(0, 0, 160))
                Using boat As Bitmap = ReadPicture(hires & "boat_lane_" & lane & ".jpg")
                    AssertColour(Color.FromArgb(0, 150, 0), boat.GetPixel(boat.Width \ 2, boat.Height \ 2), where:="boat lane " & lane)
                End Using
                AssertOar(hires & "oar_lane_" & lane & ".jpg", Color.Red)
            Next
            Assert.False(File.Exists(hires & "rower_lane_3.jpg"))
        End Using
    End Sub

    <Fact>
    Public Sub TheRowerStudioRecoloursRowerBoatAndOarAndSavesThem()
        Using app As New TestApp
            RowerMasks(app)
            Dim user As User = NewUser("Ann", "Lee")
            Dim hair, shirt, boat As Color

            TestApp.WhileShown(Of frmRowerStudio)(
                Sub() Call New frmRowerStudio().ShowDialog(user.Visual),
                Sub(studio)
                    ' Each colour is picked from its swatch list as the user does.
                    hair = PickColour(studio, "btnHairColour", "frmHairList", 23)
                    shirt = PickColour(studio, "btnShirtColour", "frmShirtList", 8)
                    boat = PickColour(studio, "btnBoatColour", "frmBoatList", 4)
                    Field(Of ComboBox)(studio, "comOarList").SelectedItem = "Flag.jpg"
                    Field(Of Button)(studio, "btnSave").PerformClick()
                    Assert.Equal(DialogResult.OK, studio.DialogResult)
                End Sub)

            ' The choices are kept in the user's look...
            Dim stored As New Visual
            stored.VisualId = user.Visual.VisualId
            Assert.Equal(hair.ToArgb(), CInt(stored.Hair))
            Assert.Equal(shirt.ToArgb(), CInt(stored.Shirt))
            Assert.Equal(boat.ToArgb(), CInt(stored.Boat))
            Assert.Equal("Flag.jpg", stored.OarEmblem)

            ' ...and the pictures of the preview lane are saved in them.
            Dim hires As String = app.Folder & "Media/hires/"
            AssertRower(hires & "rower_lane_4.jpg", hair, Color.FromArgb(CInt(stored.Skin)), shirt, Color.FromArgb(CInt(stored.Shorts)))
            Using saved As Bitmap = ReadPicture(hires & "boat_lane_4.jpg")
                AssertColour(boat, saved.GetPixel(saved.Width \ 2, saved.Height \ 2), where:="boat")
            End Using
            AssertOar(hires & "oar_lane_4.jpg", Color.Red)
        End Using
    End Sub

    <Fact>
    Public Sub TheRowerStudioStoresALookWithoutARowOnce()
        Using app As New TestApp
            RowerMasks(app)
            NewUser("Ann", "Lee")
            Dim look As New Visual
            look.VisualId = 99
            Dim before As Long = app.Db.GetTableCount("Visual")
            TestApp.WhileShown(Of frmRowerStudio)(
                Sub() Call New frmRowerStudio().ShowDialog(look),
                Sub(studio) Field(Of Button)(studio, "btnSave").PerformClick())
            ' Its rower, boat and oar pictures and the look itself are saved into one new row.
            Assert.Equal(before + 1, app.Db.GetTableCount("Visual"))
            Assert.Equal(1L, app.Db.GetTableCount("Visual", "WHERE VisualID = " & look.VisualId))
        End Using
    End Sub

    ''' <summary>
    ''' A lane's boat takes the boat colour of the row it replays or of its crew's theme, and the
    ''' user's own where the row has none.
    ''' </summary>
    <Fact>
    Public Sub BoatPicturesTakeTheColourOfTheirRowOrTheme()
        Using app As New TestApp
            Dim user As User = NewUser("Ann", "Lee")
            user.Visual.Boat = Color.FromArgb(0, 150, 0).ToArgb()
            Dim theme As New VisualTheme(0)
            theme.Description = "Blues"
            theme.Visual.Boat = Color.Blue.ToArgb()
            theme.Save()
            Using cn As New RowPro.OleDb.OleDbConnection(app.Db.DBConnectionString),
                  cmd As New RowPro.OleDb.OleDbCommand("INSERT INTO [Row] (RowID, BoatColour) VALUES (@RowID, @BoatColour)", cn)
                cn.Open()
                For Each row As Object() In {New Object() {1, Color.Red.ToArgb()}, New Object() {2, DBNull.Value}}
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@RowID", row(0))
                    cmd.Parameters.AddWithValue("@BoatColour", row(1))
                    cmd.ExecuteNonQuery()
                Next
            End Using

            AssertBoat(user.Visual.GetBoatImage(1, 3, 1), Color.Red, "past row")
            AssertBoat(user.Visual.GetBoatImage(1, 3, 2), Color.FromArgb(0, 150, 0), "row without a boat colour")
            AssertBoat(user.Visual.GetBoatImage(8, 3, theme.VisualThemeID), Color.Blue, "crew theme")
        End Using
    End Sub

    Private Shared Sub AssertBoat(ByVal boat As Atalasoft.ImgX6Net.ImgX, ByVal colour As Color, ByVal lane As String)
        Using picture As Bitmap = boat.DotNet.ExportBitmap()
            AssertColour(colour, picture.GetPixel(10, 10), tolerance:=0, where:=lane)
        End Using
    End Sub

    ''' <summary>
    ''' An oar emblem whose file is missing leaves the blade plain; at aerial resolution no emblem
    ''' is drawn and the blade's area around its top left corner is painted white.
    ''' </summary>
    <Fact>
    Public Sub MissingEmblemsAndAerialViewsLeaveTheBladeWithoutEmblem()
        Using app As New TestApp
            RowerMasks(app)
            WriteJpeg(app.Folder & "Media/masks/oarblade_base.jpg", 256, 256, Color.FromArgb(200, 200, 200), Area(0, 100, 256, 20, Color.Black))
            Dim visual As New Visual
            visual.OarEmblem = "Missing.jpg"
            Using oar As Bitmap = visual.GetOarImage(5).DotNet.ExportBitmap()
                AssertColour(Color.FromArgb(200, 200, 200), oar.GetPixel(128, 169), where:="missing emblem")
            End Using

            visual.OarEmblem = "Flag.jpg"
            CType(Globals("Config"), clsConfig).Resolution = "6"
            Using oar As Bitmap = visual.GetOarImage(5).DotNet.ExportBitmap()
                AssertColour(Color.White, oar.GetPixel(128, 30), where:="filled top")
                AssertColour(Color.Black, oar.GetPixel(128, 110), where:="band")
                AssertColour(Color.FromArgb(200, 200, 200), oar.GetPixel(128, 169), where:="no emblem")
            End Using
        End Using
    End Sub

    ''' <summary>Opens a colour list from its button, checks swatch n and lets the list hand it back.</summary>
    Private Shared Function PickColour(ByVal studio As frmRowerStudio, ByVal button As String, ByVal list As String, ByVal n As Integer) As Color
        Field(Of Button)(studio, button).PerformClick()
        Dim colours As frmColourList = Field(Of frmColourList)(studio, list)
        Dim swatch As RadioButton = Field(Of RadioButton())(colours, "rdbColour")(n)
        swatch.Checked = True
        colours.ReturnColour()
        Return Color.FromArgb(CInt(Field(Of Long())(colours, "lngRGBColour")(n)))
    End Function

End Class
