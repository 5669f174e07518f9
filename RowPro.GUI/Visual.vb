' Loads, stores and renders the colours and oar emblem of a rower, kept in the Visual table, and
' reads related names, genders and colours from the Row, Boat and VisualTheme tables. An instance
' holds one Visual row's six values in fields. The VisualId setter, GetVisual and
' GetVisualFromTheme fill them, the property setters change them, and Save, SaveAs or CreateVisual
' write them back; RequireCommit decides whether each setter also writes its column at once. The
' image methods load a base picture and per-part masks from the media folder, take colours from a
' database row or fall back to this object's fields, and tint each masked part through
' ApplyColourChanges before returning the composite. Each database call uses a new connection that
' is opened only around its command. Option Compare Text makes the = and <> comparisons and InStr
' in this file case-insensitive.
Option Compare Text

Imports RowPro.OleDb


Public Class Visual

    ''' <summary>
    ''' Key of the Visual row this object stands for, and the target of Save's UPDATE, Delete and
    ''' SetValue. GetVisual sets it before its lookup, so it keeps the requested number even when no
    ''' row is found.
    ''' </summary>
    Private gvintVisualId As Integer
    ''' <summary>
    ''' Default colours, stored as packed ARGB numbers in the form Color.FromArgb takes. They stay
    ''' in use until a row is loaded, CreateVisual writes them into a fresh row, and the image
    ''' methods fall back to them when their query finds nothing.
    ''' </summary>
    Private gvintHair As Long = -7252675
    Private gvintSkin As Long = -1719656
    Private gvintShirt As Long = -1
    Private gvintShorts As Long = -8355712
    Private gvintBoat As Long = -6534400
    ''' <summary>
    ''' Default emblem file name, looked up under dirMedia\oar emblems by GetOarImage when no row
    ''' supplies one.
    ''' </summary>
    Private gvstrOar As String = "USA.jpg"
    ''' <summary>
    ''' While True (the default), the property setters change only the fields and the database waits
    ''' for Save. While False, SetValue writes each change at once, and GetVisual creates a row
    ''' instead of marking the object new.
    ''' </summary>
    Private gvboolCommit As Boolean = True
    ''' <summary>
    ''' True only after a lookup found no row while RequireCommit was True. Save then inserts a row
    ''' instead of updating. A Visual made with New and never loaded has this False and
    ''' gvintVisualId 0, so its Save runs the UPDATE against id 0.
    ''' </summary>
    Private gvboolNew As Boolean

    Public Property RequireCommit() As Boolean
        Get
            Return gvboolCommit
        End Get

        Set(ByVal Value As Boolean)
            gvboolCommit = Value
        End Set
    End Property
    ''' <summary>
    ''' Assigning does more than store the number: it runs GetVisual, which reloads all six fields
    ''' from that row or, when none exists, marks the object new or creates a row, depending on
    ''' RequireCommit. With RequireCommit False, the key read back afterwards can differ from the
    ''' one assigned.
    ''' </summary>
    Public Property VisualId() As Integer
        Get
            Return gvintVisualId
        End Get
        Set(ByVal Value As Integer)
            GetVisual(Value)
        End Set
    End Property

    ''' <summary>
    ''' Each of the six setters follows one pattern: update the field, then pass the matching column
    ''' name to SetValue, which writes to the database only when RequireCommit is False.
    ''' </summary>
    Public Property Hair() As Long
        Get
            Return gvintHair
        End Get
        Set(ByVal value As Long)
            gvintHair = value
            SetValue("Hair", value)
        End Set
    End Property
    Public Property Skin() As Long
        Get
            Return gvintSkin
        End Get
        Set(ByVal value As Long)
            gvintSkin = value
            SetValue("Skin", value)
        End Set
    End Property
    Public Property Shirt() As Long
        Get
            Return gvintShirt
        End Get
        Set(ByVal value As Long)
            gvintShirt = value
            SetValue("Shirt", value)
        End Set
    End Property
    Public Property Shorts() As Long
        Get
            Return gvintShorts
        End Get
        Set(ByVal value As Long)
            gvintShorts = value
            SetValue("Shorts", value)
        End Set
    End Property
    Public Property Boat() As Long
        Get
            Return gvintBoat
        End Get
        Set(ByVal value As Long)
            gvintBoat = value
            SetValue("Boat", value)
        End Set
    End Property
    Public Property OarEmblem() As String
        Get
            Return gvstrOar
        End Get
        Set(ByVal value As String)
            gvstrOar = value
            SetValue("Oar", value)
        End Set
    End Property

    ''' <summary>
    ''' Loads one Visual row by key into the fields. When no row matches, the fields keep their
    ''' current values, so a later Save or CreateVisual writes those values.
    ''' </summary>
    Friend Sub GetVisual(Optional ByVal VisualId As Integer = 0)
        Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
        Dim adpAdapter As New OleDbDataAdapter
        Dim dsData As New DataSet

        ' Set before the query so that, on a miss with RequireCommit True, Save's later insert
        ' still starts from this object; Save then replaces it with a freshly issued id.
        gvintVisualId = VisualId
        adpAdapter.SelectCommand = New OleDbCommand("Select * from Visual where VisualId = @VisualId", conCN)
        ' OleDb binds parameters by position, not by name, so a single parameter simply fills the
        ' one placeholder.
        adpAdapter.SelectCommand.Parameters.Add("VisualId", OleDbType.Integer).Value = VisualId
        conCN.Open()
        adpAdapter.Fill(dsData, "Visual")
        conCN.Close()
        conCN.Dispose()

        If dsData.Tables("Visual").Rows.Count > 0 Then
            gvboolNew = False

            ' Each column must hold a value: a Null cannot convert to Long or String here, and the
            ' load would fail partway through.
            gvintHair = dsData.Tables("Visual").Rows(0).Item("Hair")
            gvintSkin = dsData.Tables("Visual").Rows(0).Item("Skin")
            gvintShirt = dsData.Tables("Visual").Rows(0).Item("Shirt")
            gvintShorts = dsData.Tables("Visual").Rows(0).Item("Shorts")
            gvintBoat = dsData.Tables("Visual").Rows(0).Item("Boat")
            gvstrOar = dsData.Tables("Visual").Rows(0).Item("Oar")
        Else
            If gvboolCommit Then
                ' Nothing is written yet; the next Save inserts a row from the current fields
                ' under a new id from CreateVisual.
                gvboolNew = True
            Else
                gvboolNew = False
                ' Inserts the current field values under a new id, then reloads by that id. The
                ' second call finds the row, so the recursion stops after one level, and
                ' gvintVisualId ends as the new id rather than the one requested.
                GetVisual(CreateVisual)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Loads the Visual row linked to a theme through the VisualTheme join. When the id is 0 or
    ''' unmatched, the same no-row rules as GetVisual apply, except that gvintVisualId is left as it
    ''' was.
    ''' </summary>
    Friend Sub GetVisualFromTheme(Optional ByVal VisualThemeId As Integer = 0)
        Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
        Dim adpAdapter As New OleDbDataAdapter
        Dim dsData As New DataSet

        adpAdapter.SelectCommand = New OleDbCommand("Select Visual.* from Visual INNER JOIN VisualTheme ON Visual.VisualID = VisualTheme.VisualID WHERE VisualThemeId = @VisualThemeId", conCN)
        adpAdapter.SelectCommand.Parameters.Add("VisualThemeId", OleDbType.Integer).Value = VisualThemeId
        conCN.Open()
        adpAdapter.Fill(dsData, "Visual")
        conCN.Close()
        conCN.Dispose()

        If dsData.Tables("Visual").Rows.Count > 0 Then
            ' The key comes from the joined row, because the caller supplied only the theme id.
            gvintVisualId = dsData.Tables("Visual").Rows(0).Item("VisualID")
            gvboolNew = False

            gvintHair = dsData.Tables("Visual").Rows(0).Item("Hair")
            gvintSkin = dsData.Tables("Visual").Rows(0).Item("Skin")
            gvintShirt = dsData.Tables("Visual").Rows(0).Item("Shirt")
            gvintShorts = dsData.Tables("Visual").Rows(0).Item("Shorts")
            gvintBoat = dsData.Tables("Visual").Rows(0).Item("Boat")
            gvstrOar = dsData.Tables("Visual").Rows(0).Item("Oar")
        Else
            If gvboolCommit Then
                gvboolNew = True
            Else
                gvboolNew = False
                GetVisual(CreateVisual)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Removes the row for the current key. The fields and gvintVisualId are left untouched, so a
    ''' following Save would update a row that no longer exists.
    ''' </summary>
    Friend Sub Delete()
        Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
        Dim cmdCommand As New OleDbCommand("DELETE FROM Visual WHERE VisualID = @VisualID", conCN)

        conCN.Open()
        ' Binds the current key at execution time, so it reflects any id a prior Save or SaveAs
        ' assigned.
        cmdCommand.Parameters.Add("@VisualID", gvintVisualId)
        cmdCommand.ExecuteNonQuery()
        conCN.Close()
    End Sub
    ''' <summary>
    ''' Returns a second Visual with this object's colours under a new key. CreateVisual runs on
    ''' this instance, so it inserts this object's field values, and the VisualId setter on the copy
    ''' then loads that new row into it.
    ''' </summary>
    Friend Function Copy() As Visual
        Dim vis As New Visual

        vis.VisualId = CreateVisual()
        Return vis
    End Function

    ''' <summary>
    ''' Persists the fields. It updates the existing row unless the last lookup marked the object
    ''' new, in which case it inserts one and adopts the issued key.
    ''' </summary>
    Friend Sub Save()
        If Not gvboolNew Then
            Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
            ' The Add calls below must stay in the same order as the placeholders here, because
            ' OleDb ignores the parameter names. VisualID comes last because the WHERE clause is
            ' last.
            Dim cmdCommand As New OleDbCommand("Update Visual Set Hair = @Hair, Skin = @Skin, Shirt = @Shirt, Shorts = @Shorts, Boat = @Boat, Oar = @Oar Where VisualId = @VisualId", conCN)

            conCN.Open()
            cmdCommand.Parameters.Add("Hair", gvintHair)
            cmdCommand.Parameters.Add("Skin", gvintSkin)
            cmdCommand.Parameters.Add("Shirt", gvintShirt)
            cmdCommand.Parameters.Add("Shorts", gvintShorts)
            cmdCommand.Parameters.Add("Boat", gvintBoat)
            cmdCommand.Parameters.Add("Oar", gvstrOar)
            cmdCommand.Parameters.Add("VisualID", gvintVisualId)
            cmdCommand.ExecuteNonQuery()
            cmdCommand.Parameters.Clear()
            conCN.Close()
            conCN.Dispose()

        Else
            ' After this the object counts as loaded, so a second Save updates this row instead of
            ' inserting another.
            gvintVisualId = CreateVisual()
            gvboolNew = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the fields over another existing row and then treats that row as this object's. An id
    ''' with no row updates nothing, yet it is still adopted.
    ''' </summary>
    Friend Sub SaveAs(ByVal VisualID As Integer)
        Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
        Dim cmdCommand As New OleDbCommand("Update Visual Set Hair = @Hair, Skin = @Skin, Shirt = @Shirt, Shorts = @Shorts, Boat = @Boat, Oar = @Oar Where VisualId = @VisualId", conCN)

        conCN.Open()
        cmdCommand.Parameters.Add("Hair", gvintHair)
        cmdCommand.Parameters.Add("Skin", gvintSkin)
        cmdCommand.Parameters.Add("Shirt", gvintShirt)
        cmdCommand.Parameters.Add("Shorts", gvintShorts)
        cmdCommand.Parameters.Add("Boat", gvintBoat)
        cmdCommand.Parameters.Add("Oar", gvstrOar)
        cmdCommand.Parameters.Add("VisualID", VisualID)
        cmdCommand.ExecuteNonQuery()
        cmdCommand.Parameters.Clear()
        conCN.Close()
        conCN.Dispose()

        gvintVisualId = VisualID
    End Sub
    ''' <summary>
    ''' Writes a single column for the current key when RequireCommit is False, which lets property
    ''' changes reach the database one at a time.
    ''' </summary>
    Private Sub SetValue(ByVal Field As String, ByVal Value As Object)
        If gvboolCommit Then Exit Sub

        Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
        ' The column name goes into the SQL text because a column cannot be a parameter. Its only
        ' callers are the six setters, each passing its own fixed column name.
        Dim cmdCommand As New OleDbCommand("Update Visual Set " & Field & " = @Value Where VisualId = @VisualId", conCN)

        conCN.Open()
        cmdCommand.Parameters.Add("Value", Value)
        cmdCommand.Parameters.Add("VisualID", gvintVisualId)
        cmdCommand.ExecuteNonQuery()
        cmdCommand.Parameters.Clear()
        conCN.Close()
        conCN.Dispose()
    End Sub


    ''' <summary>
    ''' Inserts a Visual row holding the current field values under the next free key and returns
    ''' that key. It does not change gvintVisualId or gvboolNew; callers such as Save and Copy
    ''' decide what to do with the result.
    ''' </summary>
    Public Function CreateVisual() As Integer
        Dim intID As Integer

        intID = db.GetNextID("Visual", "VisualID")
        Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
        Dim cmdCommand As New OleDbCommand(db.sqlInsertVisual, conCN)

        ' Added in the order of db.sqlInsertVisual's placeholders, since OleDb binds by position.
        cmdCommand.Parameters.Add("VisualID", intID)
        cmdCommand.Parameters.Add("Hair", gvintHair)
        cmdCommand.Parameters.Add("Skin", gvintSkin)
        cmdCommand.Parameters.Add("Shirt", gvintShirt)
        cmdCommand.Parameters.Add("Shorts", gvintShorts)
        cmdCommand.Parameters.Add("Boat", gvintBoat)
        cmdCommand.Parameters.Add("Oar", gvstrOar)

        conCN.Open()
        cmdCommand.ExecuteNonQuery()
        conCN.Close()
        conCN.Dispose()

        Return intID
    End Function

    ''' <summary>
    ''' Builds a theme preview from one base picture. The shirt colour is applied through the top
    ''' mask and the boat colour through the bottom mask, both taken from the theme's Visual, or
    ''' from this object when the theme has none.
    ''' </summary>
    Public Function GetThemeImage(ByVal VisualThemeID As Integer) As Atalasoft.ImgX6Net.ImgX
        ' The result and each layer are separate loads of the same base file, so tinting one layer
        ' never alters the picture the next layer starts from.
        Dim imgx_VisualTheme As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\theme_base.jpg", "GetThemeImage"))
        Dim imgx_VisualThemeMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\theme_base.jpg", "GetThemeImage"))

        Dim imgx_VisualThemeBoat As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\theme_base.jpg", "GetThemeImage"))
        ' The top and bottom masks mark the two regions the two colour passes may touch.
        Dim imgx_VisualThemeBoatMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\theme_mask_top.jpg", "GetThemeImage"))
        Dim imgx_VisualThemeBoatMaskBottom As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\theme_mask_bottom.jpg", "GetThemeImage"))

        Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
        Dim adpAdapter As New OleDbDataAdapter
        Dim dsData As New DataSet

        adpAdapter.SelectCommand = New OleDbCommand("SELECT Visual.Shirt, Visual.Shorts, Visual.Boat FROM Visual INNER JOIN VisualTheme ON Visual.VisualId = VisualTheme.VisualId WHERE VisualThemeId = @VisualThemeId", conCN)
        adpAdapter.SelectCommand.Parameters.Add("VisualThemeId", OleDbType.Integer).Value = VisualThemeID
        conCN.Open()
        adpAdapter.Fill(dsData, "RowData")
        conCN.Close()
        conCN.Dispose()

        If dsData.Tables("RowData").Rows.Count > 0 Then
            ' Row values are passed straight to Color.FromArgb, so the stored numbers must be
            ' packed ARGB in the same form as this object's fields.
            ApplyColourChanges(imgx_VisualTheme, imgx_VisualThemeMask, imgx_VisualThemeBoatMask, Color.FromArgb(dsData.Tables("RowData").Rows(0).Item("Shirt")))
            ApplyColourChanges(imgx_VisualTheme, imgx_VisualThemeBoat, imgx_VisualThemeBoatMaskBottom, Color.FromArgb(dsData.Tables("RowData").Rows(0).Item("Boat")))
        Else
            ' With no matching theme, this object's own Shirt and Boat colours are used.
            ApplyColourChanges(imgx_VisualTheme, imgx_VisualThemeMask, imgx_VisualThemeBoatMask, Color.FromArgb(Shirt))
            ApplyColourChanges(imgx_VisualTheme, imgx_VisualThemeBoat, imgx_VisualThemeBoatMaskBottom, Color.FromArgb(Boat))
        End If

        Return imgx_VisualTheme
    End Function

    ''' <summary>
    ''' Builds the same two-layer theme picture, finding the theme by its Description text instead
    ''' of its id. The second pass uses the Shorts colour.
    ''' </summary>
    Public Function GetThemeImageByDescription(ByVal Description As String) As Atalasoft.ImgX6Net.ImgX
        Dim imgx_VisualTheme As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\theme_base.jpg", "GetThemeImage"))
        Dim imgx_VisualThemeMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\theme_base.jpg", "GetThemeImage"))

        Dim imgx_VisualThemeBoat As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\theme_base.jpg", "GetThemeImage"))
        Dim imgx_VisualThemeBoatMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\theme_mask_top.jpg", "GetThemeImage"))
        Dim imgx_VisualThemeBoatMaskBottom As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\theme_mask_bottom.jpg", "GetThemeImage"))

        Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
        Dim adpAdapter As New OleDbDataAdapter
        Dim dsData As New DataSet

        adpAdapter.SelectCommand = New OleDbCommand("SELECT Visual.Shirt, Visual.Shorts, Visual.Boat FROM Visual INNER JOIN VisualTheme ON Visual.VisualId = VisualTheme.VisualId WHERE VisualTheme.Description = @Description", conCN)
        ' A Nothing description becomes an empty string, so the parameter always has a value and
        ' simply matches no rows.
        adpAdapter.SelectCommand.Parameters.Add("Description", OleDbType.VarWChar).Value = If(Description, "")
        conCN.Open()
        adpAdapter.Fill(dsData, "RowData")
        conCN.Close()
        conCN.Dispose()

        If dsData.Tables("RowData").Rows.Count > 0 Then
            ApplyColourChanges(imgx_VisualTheme, imgx_VisualThemeMask, imgx_VisualThemeBoatMask, Color.FromArgb(dsData.Tables("RowData").Rows(0).Item("Shirt")))
            ApplyColourChanges(imgx_VisualTheme, imgx_VisualThemeBoat, imgx_VisualThemeBoatMaskBottom, Color.FromArgb(dsData.Tables("RowData").Rows(0).Item("Shorts")))
        Else
            ApplyColourChanges(imgx_VisualTheme, imgx_VisualThemeMask, imgx_VisualThemeBoatMask, Color.FromArgb(Shirt))
            ApplyColourChanges(imgx_VisualTheme, imgx_VisualThemeBoat, imgx_VisualThemeBoatMaskBottom, Color.FromArgb(Shorts))
        End If

        Return imgx_VisualTheme
    End Function


    ''' <summary>
    ''' Composes the rower picture from this object's four colours. The mask set is chosen by the
    ''' gender text from clsUser.GetGender, which becomes part of each file name.
    ''' </summary>
    Public Function GetRowerImage() As Atalasoft.ImgX6Net.ImgX
        ' For example, a gender text of Male gives masks\rower_Male_base.jpg, and the masks follow
        ' the same pattern with _mask_hair and the others.
        Dim imgx_Rower As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_base.jpg", "GetRowerImage"))

        ' One fresh copy of the base for each coloured part; ApplyColourChanges tints the copy and
        ' draws it over imgx_Rower.
        Dim imgx_RowerHair As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_base.jpg", "GetRowerImage"))
        Dim imgx_RowerSkin As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_base.jpg", "GetRowerImage"))
        Dim imgx_RowerShirt As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_base.jpg", "GetRowerImage"))
        Dim imgx_RowerShorts As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_base.jpg", "GetRowerImage"))

        Dim imgx_RowerHairMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_mask_hair.jpg", "GetRowerImage"))
        Dim imgx_RowerSkinMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_mask_skin.jpg", "GetRowerImage"))
        Dim imgx_RowerShirtMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_mask_shirt.jpg", "GetRowerImage"))
        Dim imgx_RowerShortsMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_mask_shorts.jpg", "GetRowerImage"))

        ' Layers are drawn in this order, so where masks overlap, a later part covers an earlier
        ' one.
        ApplyColourChanges(imgx_Rower, imgx_RowerHair, imgx_RowerHairMask, Color.FromArgb(Hair))
        ApplyColourChanges(imgx_Rower, imgx_RowerSkin, imgx_RowerSkinMask, Color.FromArgb(Skin))
        ApplyColourChanges(imgx_Rower, imgx_RowerShirt, imgx_RowerShirtMask, Color.FromArgb(Shirt))
        ApplyColourChanges(imgx_Rower, imgx_RowerShorts, imgx_RowerShortsMask, Color.FromArgb(Shorts))

        Return imgx_Rower
    End Function
    ''' <summary>
    ''' Rower picture for a venue entry. The gender comes from the given value through
    ''' clsUser.GetGenderFromInternet, and the colours come from the theme's Visual, or from this
    ''' object's fields when the theme has none.
    ''' </summary>
    Public Function GetVenueRowerImage(ByVal Gender As SessionServer.GenderEnum, ByVal VisualThemeID As Integer) As Atalasoft.ImgX6Net.ImgX
        Dim GenderText As String = clsUser.GetGenderFromInternet(Gender)
        Dim imgx_Rower As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & GenderText & "_base.jpg", "GetRowerImage"))

        Dim imgx_RowerHair As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & GenderText & "_base.jpg", "GetRowerImage"))
        Dim imgx_RowerSkin As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & GenderText & "_base.jpg", "GetRowerImage"))
        Dim imgx_RowerShirt As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & GenderText & "_base.jpg", "GetRowerImage"))
        Dim imgx_RowerShorts As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & GenderText & "_base.jpg", "GetRowerImage"))

        Dim imgx_RowerHairMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & GenderText & "_mask_hair.jpg", "GetRowerImage"))
        Dim imgx_RowerSkinMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & GenderText & "_mask_skin.jpg", "GetRowerImage"))
        Dim imgx_RowerShirtMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & GenderText & "_mask_shirt.jpg", "GetRowerImage"))
        Dim imgx_RowerShortsMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & GenderText & "_mask_shorts.jpg", "GetRowerImage"))

        Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
        Dim adpAdapter As New OleDbDataAdapter
        Dim dsData As New DataSet

        ' Persists this object first (an update, or an insert when it is marked new), although the
        ' colours drawn below come from the theme query.
        Save()
        adpAdapter.SelectCommand = New OleDbCommand("SELECT Visual.Hair, Visual.Skin, Visual.Shirt, Visual.Shorts, Visual.Boat, Visual.Oar FROM Visual INNER JOIN VisualTheme ON Visual.VisualId = VisualTheme.VisualId WHERE VisualThemeId = @VisualThemeId", conCN)
        adpAdapter.SelectCommand.Parameters.Add("VisualThemeId", OleDbType.Integer).Value = VisualThemeID
        conCN.Open()
        adpAdapter.Fill(dsData, "RowData")
        conCN.Close()
        conCN.Dispose()

        If dsData.Tables("RowData").Rows.Count > 0 Then
            ApplyColourChanges(imgx_Rower, imgx_RowerHair, imgx_RowerHairMask, Color.FromArgb(dsData.Tables("RowData").Rows(0).Item("Hair")))
            ApplyColourChanges(imgx_Rower, imgx_RowerSkin, imgx_RowerSkinMask, Color.FromArgb(dsData.Tables("RowData").Rows(0).Item("Skin")))
            ApplyColourChanges(imgx_Rower, imgx_RowerShirt, imgx_RowerShirtMask, Color.FromArgb(dsData.Tables("RowData").Rows(0).Item("Shirt")))
            ApplyColourChanges(imgx_Rower, imgx_RowerShorts, imgx_RowerShortsMask, Color.FromArgb(dsData.Tables("RowData").Rows(0).Item("Shorts")))
        Else
            ApplyColourChanges(imgx_Rower, imgx_RowerHair, imgx_RowerHairMask, Color.FromArgb(Hair))
            ApplyColourChanges(imgx_Rower, imgx_RowerSkin, imgx_RowerSkinMask, Color.FromArgb(Skin))
            ApplyColourChanges(imgx_Rower, imgx_RowerShirt, imgx_RowerShirtMask, Color.FromArgb(Shirt))
            ApplyColourChanges(imgx_Rower, imgx_RowerShorts, imgx_RowerShortsMask, Color.FromArgb(Shorts))
        End If

        Return imgx_Rower
    End Function

    ''' <summary>
    ''' Rower picture built only from data carried by the internet rower object, with no database
    ''' access; the same mask layering applies.
    ''' </summary>
    Public Function GetInternetRowerImage(ByVal InternetRower As com_solvonixwww.InternetRower) As Atalasoft.ImgX6Net.ImgX
        Dim Gender As String = clsUser.GetGenderFromInternet(InternetRower.Gender)
        Dim imgx_Rower As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & Gender & "_base.jpg", "GetInternetRowerImage"))

        Dim imgx_RowerHair As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & Gender & "_base.jpg", "GetInternetRowerImage"))
        Dim imgx_RowerSkin As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & Gender & "_base.jpg", "GetInternetRowerImage"))
        Dim imgx_RowerShirt As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & Gender & "_base.jpg", "GetInternetRowerImage"))
        Dim imgx_RowerShorts As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & Gender & "_base.jpg", "GetInternetRowerImage"))

        Dim imgx_RowerHairMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & Gender & "_mask_hair.jpg", "GetInternetRowerImage"))
        Dim imgx_RowerSkinMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & Gender & "_mask_skin.jpg", "GetInternetRowerImage"))
        Dim imgx_RowerShirtMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & Gender & "_mask_shirt.jpg", "GetInternetRowerImage"))
        Dim imgx_RowerShortsMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & Gender & "_mask_shorts.jpg", "GetInternetRowerImage"))

        ApplyColourChanges(imgx_Rower, imgx_RowerHair, imgx_RowerHairMask, Color.FromArgb(InternetRower.RowerVisual.hair))
        ApplyColourChanges(imgx_Rower, imgx_RowerSkin, imgx_RowerSkinMask, Color.FromArgb(InternetRower.RowerVisual.skin))
        ApplyColourChanges(imgx_Rower, imgx_RowerShirt, imgx_RowerShirtMask, Color.FromArgb(InternetRower.RowerVisual.shirt))
        ApplyColourChanges(imgx_Rower, imgx_RowerShorts, imgx_RowerShortsMask, Color.FromArgb(InternetRower.RowerVisual.shorts))

        Return imgx_Rower
    End Function


    ''' <summary>
    ''' Returns Male or Female for a stored row, which matches the text used in the mask file names.
    ''' When the row is missing, it falls back to clsUser.GetGender.
    ''' </summary>
    Public Function GetRowGender(ByVal RowID As Integer) As String
        Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
        Dim adpAdapter As New OleDbDataAdapter
        Dim dsData As New DataSet

        ' Only the code M maps to Male; every other stored value maps to Female.
        adpAdapter.SelectCommand = New OleDbCommand("Select IIF(Gender = 'M', 'Male', 'Female') as GenderName FROM [Row] WHERE RowId = @RowId", conCN)
        adpAdapter.SelectCommand.Parameters.Add("RowId", OleDbType.Integer).Value = RowID
        conCN.Open()
        adpAdapter.Fill(dsData, "RowData")
        conCN.Close()
        conCN.Dispose()

        If dsData.Tables("RowData").Rows.Count > 0 Then
            Return dsData.Tables("RowData").Rows(0).Item("GenderName")
        Else
            Return clsUser.GetGender
        End If

    End Function

    ''' <summary>
    ''' Name saved with a past row, or the fixed label Past Row when the id matches nothing.
    ''' </summary>
    Public Function GetRowerName(ByVal RowID As Integer) As String
        Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
        Dim adpAdapter As New OleDbDataAdapter
        Dim dsData As New DataSet

        adpAdapter.SelectCommand = New OleDbCommand("Select Name FROM [Row] WHERE RowId = @RowId", conCN)
        adpAdapter.SelectCommand.Parameters.Add("RowId", OleDbType.Integer).Value = RowID
        conCN.Open()
        adpAdapter.Fill(dsData, "RowData")
        conCN.Close()
        conCN.Dispose()

        If dsData.Tables("RowData").Rows.Count > 0 Then
            Return dsData.Tables("RowData").Rows(0).Item("Name")
        Else
            Return "Past Row"
        End If

    End Function

    ''' <summary>
    ''' Name of a pace boat, or the fixed label Pace Boat when the id matches nothing.
    ''' </summary>
    Public Function GetPaceBoatName(ByVal BoatID As Integer) As String
        Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
        Dim adpAdapter As New OleDbDataAdapter
        Dim dsData As New DataSet

        adpAdapter.SelectCommand = New OleDbCommand("Select Name FROM [Boat] WHERE BoatId = @BoatId", conCN)
        adpAdapter.SelectCommand.Parameters.Add("BoatId", OleDbType.Integer).Value = BoatID
        conCN.Open()
        adpAdapter.Fill(dsData, "BoatData")
        conCN.Close()
        conCN.Dispose()

        If dsData.Tables("BoatData").Rows.Count > 0 Then
            Return dsData.Tables("BoatData").Rows(0).Item("Name")
        Else
            Return "Pace Boat"
        End If

    End Function

    ''' <summary>
    ''' Draws the rower saved with a past row, using that row's gender for the masks and its four
    ''' colour columns for the tints, or this object's colours when the row is gone.
    ''' </summary>
    Public Function GetRowImage(ByVal intRowID As Integer) As Atalasoft.ImgX6Net.ImgX
        Dim RowGender As String = GetRowGender(intRowID)

        Dim imgx_Rower As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_base.jpg", "GetRowImage"))

        Dim imgx_RowerHair As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_base.jpg", "GetRowImage"))
        Dim imgx_RowerSkin As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_base.jpg", "GetRowImage"))
        Dim imgx_RowerShirt As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_base.jpg", "GetRowImage"))
        Dim imgx_RowerShorts As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_base.jpg", "GetRowImage"))

        Dim imgx_RowerHairMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_mask_hair.jpg", "GetRowImage"))
        Dim imgx_RowerSkinMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_mask_skin.jpg", "GetRowImage"))
        Dim imgx_RowerShirtMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_mask_shirt.jpg", "GetRowImage"))
        Dim imgx_RowerShortsMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_mask_shorts.jpg", "GetRowImage"))

        Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
        Dim adpAdapter As New OleDbDataAdapter
        Dim dsData As New DataSet

        ' The Row table holds its own colour columns, named with a Colour suffix, rather than a
        ' link to Visual.
        adpAdapter.SelectCommand = New OleDbCommand("Select HairColour, SkinColour, ShirtColour, ShortsColour from [Row] where RowId = @RowId", conCN)
        adpAdapter.SelectCommand.Parameters.Add("RowId", OleDbType.Integer).Value = intRowID
        conCN.Open()
        adpAdapter.Fill(dsData, "RowData")
        conCN.Close()
        conCN.Dispose()

        If dsData.Tables("RowData").Rows.Count > 0 Then
            ApplyColourChanges(imgx_Rower, imgx_RowerHair, imgx_RowerHairMask, Color.FromArgb(dsData.Tables("RowData").Rows(0).Item("HairColour")))
            ApplyColourChanges(imgx_Rower, imgx_RowerSkin, imgx_RowerSkinMask, Color.FromArgb(dsData.Tables("RowData").Rows(0).Item("SkinColour")))
            ApplyColourChanges(imgx_Rower, imgx_RowerShirt, imgx_RowerShirtMask, Color.FromArgb(dsData.Tables("RowData").Rows(0).Item("ShirtColour")))
            ApplyColourChanges(imgx_Rower, imgx_RowerShorts, imgx_RowerShortsMask, Color.FromArgb(dsData.Tables("RowData").Rows(0).Item("ShortsColour")))
        Else
            ApplyColourChanges(imgx_Rower, imgx_RowerHair, imgx_RowerHairMask, Color.FromArgb(Hair))
            ApplyColourChanges(imgx_Rower, imgx_RowerSkin, imgx_RowerSkinMask, Color.FromArgb(Skin))
            ApplyColourChanges(imgx_Rower, imgx_RowerShirt, imgx_RowerShirtMask, Color.FromArgb(Shirt))
            ApplyColourChanges(imgx_Rower, imgx_RowerShorts, imgx_RowerShortsMask, Color.FromArgb(Shorts))
        End If

        Return imgx_Rower
    End Function

    ''' <summary>
    ''' Same as GetRowGender, read from the Boat table for a pace boat.
    ''' </summary>
    Public Function GetPaceBoatGender(ByVal intPaceBoatID As Integer) As String
        Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
        Dim adpAdapter As New OleDbDataAdapter
        Dim dsData As New DataSet

        adpAdapter.SelectCommand = New OleDbCommand("Select IIF(Gender = 'M', 'Male', 'Female') as GenderName FROM [Boat] WHERE BoatId = @BoatId", conCN)
        adpAdapter.SelectCommand.Parameters.Add("BoatId", OleDbType.Integer).Value = intPaceBoatID
        conCN.Open()
        adpAdapter.Fill(dsData, "RowData")
        conCN.Close()
        conCN.Dispose()

        If dsData.Tables("RowData").Rows.Count > 0 Then
            Return dsData.Tables("RowData").Rows(0).Item("GenderName")
        Else
            Return clsUser.GetGender
        End If

    End Function

    ''' <summary>
    ''' Draws a pace boat's rower, with the gender read from the Boat row and the colours from the
    ''' Visual linked to that boat.
    ''' </summary>
    Public Function GetPaceBoatImage(ByVal intPaceBoatID As Integer) As Atalasoft.ImgX6Net.ImgX
        Dim RowGender As String = GetPaceBoatGender(intPaceBoatID)
        Dim Rower As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_base.jpg", "GetPaceBoatImage"))

        Dim RowerHair As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_base.jpg", "GetPaceBoatImage"))
        Dim RowerSkin As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_base.jpg", "GetPaceBoatImage"))
        Dim RowerShirt As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_base.jpg", "GetPaceBoatImage"))
        Dim RowerShorts As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_base.jpg", "GetPaceBoatImage"))

        Dim RowerHairMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_mask_hair.jpg", "GetPaceBoatImage"))
        Dim RowerSkinMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_mask_skin.jpg", "GetPaceBoatImage"))
        Dim RowerShirtMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_mask_shirt.jpg", "GetPaceBoatImage"))
        Dim RowerShortsMask As New Atalasoft.ImgX6Net.ImgX(CheckFile(dirMedia & "\masks\rower_" & RowGender & "_mask_shorts.jpg", "GetPaceBoatImage"))

        Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
        Dim adpAdapter As New OleDbDataAdapter
        Dim dsData As New DataSet

        ' Persists this object before the read, as GetVenueRowerImage does; the colours used still
        ' come from the boat's Visual.
        Save()
        adpAdapter.SelectCommand = New OleDbCommand("SELECT Visual.Hair, Visual.Skin, Visual.Shirt, Visual.Shorts, Visual.Boat, Visual.Oar FROM Visual INNER JOIN Boat ON Visual.VisualId = Boat.VisualId WHERE BoatId = @BoatId", conCN)
        adpAdapter.SelectCommand.Parameters.Add("BoatId", OleDbType.Integer).Value = intPaceBoatID
        conCN.Open()
        adpAdapter.Fill(dsData, "RowData")
        conCN.Close()
        conCN.Dispose()

        If dsData.Tables("RowData").Rows.Count > 0 Then
            ApplyColourChanges(Rower, RowerHair, RowerHairMask, Color.FromArgb(dsData.Tables("RowData").Rows(0).Item("Hair")))
            ApplyColourChanges(Rower, RowerSkin, RowerSkinMask, Color.FromArgb(dsData.Tables("RowData").Rows(0).Item("Skin")))
            ApplyColourChanges(Rower, RowerShirt, RowerShirtMask, Color.FromArgb(dsData.Tables("RowData").Rows(0).Item("Shirt")))
            ApplyColourChanges(Rower, RowerShorts, RowerShortsMask, Color.FromArgb(dsData.Tables("RowData").Rows(0).Item("Shorts")))
        Else
            ApplyColourChanges(Rower, RowerHair, RowerHairMask, Color.FromArgb(Hair))
            ApplyColourChanges(Rower, RowerSkin, RowerSkinMask, Color.FromArgb(Skin))
            ApplyColourChanges(Rower, RowerShirt, RowerShirtMask, Color.FromArgb(Shirt))
            ApplyColourChanges(Rower, RowerShorts, RowerShortsMask, Color.FromArgb(Shorts))
        End If

        Return Rower
    End Function

    ''' <summary>
    ''' The boat texture: a plain picture in the boat colour. intType picks where the colour comes
    ''' from, as in GetOarImage: 1 or 2 a Row, 4 a Boat's Visual, 8 a theme's Visual, anything else
    ''' this object's Boat. A missing row or a Null colour also falls back to Boat. The lane and
    ''' description are taken as the lanes pass them; the texture carries the colour only.
    ''' </summary>
    Public Function GetBoatImage(ByVal intType As Integer, ByVal intLane As Integer, Optional ByVal intID As Integer = 0, Optional ByVal Description As String = "") As Atalasoft.ImgX6Net.ImgX
        ' Starts from this object's colour, so every path that finds no value keeps it.
        Dim BoatColour As Long = Boat
        Dim strSQL As String = ""

        Select Case intType
            Case 1, 2
                strSQL = "Select BoatColour from [Row] where RowId = @ID"
            Case 4
                strSQL = "SELECT Visual.Boat FROM Visual INNER JOIN Boat ON Visual.VisualId = Boat.VisualId WHERE BoatId = @ID"
            Case 8
                strSQL = "SELECT Visual.Boat FROM Visual INNER JOIN VisualTheme ON Visual.VisualId = VisualTheme.VisualId WHERE VisualThemeId = @ID"
        End Select

        ' Type codes outside 1, 2, 4 and 8 leave strSQL empty, skip the database and use this
        ' object's colour.
        If strSQL <> "" Then
            Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
            Dim adpAdapter As New OleDbDataAdapter
            Dim dsData As New DataSet

            adpAdapter.SelectCommand = New OleDbCommand(strSQL, conCN)
            adpAdapter.SelectCommand.Parameters.Add("ID", OleDbType.Integer).Value = intID
            conCN.Open()
            adpAdapter.Fill(dsData, "RowData")
            conCN.Close()
            conCN.Dispose()

            ' Item(0) is the single column each of the three queries selects, whichever table it
            ' came from.
            If dsData.Tables("RowData").Rows.Count > 0 AndAlso Not IsDBNull(dsData.Tables("RowData").Rows(0).Item(0)) Then
                BoatColour = dsData.Tables("RowData").Rows(0).Item(0)
            End If
        End If

        ' A 128 by 128 24-bit RGB image filled with one colour serves as the boat texture.
        Return New Atalasoft.ImgX6Net.ImgX(128, 128, Color.FromArgb(BoatColour), Atalasoft.ImgX6Interop.ImgX_ImageTypes.ixitRGB_24)
    End Function

    ''' <summary>
    ''' Same texture as GetBoatImage, in the internet rower's own boat colour.
    ''' </summary>
    Public Function GetInternetBoatImage(ByVal InternetRower As com_solvonixwww.InternetRower, ByVal intLane As Integer) As Atalasoft.ImgX6Net.ImgX
        Return New Atalasoft.ImgX6Net.ImgX(128, 128, Color.FromArgb(InternetRower.RowerVisual.Boat), Atalasoft.ImgX6Interop.ImgX_ImageTypes.ixitRGB_24)
    End Function
    ''' <summary>
    ''' Builds a short label for a lane. Examples with lane 3: an empty or blank name gives I3, "a"
    ''' gives A3, "jo" gives Jo, "john smith" gives JS, and "john" gives Jo.
    ''' </summary>
    Public Function GetInitials(ByVal Name As String, ByVal Lane As Integer) As String
        Dim Initials As String
        Dim intLen As Integer

        ' Trimming first means surrounding spaces neither count toward the length nor act as the
        ' separator.
        Initials = Trim(Name)
        intLen = Len(Initials)
        Select Case intLen
            Case 0
                Return "I" & Lane
            Case 1
                Return UCase(Initials & Lane)
            Case 2
                Return StrConv(Initials, VbStrConv.ProperCase)
            Case Else
                ' InStr returns 0 when there is no space, which reads as False. Otherwise the
                ' letter after the first space becomes the second initial.
                If InStr(Initials, " ") Then
                    Return UCase(Left(Initials, 1) & Mid(Initials, InStr(Initials, " ") + 1, 1))
                Else
                    Return StrConv(Left(Initials, 2), VbStrConv.ProperCase)
                End If
        End Select

    End Function

    ''' <summary>
    ''' Tints one part of a picture. The mask becomes imgImage's alpha channel, the colour shifts
    ''' imgImage's channels, and the result is drawn onto imgOriginal through that alpha. Each layer
    ''' must be a separate copy of the base, because it is altered here.
    ''' </summary>
    Private Sub ApplyColourChanges(ByVal imgOriginal As Atalasoft.ImgX6Net.ImgX, ByVal imgImage As Atalasoft.ImgX6Net.ImgX, ByVal imgMask As Atalasoft.ImgX6Net.ImgX, ByVal colColour As Color)
        Dim byt_AlphaTable(255) As Byte
        Dim intCounter As Integer

        ' Inverting table: entry i holds 255 - i. For example, 0 maps to 255, 100 to 155 and 255
        ' to 0.
        For intCounter = 0 To 255
            byt_AlphaTable(intCounter) = CByte(255 - intCounter)
        Next

        imgImage.Channels.SetAlphaFromMask(imgMask.Image, False, 0, Atalasoft.ImgX6Interop.ImgX_AlphaMergeTypes.imgxAMTCopy)
        ' After the inversion, dark mask pixels become opaque and light ones transparent, so the
        ' tint shows where the mask is dark.
        imgImage.Channels.ReplaceAlpha(byt_AlphaTable)

        ' Shifts each channel by the colour's distance from 128. For example, R 200, G 100, B 128
        ' shifts red by +72, green by -28 and blue by 0, so a mid-grey colour leaves the layer as
        ' it was.
        imgImage.Channels.AdjustLiteral(colColour.R - 128, colColour.G - 128, colColour.B - 128)

        imgOriginal.Draw.ImageWithAlpha(imgImage.Image)
    End Sub

    ''' <summary>
    ''' Builds the oar blade picture with an emblem file chosen by type code: 1 or 2 reads it from a
    ''' Row, 4 from a Boat's Visual, 8 from a theme's Visual, and any other code uses this object's
    ''' OarEmblem.
    ''' </summary>
    Public Function GetOarImage(ByVal intType As Integer, Optional ByVal intID As Integer = 0) As Atalasoft.ImgX6Net.ImgX
        Dim prebaseImage As New Atalasoft.ImgX6Net.ImgX
        Dim baseImage As New Atalasoft.ImgX6Net.ImgX
        Dim EmblemPath As String

        ' prebaseImage becomes the result; baseImage is only a working surface that the emblem
        ' later replaces.
        prebaseImage.Import.FromFile(CheckFile(dirMedia & "\masks\oarblade_base.jpg", "GetOarImage"))
        baseImage.Import.FromFile(CheckFile(dirMedia & "\masks\oarblade_base.jpg", "GetOarImage"))

        Select Case intType
            Case 1, 2
                Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
                Dim adpAdapter As New OleDbDataAdapter
                Dim dsData As New DataSet

                adpAdapter.SelectCommand = New OleDbCommand("Select OarImage from [Row] where RowId = @RowId", conCN)
                adpAdapter.SelectCommand.Parameters.Add("RowId", OleDbType.Integer).Value = intID
                conCN.Open()
                adpAdapter.Fill(dsData, "RowData")
                conCN.Close()
                conCN.Dispose()

                If dsData.Tables("RowData").Rows.Count > 0 Then
                    ' A Null OarImage becomes an empty string, which IsEmblemInFolder rejects, so
                    ' the plain blade is returned.
                    EmblemPath = IIf(IsDBNull(dsData.Tables("RowData").Rows(0).Item("OarImage")), "", dsData.Tables("RowData").Rows(0).Item("OarImage"))
                Else
                    EmblemPath = OarEmblem
                End If
            Case 4
                Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
                Dim adpAdapter As New OleDbDataAdapter
                Dim dsData As New DataSet

                adpAdapter.SelectCommand = New OleDbCommand("SELECT Visual.Oar FROM Visual INNER JOIN Boat ON Visual.VisualId = Boat.VisualId WHERE BoatId = @BoatId", conCN)
                adpAdapter.SelectCommand.Parameters.Add("BoatId", OleDbType.Integer).Value = intID
                conCN.Open()
                adpAdapter.Fill(dsData, "RowData")
                conCN.Close()
                conCN.Dispose()

                If dsData.Tables("RowData").Rows.Count > 0 Then
                    EmblemPath = dsData.Tables("RowData").Rows(0).Item("Oar")
                Else
                    EmblemPath = OarEmblem
                End If
            Case 8
                Dim conCN As OleDbConnection = New OleDbConnection(db.DBConnectionString)
                Dim adpAdapter As New OleDbDataAdapter
                Dim dsData As New DataSet

                adpAdapter.SelectCommand = New OleDbCommand("SELECT Visual.Oar FROM Visual INNER JOIN VisualTheme ON Visual.VisualId = VisualTheme.VisualId WHERE VisualThemeId = @VisualThemeId", conCN)
                adpAdapter.SelectCommand.Parameters.Add("VisualThemeId", OleDbType.Integer).Value = intID
                conCN.Open()
                adpAdapter.Fill(dsData, "RowData")
                conCN.Close()
                conCN.Dispose()

                If dsData.Tables("RowData").Rows.Count > 0 Then
                    EmblemPath = dsData.Tables("RowData").Rows(0).Item("Oar")
                Else
                    EmblemPath = OarEmblem
                End If
            Case Else
                EmblemPath = OarEmblem
        End Select

        ' The emblem is used only when the name resolves inside the oar emblems folder and the
        ' file exists. Otherwise the bare blade base is returned unchanged.
        If IsEmblemInFolder(EmblemPath) AndAlso System.IO.File.Exists(dirMedia & "\oar emblems\" & EmblemPath) Then
            ' At the Aerial resolution level, no emblem is drawn; instead the blade is
            ' flood-filled with white, starting at its top-left pixel.
            If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Aerial Then
                Dim bwFill As New Atalasoft.ImgX6Interop.ImgX_POINT
                bwFill.X = 0
                bwFill.Y = 0
                prebaseImage.Draw.ForeColor.SetRGBColor(255, 255, 255)
                prebaseImage.Draw.FloodFill(bwFill)
            Else
                Dim fillColor As New Atalasoft.ImgX6Interop.ImgX_Color
                fillColor.SetRGBColor(34, 34, 34)
                ' Replaces the base copy loaded earlier with the emblem file itself.
                baseImage.Import.FromFile(CheckFile(dirMedia & "\oar emblems\" & EmblemPath, "GetOarImage"))
                ' The emblem is resized to 235 by 125, rotated by 169 with the dark fill colour
                ' for the exposed corners, then drawn onto the blade at x 0, y 85.
                baseImage.Effects.Resize(235, 125, Atalasoft.ImgX6Interop.ImgX_ResizeMethods.imgxRSBicubicSharper)
                baseImage.Effects.Rotate(169, fillColor)
                prebaseImage.Draw.Image(baseImage.Image, 0, 85, fillColor)
            End If
        End If

        ' Assigning to the function name sets the return value, the same as Return.
        GetOarImage = prebaseImage
    End Function
    ''' <summary>
    ''' Resolves the emblem name against the emblem folder and accepts it only if the full path
    ''' still starts with that folder's path, ignoring case. For example, USA.jpg passes, while
    ''' ..\masks\oarblade_base.jpg resolves outside the folder and fails.
    ''' </summary>
    Private Function IsEmblemInFolder(ByVal EmblemPath As String) As Boolean
        If String.IsNullOrEmpty(EmblemPath) Then Return False
        Try
            Dim baseFolder As String = System.IO.Path.GetFullPath(dirMedia & "\oar emblems\")
            Dim fullPath As String = System.IO.Path.GetFullPath(dirMedia & "\oar emblems\" & EmblemPath)
            ' Both sides go through GetFullPath, so the comparison sees the same normalised form
            ' with the trailing separator kept.
            Return fullPath.StartsWith(baseFolder, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            ' Names that GetFullPath cannot parse, such as ones with invalid path characters,
            ' count as outside the folder.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same blade and emblem rules as GetOarImage, with the emblem file name supplied directly
    ''' instead of looked up by type code.
    ''' </summary>
    Public Function GetInternetOarImage(ByVal OarImage As String) As Atalasoft.ImgX6Net.ImgX
        Dim prebaseImage As New Atalasoft.ImgX6Net.ImgX
        Dim baseImage As New Atalasoft.ImgX6Net.ImgX
        Dim EmblemPath As String

        prebaseImage.Import.FromFile(CheckFile(dirMedia & "\masks\oarblade_base.jpg", "GetInternetOarImage"))
        baseImage.Import.FromFile(CheckFile(dirMedia & "\masks\oarblade_base.jpg", "GetInternetOarImage"))

        EmblemPath = OarImage

        If IsEmblemInFolder(EmblemPath) AndAlso System.IO.File.Exists(dirMedia & "\oar emblems\" & EmblemPath) Then
            If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Aerial Then
                Dim bwFill As New Atalasoft.ImgX6Interop.ImgX_POINT
                bwFill.X = 0
                bwFill.Y = 0
                prebaseImage.Draw.ForeColor.SetRGBColor(255, 255, 255)
                prebaseImage.Draw.FloodFill(bwFill)
            Else
                Dim fillColor As New Atalasoft.ImgX6Interop.ImgX_Color
                fillColor.SetRGBColor(34, 34, 34)
                baseImage.Import.FromFile(CheckFile(dirMedia & "\oar emblems\" & EmblemPath, "GetInternetOarImage"))
                baseImage.Effects.Resize(235, 125, Atalasoft.ImgX6Interop.ImgX_ResizeMethods.imgxRSBicubicSharper)
                baseImage.Effects.Rotate(169, fillColor)
                prebaseImage.Draw.Image(baseImage.Image, 0, 85, fillColor)
            End If
        End If

        GetInternetOarImage = prebaseImage
    End Function

    ''' <summary>
    ''' Writes a finished rower picture to dirMedia\hires\rower_lane_N.jpg, for example
    ''' rower_lane_3.jpg for lane 3, replacing any earlier file for that lane. When blnSaveToDB is
    ''' True, this object is saved first.
    ''' </summary>
    Public Sub SaveRowerImage(ByRef imgx_Save As Atalasoft.ImgX6Net.ImgX, ByVal intLane As Integer, ByVal blnSaveToDB As Boolean)
        If blnSaveToDB Then     'True if new image, false if reload from database
            Save()
        End If
        imgx_Save.JPGQuality = 100
        imgx_Save.Export.ToFile(dirMedia & "\hires\rower_lane_" & intLane & ".jpg", Atalasoft.ImgX6Interop.ImgX_FileSaveTypes.imgxFormatJPEG, 75)
    End Sub

    ''' <summary>
    ''' Same as SaveRowerImage for the boat texture, written to boat_lane_N.jpg.
    ''' </summary>
    Public Sub SaveBoatImage(ByRef imgx_Save As Atalasoft.ImgX6Net.ImgX, ByVal intLane As Integer, ByVal blnSaveToDB As Boolean)
        If blnSaveToDB Then     'True if new image, false if reload from database
            Save()
        End If
        imgx_Save.JPGQuality = 100
        imgx_Save.Export.ToFile(dirMedia & "\hires\boat_lane_" & intLane & ".jpg", Atalasoft.ImgX6Interop.ImgX_FileSaveTypes.imgxFormatJPEG, 75)
    End Sub

    ''' <summary>
    ''' Same as SaveRowerImage for the oar picture, written to oar_lane_N.jpg.
    ''' </summary>
    Public Sub SaveOarImage(ByRef imgx_Save As Atalasoft.ImgX6Net.ImgX, ByVal intLane As Integer, ByVal blnSaveToDB As Boolean)
        If blnSaveToDB Then     'True if new image, false if reload from database
            Save()
        End If
        imgx_Save.JPGQuality = 100
        imgx_Save.Export.ToFile(dirMedia & "\hires\oar_lane_" & intLane & ".jpg", Atalasoft.ImgX6Interop.ImgX_FileSaveTypes.imgxFormatJPEG, 75)
    End Sub
End Class
