' Loads, edits and stores one appearance record in a Visual table over OLE DB: hair, skin, shirt,
' shorts and boat colours, plus an oar emblem file name. It also renders rower and oar-blade
' pictures. In commit mode, property changes stay in memory until Save inserts or updates the row.
' Otherwise each setter writes its column at once, and GetVisual creates a missing row
' immediately. Rower pictures start from a gender-specific base JPEG; for each of four body areas,
' a copy of the base is tinted inside a mask and drawn over the result by ApplyColourChanges. Oar
' pictures place an emblem file, confined to the emblem folder by GetOarEmblemPath, onto a blade
' base image.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports Atalasoft.ImgX6Net

''' <summary>
''' Each instance holds one Visual record's values in memory; gvintVisualId starts at 0 and is
''' changed only by GetVisual and by Save when it inserts.
''' </summary>
Public Class Visual
    Private gvintVisualId As Integer

    ''' <summary>
    ''' These colour defaults are packed ARGB values later passed to Color.FromArgb. They remain in
    ''' effect when GetVisual finds no row and are what CreateVisual inserts. Any value stored here
    ''' must fit in an Integer for that call.
    ''' </summary>
    Private gvintHair As Long = -7252675
    Private gvintSkin As Long = -1719656
    Private gvintShirt As Long = -1
    Private gvintShorts As Long = -8355712
    Private gvintBoat As Long = -6534400
    ''' <summary>
    ''' This is a bare file name, not a path; GetOarEmblemPath resolves it inside the oar emblems
    ''' folder.
    ''' </summary>
    Private gvstrOar As String = "USA.jpg"
    ''' <summary>
    ''' Starts True, so a new instance buffers property changes until Save; GetVisual reads it to
    ''' decide whether a missing row is created now or at Save.
    ''' </summary>
    Private gvboolCommit As Boolean = True
    ''' <summary>
    ''' Set only by GetVisual and Save; True makes the next Save insert a row instead of updating
    ''' gvintVisualId.
    ''' </summary>
    Private gvboolNew As Boolean

    ''' <summary>
    ''' Assign this before VisualId, because the VisualId setter runs GetVisual, which consults this
    ''' flag when no row matches. Turning it off later does not flush buffered values; Save does
    ''' that.
    ''' </summary>
    Property RequireCommit() As Boolean
        Get
            Return gvboolCommit
        End Get
        Set(ByVal value As Boolean)
            gvboolCommit = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this reloads every colour and the emblem from the database instead of just storing
    ''' the number. With no matching row, the in-memory values stay and the outcome depends on
    ''' RequireCommit.
    ''' </summary>
    Property VisualId() As Integer
        Get
            Return gvintVisualId
        End Get
        Set(ByVal value As Integer)
            GetVisual(value)
        End Set
    End Property

    ''' <summary>
    ''' Every appearance setter follows this pattern: update the field, then SetValue, which writes
    ''' the column at once only outside commit mode. Outside commit mode the row for gvintVisualId
    ''' must already exist, or the update matches nothing.
    ''' </summary>
    Property Hair() As Long
        Get
            Return gvintHair
        End Get
        Set(ByVal value As Long)
            gvintHair = value
            SetValue("Hair", value)
        End Set
    End Property

    Property Skin() As Long
        Get
            Return gvintSkin
        End Get
        Set(ByVal value As Long)
            gvintSkin = value
            SetValue("Skin", value)
        End Set
    End Property

    Property Shirt() As Long
        Get
            Return gvintShirt
        End Get
        Set(ByVal value As Long)
            gvintShirt = value
            SetValue("Shirt", value)
        End Set
    End Property

    Property Shorts() As Long
        Get
            Return gvintShorts
        End Get
        Set(ByVal value As Long)
            gvintShorts = value
            SetValue("Shorts", value)
        End Set
    End Property

    Property Boat() As Long
        Get
            Return gvintBoat
        End Get
        Set(ByVal value As Long)
            gvintBoat = value
            SetValue("Boat", value)
        End Set
    End Property

    ''' <summary>
    ''' Holds a file name only; the oar image methods combine it with the media folder.
    ''' </summary>
    Property OarEmblem() As String
        Get
            Return gvstrOar
        End Get
        Set(ByVal value As String)
            gvstrOar = value
            SetValue("Oar", value)
        End Set
    End Property

    Friend Sub GetVisual(Optional ByVal VisualId As Integer = 0)
        '------------------------------------------
        '  This method populates the properties
        '  for the Visual that corresponds to 
        '  VisualId.   If VisualId is 0, then 
        '  the default Visual Object is returned.
        '
        Dim dba As OleDbDataAdapter
        Dim cnx As OleDbConnection
        Dim ds As DataSet

        cnx = New OleDbConnection(DBConnectionString)
        dba = New OleDbDataAdapter
        ds = New DataSet()

        ' The ID is stored before the lookup, so it is kept even when no row matches, until Save
        ' or the recursive load below replaces it.
        gvintVisualId = VisualId
        '   Read the Visual Information.
        dba.SelectCommand = New OleDbCommand("Select * from Visual where VisualId = @VisualId", cnx)
        ' OLE DB binds parameters by position, not by name, so this single value fills @VisualId.
        dba.SelectCommand.Parameters.Add("VisualId", OleDbType.Integer).Value = VisualId
        cnx.Open()
        ' The adapter fills a DataSet and the connection is closed before any field is read, so no
        ' reader stays open while fields are assigned.
        dba.Fill(ds, "Visual")
        cnx.Close()
        cnx.Dispose()

        ' Only the first row is used; VisualId is expected to identify at most one row.
        If ds.Tables("Visual").Rows.Count > 0 Then
            '   the Visual information exists.
            gvboolNew = False
            ' With Option Strict Off each column is converted implicitly; a DBNull in any of them
            ' raises a conversion error, leaving the fields assigned before it already
            ' overwritten.
            gvintHair = ds.Tables("Visual").Rows(0).Item("Hair")
            gvintSkin = ds.Tables("Visual").Rows(0).Item("Skin")
            gvintShirt = ds.Tables("Visual").Rows(0).Item("Shirt")
            gvintShorts = ds.Tables("Visual").Rows(0).Item("Shorts")
            gvintBoat = ds.Tables("Visual").Rows(0).Item("Boat")
            gvstrOar = ds.Tables("Visual").Rows(0).Item("Oar")
        Else
            '   the Visual information does not exist.
            If gvboolCommit = True Then
                '   IF we are in Commit mode, we will create a new 
                '   Visual when the properties are committed
                '   using Save()
                gvboolNew = True
            Else
                '   IF NOT in Commit mode, we create the new Visual
                '   now and save each property as it is set.
                gvboolNew = False
                ' CreateVisual inserts the values now in memory, so the reload reads back the same
                ' values and moves gvintVisualId to the new ID. Because the row then exists, the
                ' recursion goes only one level deep.
                GetVisual(CreateVisual())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes Visual from DB
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub Delete()
        ' Removes the row for gvintVisualId whether or not it was ever saved; the in-memory values
        ' and flags are left as they are.
        Dim cnx As New OleDbConnection(DBConnectionString)
        ' The command text given here is replaced before execution; only the connection binding is
        ' kept.
        Dim cmd As New OleDbCommand(db.sqlDuplicateBoatCheck, cnx)

        cnx.Open()
        ' The parameter name differs from the placeholder, but OLE DB matches by position, so this
        ' value fills @VisualId.
        cmd.Parameters.Add("BoatId", gvintVisualId)
        cmd.CommandText = "Delete from Visual where VisualId = @VisualId"
        cmd.ExecuteNonQuery()
        cnx.Close()

    End Sub

    ''' <summary>
    ''' Creates a copy of the Visual in the DB
    ''' </summary>
    ''' <remarks></remarks>
    Friend Function Copy() As Visual
        '------------------------------------------
        '  This method creates a new Visual with the 
        '  same properties as an existing Visual
        '
        Copy = New Visual()
        ' CreateVisual runs on this instance, so the new row gets this object's in-memory values,
        ' including unsaved commit-mode edits. Assigning VisualId then makes the copy load that
        ' row, with the copy's RequireCommit left at True.
        Copy.VisualId = CreateVisual()
    End Function


    ''' <summary>
    ''' In commit mode this is the only method that writes the record; outside commit mode it
    ''' rewrites all columns that the setters already wrote one by one.
    ''' </summary>
    Friend Sub Save()
        '------------------------------------------
        '  This method writes the current properites
        '  to the DB.

        If gvboolNew Then
            '   we need to create a new Visual and return
            '   the new VisualId
            gvintVisualId = CreateVisual()
            ' Clearing the flag makes the next Save update the row just inserted instead of
            ' inserting another.
            gvboolNew = False
        Else
            '   we need to write the current property settings
            '   to the current VisualId
            Dim cnx As New OleDbConnection(DBConnectionString)
            ' The parameters below must be added in placeholder order, because OLE DB ignores
            ' their names.
            Dim cmd As New OleDbCommand("Update Visual Set Hair = @Hair, Skin = @Skin, Shirt = @Shirt, Shorts = @Shorts, Boat = @Boat, Oar = @Oar Where VisualId = @VisualId", cnx)

            cnx.Open()
            cmd.Parameters.Add("Hair", gvintHair)
            cmd.Parameters.Add("Skin", gvintSkin)
            cmd.Parameters.Add("Shirt", gvintShirt)
            cmd.Parameters.Add("Shorts", gvintShorts)
            cmd.Parameters.Add("Boat", gvintBoat)
            cmd.Parameters.Add("Oar", gvstrOar)
            cmd.Parameters.Add("VisualID", gvintVisualId)

            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            cnx.Close()
            cnx.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Field is concatenated into the SQL text, so it must be one of the column names the property
    ''' setters pass; the value itself goes through a parameter.
    ''' </summary>
    Private Sub SetValue(ByVal Field As String, ByVal Value As Object)
        '------------------------------------------
        '   Save Field to current Visual
        '   IF in commit mode, do nothing.
        '   (See method Save() for more info.)
        If gvboolCommit Then
            '   Do Nothing
        Else
            Dim cnx As New OleDbConnection(DBConnectionString)
            Dim cmd As New OleDbCommand("Update Visual Set " & Field & " = @Value Where VisualId = @VisualId", cnx)

            cnx.Open()
            ' Value then VisualID matches the placeholder order, which is what OLE DB binds by.
            cmd.Parameters.Add("Value", Value)
            cmd.Parameters.Add("VisualID", gvintVisualId)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            cnx.Close()
            cnx.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Inserts the current in-memory fields and returns the new ID; it does not change
    ''' gvintVisualId or gvboolNew, so callers assign the result themselves.
    ''' </summary>
    Private Function CreateVisual() As Integer
        '------------------------------------------
        '  This method creates a new Visual 
        '  in the db and returns the new VisualId
        '
        Dim cnx As New OleDbConnection(DBConnectionString)
        ' The parameter order must follow the column list, since the names are not used for
        ' binding.
        Dim cmd As New OleDbCommand("Insert into Visual(Hair, Skin, Shirt, Shorts, Boat, Oar ) Values (@Hair, @Skin, @Shirt, @Shorts, @Boat, @Oar )", cnx)

        cmd.Parameters.Add("Hair", gvintHair)
        cmd.Parameters.Add("Skin", gvintSkin)
        cmd.Parameters.Add("Shirt", gvintShirt)
        cmd.Parameters.Add("Shorts", gvintShorts)
        cmd.Parameters.Add("Boat", gvintBoat)
        cmd.Parameters.Add("Oar", gvstrOar)
        cnx.Open()
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        ' The ID returned is the largest VisualId, which is the inserted row as long as IDs
        ' increase and no other insert lands between these two commands.
        cmd.CommandText = "Select max(VisualId) from Visual"
        ' Reusing the command keeps the same open connection; the parameters were cleared because
        ' this query has none.
        CreateVisual = CInt(cmd.ExecuteScalar)
        cnx.Close()
        cnx.Dispose()

    End Function


    ''' <summary>
    ''' Builds the current user's rower from this object's colours. The result starts as the
    ''' gender's base image, and one tinted layer per area is drawn over it in the order hair, skin,
    ''' shirt, shorts, so later layers cover earlier ones where masks overlap.
    ''' </summary>
    Public Function GetRowerImage() As ImgX
        ' The gender string is part of the file name: a gender of Male gives rower_Male_base.jpg
        ' and rower_Male_mask_hair.jpg.
        GetRowerImage = New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_base.jpg", "GetRowerImage"))

        ' Each area needs its own copy of the base, because ApplyColourChanges changes the copy's
        ' alpha and colour channels before drawing it.
        Dim imx_Hair As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_base.jpg", "GetRowerImage"))
        Dim imx_Skin As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_base.jpg", "GetRowerImage"))
        Dim imx_Shirt As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_base.jpg", "GetRowerImage"))
        Dim imx_Shorts As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_base.jpg", "GetRowerImage"))
        Dim imx_HairMask As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_mask_hair.jpg", "GetRowerImage"))
        Dim imx_SkinMask As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_mask_skin.jpg", "GetRowerImage"))
        Dim imx_ShirtMask As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_mask_shirt.jpg", "GetRowerImage"))
        Dim imx_ShortsMask As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & clsUser.GetGender & "_mask_shorts.jpg", "GetRowerImage"))

        ' Color.FromArgb takes the packed value including alpha; the Long property is narrowed to
        ' Integer implicitly.
        ApplyColourChanges(GetRowerImage, imx_Hair, imx_HairMask, System.Drawing.Color.FromArgb(Hair))
        ApplyColourChanges(GetRowerImage, imx_Skin, imx_SkinMask, System.Drawing.Color.FromArgb(Skin))
        ApplyColourChanges(GetRowerImage, imx_Shirt, imx_ShirtMask, System.Drawing.Color.FromArgb(Shirt))
        ApplyColourChanges(GetRowerImage, imx_Shorts, imx_ShortsMask, System.Drawing.Color.FromArgb(Shorts))

    End Function

    ''' <summary>
    ''' Same layering as GetRowerImage, but the gender and the four colours come from the supplied
    ''' internet rower; this object's values are neither read nor changed.
    ''' </summary>
    Public Function GetInternetRowerImage(ByVal InternetRower As SessionServer.InternetRower) As ImgX

        ' The remote gender value is converted first, so the same mask file names as for local
        ' rowers apply.
        Dim strGender As String = clsUser.GetGenderFromInternet(InternetRower.Gender)
        GetInternetRowerImage = New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_base.jpg", "GetInternetRowerImage"))

        Dim imx_Hair As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_base.jpg", "GetInternetRowerImage"))
        Dim imx_Skin As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_base.jpg", "GetInternetRowerImage"))
        Dim imx_Shirt As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_base.jpg", "GetInternetRowerImage"))
        Dim imx_Shorts As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_base.jpg", "GetInternetRowerImage"))
        Dim imx_HairMask As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_mask_hair.jpg", "GetInternetRowerImage"))
        Dim imx_SkinMask As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_mask_skin.jpg", "GetInternetRowerImage"))
        Dim imx_ShirtMask As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_mask_shirt.jpg", "GetInternetRowerImage"))
        Dim imx_ShortsMask As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_mask_shorts.jpg", "GetInternetRowerImage"))

        ' The colours come from the rower's RowerVisual fields and are packed ARGB values like
        ' this class's own.
        ApplyColourChanges(GetInternetRowerImage, imx_Hair, imx_HairMask, System.Drawing.Color.FromArgb(InternetRower.RowerVisual.hair))
        ApplyColourChanges(GetInternetRowerImage, imx_Skin, imx_SkinMask, System.Drawing.Color.FromArgb(InternetRower.RowerVisual.skin))
        ApplyColourChanges(GetInternetRowerImage, imx_Shirt, imx_ShirtMask, System.Drawing.Color.FromArgb(InternetRower.RowerVisual.shirt))
        ApplyColourChanges(GetInternetRowerImage, imx_Shorts, imx_ShortsMask, System.Drawing.Color.FromArgb(InternetRower.RowerVisual.shorts))


    End Function

    ''' <summary>
    ''' Returns Male or Female for a stored row, the form used in the mask file names. A Gender of
    ''' 'M' gives Male, and other values give Female.
    ''' </summary>
    Public Function GetRowGender(ByVal RowID As Integer) As String
        Dim cnx As OleDbConnection
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet

        cnx = New OleDbConnection(DBConnectionString)
        dba = New OleDbDataAdapter
        ds = New DataSet()

        dba.SelectCommand = New OleDbCommand("Select IIF(Gender = 'M', 'Male', 'Female') as GenderName FROM [Row] WHERE RowId = @RowId", cnx)
        dba.SelectCommand.Parameters.Add("RowId", OleDbType.Integer).Value = RowID
        cnx.Open()
        dba.Fill(ds, "RowData")
        cnx.Close()
        cnx.Dispose()

        If ds.Tables("RowData").Rows.Count > 0 Then
            '   the Row information exists.
            GetRowGender = ds.Tables("RowData").Rows(0).Item("GenderName")
        Else
            '   we should never get here, but in case we do, 
            '   we will return the current user's gender
            GetRowGender = clsUser.GetGender
        End If
    End Function

    ''' <summary>
    ''' Looks up a stored row's Name, with "Past Row" as the fallback when no row matches.
    ''' </summary>
    Public Function GetRowerName(ByVal RowID As Integer) As String
        Dim cnx As OleDbConnection
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet

        cnx = New OleDbConnection(DBConnectionString)
        dba = New OleDbDataAdapter
        ds = New DataSet()

        dba.SelectCommand = New OleDbCommand("Select Name FROM [Row] WHERE RowId = @RowId", cnx)
        dba.SelectCommand.Parameters.Add("RowId", OleDbType.Integer).Value = RowID
        cnx.Open()
        dba.Fill(ds, "RowData")
        cnx.Close()
        cnx.Dispose()

        If ds.Tables("RowData").Rows.Count > 0 Then
            '   the Row information exists.
            GetRowerName = ds.Tables("RowData").Rows(0).Item("Name")
        Else
            '   we should never get here, but in case we do, 
            '   we will return Past Row
            GetRowerName = "Past Row"
        End If
    End Function

    ''' <summary>
    ''' Same lookup against the Boat table, with "Pace Boat" as the fallback.
    ''' </summary>
    Public Function GetPaceBoatName(ByVal BoatID As Integer) As String
        Dim cnx As OleDbConnection
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet

        cnx = New OleDbConnection(DBConnectionString)
        dba = New OleDbDataAdapter
        ds = New DataSet()

        dba.SelectCommand = New OleDbCommand("Select Name FROM [Boat] WHERE BoatId = @BoatId", cnx)
        dba.SelectCommand.Parameters.Add("BoatId", OleDbType.Integer).Value = BoatID
        cnx.Open()
        dba.Fill(ds, "BoatData")
        cnx.Close()
        cnx.Dispose()

        If ds.Tables("BoatData").Rows.Count > 0 Then
            '   the Boat information exists.
            GetPaceBoatName = ds.Tables("BoatData").Rows(0).Item("Name")
        Else
            '   we should never get here, but in case we do, 
            '   we will return Pace Boat
            GetPaceBoatName = "Pace Boat"
        End If
    End Function

    ''' <summary>
    ''' Renders a stored row's rower. GetRowGender picks the mask files, and that row's HairColour,
    ''' SkinColour, ShirtColour and ShortsColour columns supply the tints.
    ''' </summary>
    Public Function GetRowImage(ByVal intRowID As Integer) As ImgX
        ' Returns the rower for the Visual object

        Dim strGender As String = GetRowGender(intRowID)
        GetRowImage = New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_base.jpg", "GetRowImage"))

        Dim imx_Hair As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_base.jpg", "GetRowImage"))
        Dim imx_Skin As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_base.jpg", "GetRowImage"))
        Dim imx_Shirt As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_base.jpg", "GetRowImage"))
        Dim imx_Shorts As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_base.jpg", "GetRowImage"))
        Dim imx_HairMask As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_mask_hair.jpg", "GetRowImage"))
        Dim imx_SkinMask As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_mask_skin.jpg", "GetRowImage"))
        Dim imx_ShirtMask As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_mask_shirt.jpg", "GetRowImage"))
        Dim imx_ShortsMask As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_mask_shorts.jpg", "GetRowImage"))

        Dim cnx As OleDbConnection
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet

        cnx = New OleDbConnection(DBConnectionString)
        dba = New OleDbDataAdapter
        ds = New DataSet()

        ' These columns hold packed ARGB values passed straight to Color.FromArgb; a null column
        ' would fail the conversion.
        dba.SelectCommand = New OleDbCommand("Select HairColour, SkinColour, ShirtColour, ShortsColour from [Row] where RowId = @RowId", cnx)
        dba.SelectCommand.Parameters.Add("RowId", OleDbType.Integer).Value = intRowID
        cnx.Open()
        dba.Fill(ds, "RowData")
        cnx.Close()
        cnx.Dispose()

        ' The four layers are drawn in the same hair, skin, shirt, shorts order as the other rower
        ' images.
        If ds.Tables("RowData").Rows.Count > 0 Then
            ApplyColourChanges(GetRowImage, imx_Hair, imx_HairMask, System.Drawing.Color.FromArgb(ds.Tables("RowData").Rows(0).Item("HairColour")))
            ApplyColourChanges(GetRowImage, imx_Skin, imx_SkinMask, System.Drawing.Color.FromArgb(ds.Tables("RowData").Rows(0).Item("SkinColour")))
            ApplyColourChanges(GetRowImage, imx_Shirt, imx_ShirtMask, System.Drawing.Color.FromArgb(ds.Tables("RowData").Rows(0).Item("ShirtColour")))
            ApplyColourChanges(GetRowImage, imx_Shorts, imx_ShortsMask, System.Drawing.Color.FromArgb(ds.Tables("RowData").Rows(0).Item("ShortsColour")))
        Else
            ' With no matching row, the image still renders from this object's colours, and
            ' GetRowGender has already fallen back to the current user's gender.
            ApplyColourChanges(GetRowImage, imx_Hair, imx_HairMask, System.Drawing.Color.FromArgb(Hair))
            ApplyColourChanges(GetRowImage, imx_Skin, imx_SkinMask, System.Drawing.Color.FromArgb(Skin))
            ApplyColourChanges(GetRowImage, imx_Shirt, imx_ShirtMask, System.Drawing.Color.FromArgb(Shirt))
            ApplyColourChanges(GetRowImage, imx_Shorts, imx_ShortsMask, System.Drawing.Color.FromArgb(Shorts))
        End If

    End Function

    ''' <summary>
    ''' Same mapping as GetRowGender but read from the Boat table; "RowData" is only the DataSet
    ''' table label.
    ''' </summary>
    Public Function GetPaceBoatGender(ByVal intPaceBoatID As Integer) As String
        Dim cnx As OleDbConnection
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet

        cnx = New OleDbConnection(DBConnectionString)
        dba = New OleDbDataAdapter
        ds = New DataSet()

        dba.SelectCommand = New OleDbCommand("Select IIF(Gender = 'M', 'Male', 'Female') as GenderName FROM [Boat] WHERE BoatId = @BoatId", cnx)
        dba.SelectCommand.Parameters.Add("BoatId", OleDbType.Integer).Value = intPaceBoatID
        cnx.Open()
        dba.Fill(ds, "RowData")
        cnx.Close()
        cnx.Dispose()

        If ds.Tables("RowData").Rows.Count > 0 Then
            '   the Row information exists.
            GetPaceBoatGender = ds.Tables("RowData").Rows(0).Item("GenderName")
        Else
            '   we should never get here, but in case we do, 
            '   we will return the current user's gender
            GetPaceBoatGender = clsUser.GetGender
        End If
    End Function


    ''' <summary>
    ''' Renders a pace boat's rower. The gender comes from the Boat row, and the colours come from
    ''' the Visual row linked through Boat.VisualId, falling back to this object's colours.
    ''' </summary>
    Public Function GetPaceBoatImage(ByVal intPaceBoatID As Integer) As ImgX
        ' Returns the rower for the Visual object

        Dim strGender As String = GetPaceBoatGender(intPaceBoatID)
        GetPaceBoatImage = New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_base.jpg", "GetPaceBoatImage"))

        Dim imx_Hair As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_base.jpg", "GetPaceBoatImage"))
        Dim imx_Skin As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_base.jpg", "GetPaceBoatImage"))
        Dim imx_Shirt As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_base.jpg", "GetPaceBoatImage"))
        Dim imx_Shorts As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_base.jpg", "GetPaceBoatImage"))
        Dim imx_HairMask As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_mask_hair.jpg", "GetPaceBoatImage"))
        Dim imx_SkinMask As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_mask_skin.jpg", "GetPaceBoatImage"))
        Dim imx_ShirtMask As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_mask_shirt.jpg", "GetPaceBoatImage"))
        Dim imx_ShortsMask As New ImgX(modInit.CheckFile(dirMedia & "\masks\rower_" & strGender & "_mask_shorts.jpg", "GetPaceBoatImage"))

        Dim cnx As OleDbConnection
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet

        cnx = New OleDbConnection(DBConnectionString)
        dba = New OleDbDataAdapter
        ds = New DataSet()
        ' Save runs first, so this object's pending values are written every time a pace boat
        ' picture is built, and a new Visual row is inserted only if none exists yet.
        Save()
        ' An inner join means a boat with no linked Visual row returns nothing, which leads to the
        ' fallback below.
        dba.SelectCommand = New OleDbCommand("SELECT Visual.Hair, Visual.Skin, Visual.Shirt, Visual.Shorts, Visual.Boat, Visual.Oar FROM Visual INNER JOIN Boat ON Visual.VisualId = Boat.VisualId WHERE BoatId = @BoatId", cnx)
        dba.SelectCommand.Parameters.Add("BoatId", OleDbType.Integer).Value = intPaceBoatID
        cnx.Open()
        dba.Fill(ds, "RowData")
        cnx.Close()
        cnx.Dispose()

        ' Only Hair, Skin, Shirt and Shorts are used from the selected columns.
        If ds.Tables("RowData").Rows.Count > 0 Then
            ApplyColourChanges(GetPaceBoatImage, imx_Hair, imx_HairMask, System.Drawing.Color.FromArgb(ds.Tables("RowData").Rows(0).Item("Hair")))
            ApplyColourChanges(GetPaceBoatImage, imx_Skin, imx_SkinMask, System.Drawing.Color.FromArgb(ds.Tables("RowData").Rows(0).Item("Skin")))
            ApplyColourChanges(GetPaceBoatImage, imx_Shirt, imx_ShirtMask, System.Drawing.Color.FromArgb(ds.Tables("RowData").Rows(0).Item("Shirt")))
            ApplyColourChanges(GetPaceBoatImage, imx_Shorts, imx_ShortsMask, System.Drawing.Color.FromArgb(ds.Tables("RowData").Rows(0).Item("Shorts")))
        Else
            ApplyColourChanges(GetPaceBoatImage, imx_Hair, imx_HairMask, System.Drawing.Color.FromArgb(Hair))
            ApplyColourChanges(GetPaceBoatImage, imx_Skin, imx_SkinMask, System.Drawing.Color.FromArgb(Skin))
            ApplyColourChanges(GetPaceBoatImage, imx_Shirt, imx_ShirtMask, System.Drawing.Color.FromArgb(Shirt))
            ApplyColourChanges(GetPaceBoatImage, imx_Shorts, imx_ShortsMask, System.Drawing.Color.FromArgb(Shorts))
        End If

    End Function

    ''' <summary>
    ''' Builds a short label from a name. Examples: an empty name with lane 3 gives "I3", "j" with
    ''' lane 2 gives "J2", "jo" gives "Jo", "john smith" gives "JS", "johnny" gives "Jo". Trim runs
    ''' first, so " ann " counts as length 3.
    ''' </summary>
    Public Function GetInitials(ByVal Name As String, ByVal Lane As Integer) As String
        Dim LocalName As String
        LocalName = Trim(Name)
        Select Case Len(LocalName)
            Case 0
                GetInitials = "I" & Lane
            Case 1
                GetInitials = UCase(LocalName & Lane)
            Case 2
                ' ProperCase capitalises the first letter and lowercases the rest, so "JO" also
                ' gives "Jo".
                GetInitials = StrConv(LocalName, VbStrConv.ProperCase)
            Case Else
                ' InStr returns the position of the first space, and any nonzero position counts
                ' as True. The second initial is the character right after that space, so "mary
                ' ann lee" gives "MA", while two spaces in a row give a space as the second
                ' character.
                If InStr(LocalName, " ") Then
                    GetInitials = UCase(Left(LocalName, 1) & Mid(LocalName, InStr(LocalName, " ") + 1, 1))
                Else
                    GetInitials = StrConv(Left(LocalName, 2), VbStrConv.ProperCase)
                End If
        End Select
    End Function

    ''' <summary>
    ''' Tints one body area. It builds an alpha channel from the mask, inverts it through a lookup
    ''' table, shifts each colour channel, and alpha-blends the result over imgOriginal at the
    ''' top-left. ImgX is a class, so the drawing changes the caller's image even though it is
    ''' passed ByVal.
    ''' </summary>
    Private Sub ApplyColourChanges(ByVal imgOriginal As ImgX, ByVal imgImage As ImgX, ByVal imgMask As ImgX, ByVal colColour As System.Drawing.Color)
        ' The lookup table maps each alpha value i to 255 - i, so 0 becomes 255 and 200 becomes
        ' 55, reversing the opacity taken from the mask.
        Dim byteNoChange(255) As Byte

        For i As Integer = 0 To 255
            byteNoChange(i) = 255 - i
        Next

        imgImage.Channels.SetAlphaFromMask(imgMask.Image, False)
        imgImage.Channels.ReplaceAlpha(byteNoChange)
        ' Each channel moves by the target component minus 128: 128 leaves it unchanged, red 200
        ' adds 72, blue 50 subtracts 78, and alpha is left alone.
        imgImage.Channels.AdjustLiteral(colColour.R - 128, colColour.G - 128, colColour.B - 128, 0)
        ' Drawing at 0,0 requires the base, the masks and the result to share the same size.
        imgOriginal.Draw.ImageWithAlpha(imgImage.Image, 0, 0)

    End Sub

    ''' <summary>
    ''' Builds an oar blade picture. intType picks the emblem source: a stored row's OarImage, a
    ''' pace boat's linked Visual.Oar, or this object's OarEmblem for any other type. intID is the
    ''' Row or Boat ID and is ignored for other types.
    ''' </summary>
    Public Function GetOarImage(ByVal intType As Integer, Optional ByVal intID As Integer = 0) As ImgX
        Dim strOar As String
        Dim imxZoom As ImgX
        Dim imxOar As ImgX
        Dim BGColour As Atalasoft.ImgX6Interop.ImgX_Color

        imxZoom = New ImgX
        imxOar = New ImgX
        ' imxZoom is the blade that gets returned; imxOar serves as a working image for the
        ' emblem.
        imxZoom.Import.FromFile(modInit.CheckFile(dirMedia & "\masks\oarblade_base.jpg", "GetOarImage"))
        imxOar.Import.FromFile(modInit.CheckFile(dirMedia & "\masks\oarblade_base.jpg", "GetOarImage"))

        Select Case intType
            Case rowproRecordTypeEnum._RowerPosition, rowproRecordTypeEnum._Crew
                Dim cnx As OleDbConnection
                Dim dba As OleDbDataAdapter
                Dim ds As DataSet

                cnx = New OleDbConnection(DBConnectionString)
                dba = New OleDbDataAdapter
                ds = New DataSet()


                dba.SelectCommand = New OleDbCommand("Select OarImage from [Row] where RowId = @RowId", cnx)
                dba.SelectCommand.Parameters.Add("RowId", OleDbType.Integer).Value = intID
                cnx.Open()
                dba.Fill(ds, "RowData")
                cnx.Close()
                cnx.Dispose()

                If ds.Tables("RowData").Rows.Count > 0 Then
                    ' A null OarImage becomes an empty string, which GetOarEmblemPath rejects, so
                    ' the plain blade is returned.
                    strOar = IIf(IsDBNull(ds.Tables("RowData").Rows(0).Item("OarImage")), "", ds.Tables("RowData").Rows(0).Item("OarImage"))
                Else
                    ' A missing row falls back to this object's emblem instead of drawing none.
                    strOar = OarEmblem
                End If


            Case rowproRecordTypeEnum._PaceBoat
                Dim cnx As OleDbConnection
                Dim dba As OleDbDataAdapter
                Dim ds As DataSet

                cnx = New OleDbConnection(DBConnectionString)
                dba = New OleDbDataAdapter
                ds = New DataSet()


                dba.SelectCommand = New OleDbCommand("SELECT Visual.Oar FROM Visual INNER JOIN Boat ON Visual.VisualId = Boat.VisualId WHERE BoatId = @BoatId", cnx)
                dba.SelectCommand.Parameters.Add("BoatId", OleDbType.Integer).Value = intID
                cnx.Open()
                dba.Fill(ds, "RowData")
                cnx.Close()
                cnx.Dispose()
                If ds.Tables("RowData").Rows.Count > 0 Then
                    strOar = ds.Tables("RowData").Rows(0).Item("Oar")
                Else
                    strOar = OarEmblem
                End If


            Case Else
                strOar = OarEmblem
        End Select

        ' Nothing comes back when the name is empty or resolves outside the emblem folder. In
        ' either case, or when the file is absent, the blade is returned unchanged.
        Dim strOarPath As String = GetOarEmblemPath(strOar)
        If Not strOarPath Is Nothing AndAlso IO.File.Exists(strOarPath) Then
            ' In Aerial mode the emblem is not drawn; instead the blade is flood-filled with white
            ' starting from its top-left pixel.
            If modInit.Config.ResolutionLevel = clsConfig.ResolutionLevelType.Aerial Then
                Dim point As Atalasoft.ImgX6Interop.ImgX_POINT = Nothing
                point.X = 0
                point.Y = 0
                imxZoom.Draw.ForeColor.SetRGBColor(255, 255, 255)
                imxZoom.Draw.FloodFill(point, 100)
            Else
                BGColour = New Atalasoft.ImgX6Interop.ImgX_Color
                BGColour.SetRGBColor(34, 34, 34)
                ' Loading the emblem replaces the blade image imxOar held. It is then resized to
                ' 235 by 125 and rotated, and corners exposed by the rotation take the dark grey
                ' 34,34,34.
                imxOar.Import.FromFile(modInit.CheckFile(strOarPath, "GetOarImage"))
                imxOar.Effects.Resize(235, 125)
                imxOar.Effects.Rotate(169, BGColour, False)
                ' The emblem is drawn 85 pixels below the blade's top edge.
                imxZoom.Draw.Image(imxOar.Image, 0, 85, BGColour, 1, True)


            End If
        End If
        GetOarImage = imxZoom

    End Function

    ''' <summary>
    ''' Same blade rendering as GetOarImage, but the emblem name is supplied directly and nothing is
    ''' read from the database.
    ''' </summary>
    Public Function GetInternetOarImage(ByVal OarImage As String) As ImgX
        Dim imxZoom As ImgX
        Dim imxOar As ImgX
        Dim BGColour As Atalasoft.ImgX6Interop.ImgX_Color

        imxZoom = New ImgX
        imxOar = New ImgX
        imxZoom.Import.FromFile(modInit.CheckFile(dirMedia & "\masks\oarblade_base.jpg", "GetInternetOarImage"))
        imxOar.Import.FromFile(modInit.CheckFile(dirMedia & "\masks\oarblade_base.jpg", "GetInternetOarImage"))

        Dim strOar As String = OarImage
        Dim strOarPath As String = GetOarEmblemPath(strOar)

        If Not strOarPath Is Nothing AndAlso IO.File.Exists(strOarPath) Then
            If modInit.Config.ResolutionLevel = clsConfig.ResolutionLevelType.Aerial Then
                Dim point As Atalasoft.ImgX6Interop.ImgX_POINT = Nothing
                point.X = 0
                point.Y = 0
                imxZoom.Draw.ForeColor.SetRGBColor(255, 255, 255)
                imxZoom.Draw.FloodFill(point, 100)
            Else
                BGColour = New Atalasoft.ImgX6Interop.ImgX_Color
                BGColour.SetRGBColor(34, 34, 34)
                imxOar.Import.FromFile(modInit.CheckFile(strOarPath, "GetInternetOarImage"))
                imxOar.Effects.Resize(235, 125)
                imxOar.Effects.Rotate(169, BGColour, False)
                imxZoom.Draw.Image(imxOar.Image, 0, 85, BGColour, 1, True)


            End If
        End If
        GetInternetOarImage = imxZoom

    End Function

    ''' <summary>
    ''' Confines emblem names to the oar emblems folder. Base and candidate are both resolved to
    ''' full paths, and the candidate is returned only if it is longer than the base and starts with
    ''' it, ignoring case. "USA.jpg" is returned; "..\x.jpg" resolves to the media folder itself and
    ''' yields Nothing.
    ''' </summary>
    Private Function GetOarEmblemPath(ByVal strOar As String) As String
        Try
            ' The trailing backslash stops a sibling folder whose name merely begins with "oar
            ' emblems" from passing the prefix test.
            Dim strBase As String = IO.Path.GetFullPath(dirMedia & "\oar emblems\")
            Dim strPath As String = IO.Path.GetFullPath(strBase & strOar)
            ' An empty or Nothing name resolves to the base itself, so the length check rejects
            ' it.
            If strPath.Length > strBase.Length AndAlso String.Compare(strPath, 0, strBase, 0, strBase.Length, True) = 0 Then
                Return strPath
            End If
        Catch ex As Exception
        End Try
        ' Exceptions from path resolution, such as invalid characters, are swallowed and also end
        ' here with Nothing.
        Return Nothing
    End Function

    ''' <summary>
    ''' Optionally saves this object's values first, then writes the image as a JPEG at quality 100
    ''' to one file per lane: lane 2 gives hires\rower_lane_2.jpg.
    ''' </summary>
    Public Sub SaveRowerImage(ByRef imgx_Save As ImgX, ByVal intLane As Integer, ByVal blnSaveToDB As Boolean)
        If blnSaveToDB Then Save()
        imgx_Save.JPGQuality = 100
        imgx_Save.Export.ToFile(dirMedia & "\hires\rower_lane_" & intLane & ".jpg", Atalasoft.ImgX6Interop.ImgX_FileSaveTypes.ftJPEG)
    End Sub

    ''' <summary>
    ''' Same as SaveRowerImage, but the file is named boat_lane_N.jpg.
    ''' </summary>
    Public Sub SaveBoatImage(ByRef imgx_Save As ImgX, ByVal intLane As Integer, ByVal blnSaveToDB As Boolean)
        If blnSaveToDB Then Save()
        imgx_Save.JPGQuality = 100
        imgx_Save.Export.ToFile(dirMedia & "\hires\boat_lane_" & intLane & ".jpg", Atalasoft.ImgX6Interop.ImgX_FileSaveTypes.ftJPEG)
    End Sub

    ''' <summary>
    ''' Same again, with the file named oar_lane_N.jpg.
    ''' </summary>
    Public Sub SaveOarImage(ByRef imgx_Save As ImgX, ByVal intLane As Integer, ByVal blnSaveToDB As Boolean)
        If blnSaveToDB Then Save()
        imgx_Save.JPGQuality = 100
        imgx_Save.Export.ToFile(dirMedia & "\hires\oar_lane_" & intLane & ".jpg", Atalasoft.ImgX6Interop.ImgX_FileSaveTypes.ftJPEG)
    End Sub

End Class
