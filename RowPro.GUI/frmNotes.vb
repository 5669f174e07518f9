' Edits up to six notes for one row, stored in RowNote as (RowId, TypeId, Value) records, with
' TypeId 0 for the free-text box and 1 to 5 for the item controls. A caller opens it through the
' ShowDialog overload, which sets the row id that every query uses. Each control saves its own
' note as soon as focus leaves it, and the Load and Clear handlers read or wipe all of the row's
' notes at once. The shared flag records whether any note is present, and it is returned to the
' caller when the dialog closes.
Imports RowPro.OleDb

Public Class frmNotes
    Dim gvintRowId As Integer
    Dim gvboolNotes As Boolean
    Dim gvstrNotes As String
    ''' <summary>
    ''' Blocks until the form closes, then passes back the last free-text value saved on leaving the
    ''' box (or "" after Clear) and whether any note was present.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal RowId As Integer, ByRef Notes As String) As Boolean

        gvintRowId = RowId

        MyBase.ShowDialog()

        Notes = gvstrNotes

        Return gvboolNotes
    End Function
#Region "Properties"
#End Region

    Private Sub TxtNotes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNotes.Leave
        SetNote(0, TxtNotes.Text)
        gvstrNotes = TxtNotes.Text
    End Sub

    ''' <summary>
    ''' Replaces one note by deleting its record and then inserting the new text, so an empty Value
    ''' only removes the note. For example, clearing TxtItem3 deletes TypeId 3 and inserts nothing.
    ''' </summary>
    Sub SetNote(ByVal TypeId As Integer, ByVal Value As String)
        Dim Cn As New OleDbConnection(db.DBConnectionString)
        Dim Cmd As New OleDbCommand("Delete Value from RowNote where RowId = @RowId and TypeId=@TypeId", Cn)
        Cmd.Parameters.Add("RowID", OleDbType.Integer).Value = gvintRowId
        Cmd.Parameters.Add("TypeId", OleDbType.Integer).Value = TypeId

        Try
        Cn.Open()
        Cmd.ExecuteNonQuery()

        If Value <> "" Then
            ' OleDb binds parameters by position, so the new parameter is added third to match
            ' @NoteValue in the insert's placeholder order.
            Cmd.Parameters.Add("NoteValue", OleDbType.VarChar, 250).Value = Value
            Cmd.CommandText = "Insert into RowNote(RowID, TypeId, [Value]) Values(@RowId,@TypeId,@NoteValue)"

            Cmd.ExecuteNonQuery()
        End If

        Finally
        Cmd.Dispose()

        Cn.Close()
        Cn.Dispose()
        End Try

        ' Recomputed from all the controls after each save, so the flag reflects the whole form
        ' and not only the field just saved.
        gvboolNotes = (TxtItem1.Text <> "") _
            Or (TxtItem2.Text <> "") _
            Or (TxtItem3.Text <> "") _
            Or (chkItem4.Checked) _
            Or (TxtItem5.Text <> "") _
            Or (TxtNotes.Text <> "")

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
        ' The note is stored as the text "True" or "False". Because that text is never empty, a
        ' record is always written for this item.
        SetNote(4, chkItem4.Checked.ToString)

        UserSettings.GetInstance.SetSettingValue(clsUser.UserID, UserSettings.SettingType.UseSlide, chkItem4.Checked)
    End Sub

    Private Sub TxtItem5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtItem5.Leave
        SetNote(5, TxtItem5.Text)
    End Sub

    Private Sub frmNotes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Cn As New OleDbConnection(db.DBConnectionString)
        Dim Cmd As New OleDbCommand("Select Value from RowNote where RowId = @RowId and TypeId=0", Cn)
        Cmd.Parameters.Add("RowID", OleDbType.Integer).Value = gvintRowId

        Try
        Cn.Open()

        ' Each read fills its control from the first matching Value, in TypeId order.
        TxtNotes.Text = Cmd.ExecuteScalar()

        Cmd.CommandText = "Select Value from RowNote where RowId = @RowId and TypeId=1"
        TxtItem1.Text = Cmd.ExecuteScalar()
        Cmd.CommandText = "Select Value from RowNote where RowId = @RowId and TypeId=2"
        TxtItem2.Text = Cmd.ExecuteScalar()
        Cmd.CommandText = "Select Value from RowNote where RowId = @RowId and TypeId=3"
        TxtItem3.Text = Cmd.ExecuteScalar()
        Cmd.CommandText = "Select Value from RowNote where RowId = @RowId and TypeId=4"
        chkItem4.Checked = Cmd.ExecuteScalar()
        Cmd.CommandText = "Select Value from RowNote where RowId = @RowId and TypeId=5"
        TxtItem5.Text = Cmd.ExecuteScalar()

        Finally
        Cmd.Dispose()
        Cn.Close()
        Cn.Dispose()
        End Try

        ' Computed before the next line overwrites the checkbox, so the flag uses the stored note
        ' and not the user setting.
        gvboolNotes = (TxtItem1.Text <> "") _
            Or (TxtItem2.Text <> "") _
            Or (TxtItem3.Text <> "") _
            Or (chkItem4.Checked) _
            Or (TxtItem5.Text <> "") _
            Or (TxtNotes.Text <> "")

        chkItem4.Checked = UserSettings.GetInstance.GetSettingValue(clsUser.UserID, UserSettings.SettingType.UseSlide)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Dim Cn As New OleDbConnection(db.DBConnectionString)
        ' Removes every TypeId for the row in a single statement. The controls and flags are then
        ' reset to match the empty table.
        Dim Cmd As New OleDbCommand("Delete Value from RowNote where RowId = @RowId", Cn)
        Cmd.Parameters.Add("RowID", OleDbType.Integer).Value = gvintRowId

        Cn.Open()
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        Cn.Close()
        Cn.Dispose()

        gvboolNotes = False
        gvstrNotes = ""
        TxtNotes.Text = ""
        TxtItem1.Text = ""
        TxtItem2.Text = ""
        TxtItem3.Text = ""
        chkItem4.Checked = False
        TxtItem5.Text = ""

    End Sub
End Class
