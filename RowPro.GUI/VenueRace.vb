' Loads a race definition with its boats and ergs from three OleDb tables, holds it in memory, and
' writes it back or deletes it. The ID constructor fills one DataSet with three queries and builds
' VenueRaceBoat objects, each holding the VenueRaceErg objects whose boat ID matches. Save writes
' the main row, then deletes and reinserts every boat and erg row inside one transaction, so the
' database ends up mirroring the in-memory collections. Delete asks the user first, then removes
' the erg, boat and race rows in that order. VenueRaceBoat and VenueRaceErg are plain value
' holders, although a boat can also load its own row.
Imports InRow.Base
Imports RowPro.OleDb
Imports RowPro.GUI.MLString

Public Class VenueRace
#Region "Constructors"
    ''' <summary>
    ''' Loads the race identified by VenueRaceID. If no VenueRace row matches, every field keeps its
    ''' default, the ID stays 0 and Boats stays empty, so a later Save would insert a new race.
    ''' </summary>
    Public Sub New(ByVal VenueRaceID As Integer)
        Dim dbConn As New OleDbConnection(db.DBConnectionString)
        Dim daVenueRace As New OleDbDataAdapter
        Dim dsVenueRace As New DataSet
        Dim drBoat As DataRow
        Dim drErg As DataRow
        Dim VRBoat As VenueRaceBoat

        ' One adapter is reused for three queries. Each Fill names its target table, so all three
        ' tables end up side by side in the same DataSet.
        daVenueRace.SelectCommand = New OleDbCommand("SELECT * FROM VenueRace WHERE VenueRaceID = @VenueRaceID", dbConn)
        daVenueRace.SelectCommand.Parameters.Add("VenueRaceID", OleDbType.Integer).Value = VenueRaceID

        ' Opening the connection up front lets all three Fill calls share it instead of each
        ' opening and closing its own.
        dbConn.Open()
        Try

        daVenueRace.Fill(dsVenueRace, "VenueRace")

        ' Ordering by VenueRaceBoatID fixes the order of Boats, and that is also the order in
        ' which Save writes the boats back.
        daVenueRace.SelectCommand = New OleDbCommand("SELECT * FROM VenueRaceBoat WHERE VenueRaceID = @VenueRaceID ORDER BY VenueRaceBoatID", dbConn)
        daVenueRace.SelectCommand.Parameters.Add("VenueRaceID", OleDbType.Integer).Value = VenueRaceID

        daVenueRace.Fill(dsVenueRace, "VenueRaceBoat")

        daVenueRace.SelectCommand = New OleDbCommand("SELECT * FROM VenueRaceErg WHERE VenueRaceID = @VenueRaceID ORDER BY VenueRaceErgID", dbConn)
        daVenueRace.SelectCommand.Parameters.Add("VenueRaceID", OleDbType.Integer).Value = VenueRaceID

        daVenueRace.Fill(dsVenueRace, "VenueRaceErg")

        If dsVenueRace.Tables("VenueRace").Rows.Count > 0 Then
            ' The ID is stored only when the row exists. That keeps the "0 means unsaved" rule
            ' that Save relies on.
            intVenueRaceID = VenueRaceID
            datModified = CDate(dsVenueRace.Tables("VenueRace").Rows(0)("Modified"))
            strDescription = CStr(dsVenueRace.Tables("VenueRace").Rows(0)("Description"))
            intDuration = CInt(dsVenueRace.Tables("VenueRace").Rows(0)("Duration"))
            intEventType = CInt(dsVenueRace.Tables("VenueRace").Rows(0)("EventTypeID"))
            intNoErgs = CInt(dsVenueRace.Tables("VenueRace").Rows(0)("NoErgs"))
            strCrew = CStr(dsVenueRace.Tables("VenueRace").Rows(0)("Crew"))

            colBoats.Clear()

            For Each drBoat In dsVenueRace.Tables("VenueRaceBoat").Rows
                VRBoat = New VenueRaceBoat(CInt(drBoat("VenueRaceBoatID")), CStr(drBoat("Name")), CStr(drBoat("Gender")), CInt(drBoat("VisualThemeID")))
                ' For each boat, every erg row is scanned and only those with a matching
                ' VenueRaceBoatID are attached. For example, boats 1 and 2 with erg rows (10, boat
                ' 1), (11, boat 2) and (12, boat 1) give boat 1 ergs 10 and 12, and boat 2 erg 11.
                ' An erg whose boat ID matches no boat is dropped.
                For Each drErg In dsVenueRace.Tables("VenueRaceErg").Rows
                    If VRBoat.BoatID = drErg("VenueRaceBoatID") Then
                        VRBoat.Ergs.Add(New VenueRaceErg(CInt(drErg("VenueRaceErgID")), CStr(drErg("Name")), CStr(drErg("Gender")), CInt(drErg("VisualThemeID"))))
                    End If
                Next
                colBoats.Add(VRBoat)
            Next

        End If

        Finally
        ' This runs in Finally, so the connection is released even when a Fill or a cast throws.
        dbConn.Close()
        dbConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Builds an empty race with ID 0, so its first Save inserts. Repeats starts at 1.
    ''' </summary>
    Public Sub New()
    End Sub
#End Region

#Region "Class Variables"
    Private intVenueRaceID As Integer
    Private datModified As Date
    Private strDescription As String
    Private intDuration As Integer
    Private intEventType As Integer
    Private intNoErgs As Integer
    ''' <summary>
    ''' Repeats is never loaded or saved, so it only lives as long as this object does.
    ''' </summary>
    Private intRepeats As Integer = 1
    Private strCrew As String

    ''' <summary>
    ''' A one-based VB Collection of VenueRaceBoat objects. Save walks it from 1 to Count.
    ''' </summary>
    Private colBoats As New Collection
#End Region

#Region "Properties"
    Public Property VenueRaceID() As Integer
        Get
            Return intVenueRaceID
        End Get
        Set(ByVal Value As Integer)
            intVenueRaceID = Value
        End Set
    End Property

    Public ReadOnly Property Modified() As Date
        Get
            Return datModified
        End Get
    End Property

    Public Property Description() As String
        Get
            Return strDescription
        End Get
        Set(ByVal Value As String)
            strDescription = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds a display string from three fields. For example, Duration 2000, NoErgs 8 and Crew
    ''' "4x" give "2000m/8/4x".
    ''' </summary>
    Public ReadOnly Property Format() As String
        Get
            Return intDuration & "m" & "/" & intNoErgs & "/" & strCrew
        End Get
    End Property

    Public Property Duration() As Integer
        Get
            Return intDuration
        End Get
        Set(ByVal Value As Integer)
            intDuration = Value
        End Set
    End Property

    Public Property EventType() As Integer
        Get
            Return intEventType
        End Get
        Set(ByVal Value As Integer)
            intEventType = Value
        End Set
    End Property

    Public Property NoErgs() As Integer
        Get
            Return intNoErgs
        End Get
        Set(ByVal Value As Integer)
            intNoErgs = Value
        End Set
    End Property

    Public Property Repeats() As Integer
        Get
            Return intRepeats
        End Get
        Set(ByVal Value As Integer)
            intRepeats = Value
        End Set
    End Property

    Public Property Crew() As String
        Get
            Return strCrew
        End Get
        Set(ByVal Value As String)
            strCrew = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the live collection rather than a copy, so boats added or removed through it are
    ''' exactly what Save writes.
    ''' </summary>
    Public ReadOnly Property Boats() As Collection
        Get
            Return colBoats
        End Get
    End Property
#End Region

#Region "Methods"
    Public Sub Save()
        Dim dbConn As New OleDbConnection(db.DBConnectionString)
        Dim dbCmd As New OleDbCommand("", dbConn)
        Dim strSQL As String
        Dim i As Integer
        Dim j As Integer
        Dim objBoat As VenueRaceBoat
        Dim objErg As VenueRaceErg
        Dim blnUpdate As Boolean = False

        ' An ID of 0 marks a race that has never been saved. The new ID is stored in the field
        ' before any SQL runs, so the boat and erg rows below are written under it, and once the
        ' save succeeds a second Save updates instead of inserting.
        If intVenueRaceID = 0 Then
            intVenueRaceID = db.GetNextID("VenueRace", "VenueRaceID")

            ' Modified comes from the database's NOW(), so it takes no parameter. The six
            ' remaining placeholders match the parameter order added below.
            strSQL = "INSERT INTO VenueRace" _
                & " (VenueRaceID, Modified, Description, EventTypeID, Duration, NoErgs, Crew)" _
                & " VALUES" _
                & " (@VenueRaceID, NOW(), @Description, @EventTypeID, @Duration, @NoErgs, @Crew)"
        Else
            blnUpdate = True
            strSQL = "UPDATE VenueRace SET" _
                & " Modified = NOW(), " _
                & "    Description = @Description, " _
                & "    EventTypeID = @EventTypeID, " _
                & "    Duration = @Duration, " _
                & "    NoErgs = @NoErgs, " _
                & "    Crew = @Crew" _
                & " WHERE VenueRaceID = @VenueRaceID "
        End If

        dbCmd.CommandText = strSQL
        dbCmd.Parameters.Add("VenueRaceID", OleDbType.Integer).Value = intVenueRaceID
        dbCmd.Parameters.Add("Description", OleDbType.VarChar).Value = strDescription
        dbCmd.Parameters.Add("EventTypeID", OleDbType.Integer).Value = intEventType
        dbCmd.Parameters.Add("Duration", OleDbType.Integer).Value = intDuration
        dbCmd.Parameters.Add("NoErgs", OleDbType.Integer).Value = intNoErgs
        dbCmd.Parameters.Add("Crew", OleDbType.VarChar).Value = strCrew

        ' OleDb binds parameters by position, so the ID must come last for the WHERE clause
        If blnUpdate Then
            ' After the move the order is Description, EventTypeID, Duration, NoErgs, Crew,
            ' VenueRaceID, which matches the UPDATE's six placeholders in sequence.
            Dim prmID As OleDbParameter = dbCmd.Parameters("VenueRaceID")
            dbCmd.Parameters.Remove(prmID)
            dbCmd.Parameters.Add(prmID)
        End If

        Dim dbTrans As OleDbTransaction = Nothing
        Try
        dbConn.Open()
        ' Every statement below runs on this one transaction, so a failure in any boat or erg
        ' insert also undoes the main row.
        dbTrans = dbConn.BeginTransaction()
        dbCmd.Transaction = dbTrans

        ' Write the main record to the database
        dbCmd.ExecuteNonQuery()
        ' The cached time comes from the client clock, while the stored value comes from the
        ' database's NOW(). The two can differ slightly.
        datModified = Now

        ' Write the Boat and Ergs to the database
        ' -------------------------------------------------------
        ' First, delete any existing VenueRaceBoat and VenueRaceErgs
        ' -------------------------------------------------------
        strSQL = "DELETE FROM VenueRaceBoat WHERE VenueRaceID = @VenueRaceID"
        dbCmd.CommandText = strSQL
        ' Clearing drops the six main-row parameters, so the single placeholder binds to the ID.
        ' The second DELETE reuses that same parameter.
        dbCmd.Parameters.Clear()
        dbCmd.Parameters.Add("VenueRaceID", OleDbType.Integer).Value = intVenueRaceID
        ' Children are replaced wholesale rather than merged. Any boat or erg removed from the
        ' collections simply disappears from the database.
        dbCmd.ExecuteNonQuery()
        strSQL = "DELETE FROM VenueRaceErg WHERE VenueRaceID = @VenueRaceID"
        dbCmd.CommandText = strSQL
        dbCmd.ExecuteNonQuery()

        ' --------------------------------------------------------
        ' Then insert the collection of VenueRaceBoat and VenueRaceErg
        ' --------------------------------------------------------
        For i = 1 To colBoats.Count
            dbCmd.Parameters.Clear()
            strSQL = "INSERT INTO VenueRaceBoat" _
                & " (VenueRaceID, VenueRaceBoatID, Name, Gender, VisualThemeID)" _
                & " VALUES" _
                & " (@VenueRaceID, @VenueRaceBoatID, @Name, @Gender, @VisualThemeID)"
            dbCmd.CommandText = strSQL

            objBoat = CType(colBoats.Item(i), VenueRaceBoat)
            dbCmd.Parameters.Clear()

            dbCmd.Parameters.Add("VenueRaceID", OleDbType.Integer).Value = intVenueRaceID
            ' Boat IDs come from the objects rather than being generated here, so callers must
            ' assign them. They are also the link the constructor uses to reattach ergs on reload.
            dbCmd.Parameters.Add("VenueRaceBoatID", OleDbType.Integer).Value = objBoat.BoatID
            dbCmd.Parameters.Add("Name", OleDbType.VarChar).Value = objBoat.Name
            dbCmd.Parameters.Add("Gender", OleDbType.VarChar).Value = objBoat.Gender
            dbCmd.Parameters.Add("VisualThemeID", OleDbType.Integer).Value = objBoat.VisualThemeID

            dbCmd.ExecuteNonQuery()

            ' Ergs is also a one-based Collection, walked in its current order.
            For j = 1 To objBoat.Ergs.Count
                dbCmd.Parameters.Clear()
                strSQL = "INSERT INTO VenueRaceErg" _
                    & " (VenueRaceID, VenueRaceBoatID, VenueRaceErgID, Name, Gender, VisualThemeID)" _
                    & " VALUES" _
                    & " (@VenueRaceID, @VenueRaceBoatID, @VenueRaceErgID, @Name, @Gender, @VisualThemeID)"
                dbCmd.CommandText = strSQL

                objErg = CType(objBoat.Ergs.Item(j), VenueRaceErg)
                dbCmd.Parameters.Clear()
                dbCmd.Parameters.Add("VenueRaceID", OleDbType.Integer).Value = intVenueRaceID
                ' Each erg row stores both the race ID and its boat's ID, because the constructor
                ' matches ergs to boats by VenueRaceBoatID.
                dbCmd.Parameters.Add("VenueRaceBoatID", OleDbType.Integer).Value = objBoat.BoatID
                dbCmd.Parameters.Add("VenueRaceErgID", OleDbType.Integer).Value = objErg.ErgID
                dbCmd.Parameters.Add("Name", OleDbType.VarChar).Value = objErg.Name
                dbCmd.Parameters.Add("Gender", OleDbType.VarChar).Value = objErg.Gender
                dbCmd.Parameters.Add("VisualThemeID", OleDbType.Integer).Value = objErg.VisualThemeID

                dbCmd.ExecuteNonQuery()
            Next
        Next

        dbTrans.Commit()
        Catch
        ' dbTrans is still Nothing if Open failed, so rollback only happens once a transaction
        ' exists. For a new race the ID goes back to 0 so the object still counts as unsaved, and
        ' then the original exception is rethrown.
        If dbTrans IsNot Nothing Then dbTrans.Rollback()
        If Not blnUpdate Then intVenueRaceID = 0
        Throw
        Finally
        ' This Finally also runs after the rethrow, so the connection is closed on both success
        ' and failure.
        dbConn.Close()
        dbConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns False without touching the database when the user does not confirm, and True after
    ''' the three deletes. Errors from the deletes propagate because there is no Catch.
    ''' </summary>
    Public Function Delete() As Boolean
        ' Determine if the deletion should go ahead
        If Messaging.MessageBox(ml_string(1841, "Delete Venue Race"), String.Format(ml_string(1964, "Are you sure you want to delete the Venue Race ""{0}""?"), strDescription), Messaging.MessageBoxStyle.OKCancel) = "Ok" Then
            Dim dbConn As New OleDbConnection(db.DBConnectionString)
            Dim dbCmd As New OleDbCommand("", dbConn)
            Dim strSQL As String

            strSQL = "DELETE FROM VenueRaceErg WHERE VenueRaceID = @VenueRaceID"
            dbCmd.CommandText = strSQL
            ' The three statements each have the single ID placeholder, so this one parameter
            ' serves all of them.
            dbCmd.Parameters.Add("VenueRaceID", OleDbType.Integer).Value = intVenueRaceID
            Try
            dbConn.Open()
            dbCmd.ExecuteNonQuery()

            strSQL = "DELETE FROM VenueRaceBoat WHERE VenueRaceID = @VenueRaceID"
            dbCmd.CommandText = strSQL
            dbCmd.ExecuteNonQuery()

            strSQL = "DELETE FROM VenueRace WHERE VenueRaceID = @VenueRaceID"
            dbCmd.CommandText = strSQL
            dbCmd.ExecuteNonQuery()

            Finally
            dbConn.Close()
            dbConn.Dispose()
            End Try

            ' The object's fields, including the ID, are left unchanged after deletion.
            Return True
        Else
            Return False
        End If

    End Function
#End Region

End Class

#Region "Support Classes"
''' <summary>
''' Holds one boat of a race along with its ergs. VenueRace fills Ergs when loading, and Save writes
''' it back.
''' </summary>
Public Class VenueRaceBoat
    Private colErgs As New Collection
    Private intBoatID As Integer
    Private strName As String
    Private strGender As String
    Private intVisualThemeID As Integer

    Public ReadOnly Property Ergs() As Collection
        Get
            Return colErgs
        End Get
    End Property

    Public Property BoatID() As Integer
        Get
            Return intBoatID
        End Get
        Set(ByVal Value As Integer)
            intBoatID = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property

    Public Property Gender() As String
        Get
            Return strGender
        End Get
        Set(ByVal Value As String)
            strGender = Value
        End Set
    End Property

    Public Property VisualThemeID() As Integer
        Get
            Return intVisualThemeID
        End Get
        Set(ByVal Value As Integer)
            intVisualThemeID = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds a new ArrayList of erg IDs in collection order on every call. Changing the list does
    ''' not affect Ergs.
    ''' </summary>
    Public ReadOnly Property ErgList() As ArrayList
        Get
            Dim lstErgs As New ArrayList
            Dim objErg As VenueRaceErg

            For Each objErg In colErgs
                lstErgs.Add(objErg.ErgID)
            Next
            Return lstErgs
        End Get
    End Property

    ''' <summary>
    ''' Loads one boat by both its boat ID and its race ID. If no row matches, the fields stay at
    ''' their defaults. Ergs is never filled here, so it starts empty.
    ''' </summary>
    Public Sub New(ByVal VenueRaceBoatID As Integer, ByVal VenueRaceID As Integer)
        Dim dbConn As New OleDbConnection(db.DBConnectionString)
        Dim daRaceBoat As New OleDbDataAdapter
        Dim dsData As New DataSet
        Dim drBoat As DataRow

        daRaceBoat.SelectCommand = New OleDbCommand("SELECT * FROM VenueRaceBoat" _
            & " WHERE VenueRaceBoatID = @VenueRaceBoatID AND VenueRaceID = @VenueRaceID", dbConn)
        daRaceBoat.SelectCommand.Parameters.Add("VenueRaceBoatID", OleDbType.Integer).Value = VenueRaceBoatID
        daRaceBoat.SelectCommand.Parameters.Add("VenueRaceID", OleDbType.Integer).Value = VenueRaceID

        dbConn.Open()
        daRaceBoat.Fill(dsData, "VenueRaceBoat")
        dbConn.Close()
        dbConn.Dispose()

        If dsData.Tables("VenueRaceBoat").Rows.Count > 0 Then
            drBoat = dsData.Tables("VenueRaceBoat").Rows(0)
            intBoatID = CInt(drBoat("VenueRaceBoatID"))
            strName = CStr(drBoat("Name"))
            strGender = CStr(drBoat("Gender"))
            intVisualThemeID = CInt(drBoat("VisualThemeID"))
        End If

    End Sub

    ''' <summary>
    ''' Builds a boat from values already read. Its Ergs collection starts empty and is filled by
    ''' the caller, as VenueRace's constructor does.
    ''' </summary>
    Public Sub New(ByVal VenueRaceBoatID As Integer, ByVal Name As String, ByVal Gender As String, ByVal VisualThemeID As Integer)
        intBoatID = VenueRaceBoatID
        strName = Name
        strGender = Gender
        intVisualThemeID = VisualThemeID

    End Sub

End Class

''' <summary>
''' Holds one erg. ErgID corresponds to the VenueRaceErgID column and is written back unchanged by
''' VenueRace.Save.
''' </summary>
Public Class VenueRaceErg
    Private intErgID As Integer
    Private strName As String
    Private strGender As String
    Private intVisualThemeID As Integer

    Public Property ErgID() As Integer
        Get
            Return intErgID
        End Get
        Set(ByVal Value As Integer)
            intErgID = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property

    Public Property Gender() As String
        Get
            Return strGender
        End Get
        Set(ByVal Value As String)
            strGender = Value
        End Set
    End Property

    Public Property VisualThemeID() As Integer
        Get
            Return intVisualThemeID
        End Get
        Set(ByVal Value As Integer)
            intVisualThemeID = Value
        End Set
    End Property

    ''' <summary>
    ''' Copies the four values read from a VenueRaceErg row into the fields.
    ''' </summary>
    Public Sub New(ByVal VenueRaceErgID As Integer, ByVal Name As String, ByVal Gender As String, ByVal VisualThemeID As Integer)

        intErgID = VenueRaceErgID
        strName = Name
        strGender = Gender
        intVisualThemeID = VisualThemeID

    End Sub
End Class
#End Region
