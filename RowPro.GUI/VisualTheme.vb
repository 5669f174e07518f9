''' <summary>
''' Wraps one row of the VisualTheme table together with the Visual it points to through VisualID.
''' The constructor loads the row by theme ID and leaves a loaded Visual in place in both branches,
''' using ID 0 when no row matches. Save inserts a new theme row after asking the Visual to create
''' its own record, and Delete removes the Visual before the theme row. Exists looks a theme up by
''' trimmed Description and reports its VisualID.
''' </summary>
Public Class VisualTheme

#Region "Public Variables"

    ''' <summary>
    ''' Set in both branches of the constructor, so Save, Delete and the not-found branch of Exists
    ''' can dereference it directly.
    ''' </summary>
    Private objVisual As Visual

    Private intVisualThemeID As Integer
    Private strDescription As String
    Private intVisualID As Integer


#End Region


#Region "Public Properties"

    Public ReadOnly Property VisualThemeID() As Integer
        Get
            Return intVisualThemeID
        End Get
    End Property

    Public Property Description() As String
        Get
            Return strDescription
        End Get
        Set(ByVal value As String)
            strDescription = value
        End Set
    End Property

    Public ReadOnly Property VisualID() As Integer
        Get
            Return intVisualId
        End Get
    End Property

    Public Property Visual() As Visual
        Get
            Return objVisual
        End Get
        Set(ByVal value As Visual)
            objVisual = value
        End Set
    End Property

#End Region


#Region "Constructor"

    ''' <summary>
    ''' Fill is given the table name VisualTheme, so that table exists in the DataSet even when no
    ''' row matches and the Rows.Count check can run. The Finally closes the connection even if Fill
    ''' throws. With no match, Description stays Nothing and VisualID stays 0.
    ''' </summary>
    Public Sub New(ByVal VisualThemeID As Integer)

        Dim cnn As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim sql As New OleDb.OleDbDataAdapter
        Dim objDS As New DataSet

        intVisualThemeID = VisualThemeID

        'first, bring the visual in
        Dim strSQL As String = "SELECT * FROM VisualTheme WHERE VisualThemeId = @VisualThemeId"
        sql.SelectCommand = New OleDb.OleDbCommand(strSQL, cnn)
        sql.SelectCommand.Parameters.Add("VisualThemeId", OleDb.OleDbType.Integer).Value = VisualThemeID

        Try
            cnn.Open()
            sql.Fill(objDS, "VisualTheme")
        Finally
            cnn.Close()
            cnn.Dispose()
        End Try

        'if the theme was found, load its visual
        If (objDS.Tables("VisualTheme").Rows.Count > 0) Then
            strDescription = objDS.Tables("VisualTheme").Rows(0).Item("Description")
            intVisualID = objDS.Tables("VisualTheme").Rows(0).Item("VisualID")

            objVisual = New Visual
            objVisual.GetVisual(intVisualID)

        Else
            'not found
            objVisual = New Visual
            objVisual.GetVisual(0)

        End If

    End Sub

#End Region


#Region "CRUD"
    ''' <summary>
    ''' Matches rows on the trimmed description, with single quotes doubled so an apostrophe stays
    ''' inside the SQL literal (it's becomes it''s). It returns the VisualID of the first match
    ''' rather than the theme ID, or 0 when there is none, and on 0 it also resets the Visual's ID.
    ''' </summary>
    Public Function Exists() As Integer

        Dim i As Long = db.GetTableCount("VisualTheme", "WHERE Description = '" & Replace(Trim(strDescription), "'", "''") & "'")

        If i = 0 Then
            intVisualID = 0
            objVisual.VisualId = 0
            Return 0
        Else
            intVisualID = db.GetInteger("SELECT TOP 1 VisualID FROM VisualTheme WHERE Description = '" & Replace(Trim(strDescription), "'", "''") & "'")
            Return intVisualID
        End If

    End Function

    ''' <summary>
    ''' Always inserts a new row. The theme takes the next free VisualThemeID, and CreateVisual
    ''' writes the Visual first and supplies the new row's VisualID, so calling Save twice adds two
    ''' themes. OleDb binds parameters by position, so the Add order must match the VALUES list.
    ''' </summary>
    Public Sub Save()

        'get the next visual theme ID
        intVisualThemeID = db.GetNextID("VisualTheme", "VisualThemeID")

        'now save the visual to the database - get the next visual ID
        intVisualID = objVisual.CreateVisual

        Dim cnn As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim cmd As OleDb.OleDbCommand

        'insert the data
        cmd = New OleDb.OleDbCommand("INSERT INTO VisualTheme (VisualThemeID, Description, VisualID)" & _
            " VALUES (@VisualThemeID, @Description, @VisualID)", cnn)

        'open the connection
        Try
        cnn.Open()

        'assign parameter values
        cmd.Parameters.Add("@VisualThemeID", CObj(intVisualThemeID))
        cmd.Parameters.Add("@Description", CObj(strDescription))
        cmd.Parameters.Add("@VisualID", CObj(intVisualID))

        'execute
        cmd.ExecuteNonQuery()

        'break down
        cmd.Parameters.Clear()

        Finally
        'close connection and dispose of objects
        cnn.Close()
        cnn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Relies on the VisualThemeID loaded by the constructor. The Visual is deleted before the
    ''' theme row that refers to it.
    ''' </summary>
    Public Sub Delete()

        'first drop the visual
        objVisual.Delete()

        Dim cnn As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim cmd As OleDb.OleDbCommand

        'create the delete command
        cmd = New OleDb.OleDbCommand("DELETE FROM VisualTheme WHERE VisualThemeID = @VisualThemeID", cnn)

        'open connection
        cnn.Open()

        'add parameter for the visual theme ID
        cmd.Parameters.Add("@VisualThemeID", CObj(intVisualThemeID))

        'execute the query
        cmd.ExecuteNonQuery()

        'close the database connection
        cnn.Close()

    End Sub

#End Region


End Class
