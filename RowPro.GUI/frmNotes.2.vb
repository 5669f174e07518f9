' Edits up to six notes kept in the RowNote table for one row, keyed by RowId and a TypeId from 0
' to 5. ShowDialog stores the row id before the form loads. Load reads each TypeId into its
' control, and each control's Leave handler writes its value back through SetNote. gvboolNotes is
' recomputed after every load or save and is returned once the dialog closes.
Imports System.Data.OleDb

Public Class frmNotes
    Dim gvintRowId As Integer
    Dim gvboolNotes As Boolean

    ''' <summary>
    ''' The row id must be set before Me.ShowDialog because the Load handler queries with it. The
    ''' call blocks until the form closes, so the returned flag reflects the last save or clear.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal RowId As Integer) As Boolean
        gvintRowId = RowId
        Me.ShowDialog()
        Return gvboolNotes
    End Function
    Private Sub TxtNotes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNotes.Leave
        SetNote(0, TxtNotes.Text)
    End Sub

    ''' <summary>
    ''' Replaces one note by deleting the row's entry for TypeId, then inserting Value only when it
    ''' is non-empty, so an emptied box leaves no record.
    ''' </summary>
    Sub SetNote(ByVal TypeId As Integer, ByVal Value As String)
        Dim dbcn As New OleDbConnection(DBConnectionString)
        Dim dbcm As New OleDbCommand("Delete Value from RowNote where RowId = @RowId and TypeId=@TypeId", dbcn)
        dbcm.Parameters.Add("RowID", OleDbType.Integer).Value = gvintRowId
        dbcm.Parameters.Add("TypeId", OleDbType.Integer).Value = TypeId
        Try
        dbcn.Open()

        dbcm.ExecuteNonQuery()

        If Value <> "" Then
            ' OleDb binds parameters by position, not name, so NoteValue must be added third to
            ' match the third placeholder in the insert; the first two are reused from the delete.
            dbcm.Parameters.Add("NoteValue", OleDbType.VarChar, 250).Value = Value
            dbcm.CommandText = "Insert into RowNote(RowID, TypeId, [Value]) Values(@RowId,@TypeId,@NoteValue)"
            dbcm.ExecuteNonQuery()
        End If

        Finally
        dbcm.Dispose()
        dbcn.Close()
        dbcn.Dispose()
        End Try
        ' Computed from the controls rather than the database; the checkbox counts only when
        ' checked, even though its False text is still stored.
        gvboolNotes = (TxtItem1.Text <> "") Or (TxtItem2.Text <> "") Or (TxtItem3.Text <> "") Or (chkItem4.Checked = True) Or (TxtItem5.Text <> "") Or (TxtNotes.Text <> "")
    End Sub

    Private Sub TxtItem1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtItem1.Leave
        SetNote(1, TxtItem1.Text)
    End Sub

    Private Sub TxtItem2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtItem2.Leave
        SetNote(2, TxtItem2.Text)
    End Sub

    Private Sub TxtItem3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtItem3.Leave
        SetNote(3, TxtItem3.Text)
    End Sub

    Private Sub chkItem4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItem4.Leave
        ' Checked.ToString gives True or False, never an empty string, so this type always keeps a
        ' record.
        SetNote(4, chkItem4.Checked.ToString)
    End Sub

    Private Sub TxtItem5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtItem5.Leave
        SetNote(5, TxtItem5.Text)
    End Sub

    Private Sub frmNotes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dbcn As New OleDbConnection(DBConnectionString)
        Dim dbcm As New OleDbCommand("Select Value from RowNote where RowId = @RowId and TypeId=0", dbcn)
        dbcm.Parameters.Add("RowID", OleDbType.Integer).Value = gvintRowId
        Try
        dbcn.Open()

        TxtNotes.Text = dbcm.ExecuteScalar

        dbcm.CommandText = "Select Value from RowNote where RowId = @RowId and TypeId=1"
        TxtItem1.Text = dbcm.ExecuteScalar

        dbcm.CommandText = "Select Value from RowNote where RowId = @RowId and TypeId=2"
        TxtItem2.Text = dbcm.ExecuteScalar

        dbcm.CommandText = "Select Value from RowNote where RowId = @RowId and TypeId=3"
        TxtItem3.Text = dbcm.ExecuteScalar

        dbcm.CommandText = "Select Value from RowNote where RowId = @RowId and TypeId=4"
        ' The stored text is converted back to Boolean; a missing record returns Nothing, which
        ' becomes False.
        chkItem4.Checked = dbcm.ExecuteScalar

        dbcm.CommandText = "Select Value from RowNote where RowId = @RowId and TypeId=5"
        TxtItem5.Text = dbcm.ExecuteScalar

        Finally
        dbcm.Dispose()
        dbcn.Close()
        dbcn.Dispose()
        End Try
        gvboolNotes = (TxtItem1.Text <> "") Or (TxtItem2.Text <> "") Or (TxtItem3.Text <> "") Or (chkItem4.Checked = True) Or (TxtItem5.Text <> "") Or (TxtNotes.Text <> "")
        Me.Icon = GetIcon()
    End Sub

    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear.Click
        Dim dbcn As New OleDbConnection(DBConnectionString)
        ' With no TypeId condition, this removes every note type for the row at once.
        Dim dbcm As New OleDbCommand("Delete Value from RowNote where RowId = @RowId", dbcn)
        dbcm.Parameters.Add("RowID", OleDbType.Integer).Value = gvintRowId
        dbcn.Open()

        dbcm.ExecuteNonQuery()

        dbcm.Dispose()
        dbcn.Close()
        dbcn.Dispose()
        gvboolNotes = False
        TxtNotes.Text = ""
        TxtItem1.Text = ""
        TxtItem2.Text = ""
        TxtItem3.Text = ""
        chkItem4.Checked = False
        TxtItem5.Text = ""
    End Sub
End Class
