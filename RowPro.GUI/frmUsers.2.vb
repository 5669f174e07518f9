' Shows the list of users and lets them be added or deleted. Load sets the icon and label, shows
' the form and fills the list view through LoadUserList, which asks clsUser for RowPro users only
' or also Logbook users depending on blnRowingLog. Add checks a user limit, logs out the current
' user and opens the new-user dialog, while Delete confirms each selected user and removes their
' data on its own OleDb connection. Both then call SetReloadUserList, which sets blnReLoadList and
' refills the list; the caller reads that flag through ReLoadList after the form closes.
Option Strict Off
Option Explicit On 
Imports System.Data.Oledb
Imports Microsoft.VisualBasic.Interaction

Public Class frmUsers

    ''' <summary>
    ''' True while LoadUserList fills the list view, and starts True until the first load finishes.
    ''' </summary>
    Dim blnLoading As Boolean = True

    ''' <summary>
    ''' Once set it is never cleared here, so it reports any add, delete or loss of the current user
    ''' during the form's lifetime.
    ''' </summary>
    Dim blnReLoadList As Boolean = False

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Public ReadOnly Property ReLoadList() As Boolean
        Get

            Return blnReLoadList


        End Get

    End Property

    Private Sub frmUsers_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Icon = GetIcon()

        lblSelectRow.Text = "Current " & strProductLabel & " users:"

        Me.Show()

        LoadUserList()

    End Sub

    Private Sub LoadUserList()

        Dim drRow As DataRow, dtRowList As DataTable
        Dim blnCurrUserPresent As Boolean = False

        blnLoading = True

        lsvUsers.Items.Clear()
        lsvUsers.Columns(0).Width = 234
        lsvUsers.Columns(1).Width = 100
        ' Width 0 hides the Origin column, yet btnDelete_Click still reads it through SubItems(2).
        lsvUsers.Columns(2).Width = 0


        If blnRowingLog Then
            dtRowList = clsUser.GetUserList(False, User.UserOrigin.RowProAndLogbook)
        Else
            dtRowList = clsUser.GetUserList(False, User.UserOrigin.RowPro)
        End If

        For Each drRow In dtRowList.Rows
            ' The UserId is kept in the item's ImageIndex and later passed as the UserID parameter
            ' when deleting; the subitems follow the column order Login, NoRows, Origin.
            Dim x As New ListViewItem(New String() {drRow("Login"), drRow("NoRows"), drRow("Origin")}, CInt(drRow.Item("UserId")))
            lsvUsers.Items.AddRange(New ListViewItem() {x})
            If drRow.Item("UserId") = clsUser.UserID Then blnCurrUserPresent = True
        Next

        If lsvUsers.Items.Count > 0 Then lsvUsers.Items.Item(0).Selected = True

        'Current user not in new data so clear that info and force user re-login 
        'via full application startup, and exit. 
        If blnCurrUserPresent = False Then
            clsUser.SetCurrentUser(0)
            blnReLoadList = True
        End If


        blnLoading = False

    End Sub

    Private Sub btnAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAdd.Click

        Dim frmNewUserDlg As New frmNewUser()

        If blnRowingLog Then
            ' Only Origin = 1 users count here, so with 5 Logbook users the add is refused however
            ' many RowPro users exist.
            If db.GetTableCount("User", " WHERE UserID <> 0 AND Origin = 1 ") >= 5 Then
                MsgBox("The maximum number of Concept2 Logbook users is 5, plus any RowPro users you have.", MsgBoxStyle.OKOnly, "Maximum User Limit Reached")
                ' Set back to None so that this click leaves the form open.
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
        Else
            ' Only Origin = 0 users count against the licence number; with a limit of 3 and 3 such
            ' users, the add is refused.
            If db.GetTableCount("User", " WHERE UserID <> 0 AND Origin = 0 ") >= LicenseInfo.GetLFNumber(PPP_Definitions.NumberField.NoUsers) Then
                MsgBox("RowPro cannot add any more users to your current license, which is limited to " & LicenseInfo.GetLFNumber(PPP_Definitions.NumberField.NoUsers) & " user(s)." & vbCrLf & vbCrLf & "Visit www.vendor.example for options to increase your user limit.", MsgBoxStyle.OKOnly, "Maximum User Limit Reached")
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
        End If

        ' The current user is logged out and the flag is set before the dialog opens, so both hold
        ' even if the dialog is cancelled.
        clsUser.LogOutCurrentUser()
        blnReLoadList = True

        If frmNewUserDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            SetReloadUserList()
        End If

        Me.DialogResult = Windows.Forms.DialogResult.None
        btnClose.Select()

    End Sub

    Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub btnDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDelete.Click

        Dim Item As ListViewItem
        Dim strMsg As String
        Dim dtrResult As MsgBoxResult

        For Each Item In lsvUsers.SelectedItems

            If blnRowingLog Then
                ' Origin 0 marks a RowPro user; Exit Sub ends the whole loop, so selected items
                ' after it are not processed.
                If CDbl(Item.SubItems(2).Text) = 0 Then
                    MsgBox(Item.Text & " is a RowPro user. You are not allowed to delete a RowPro user from the Concept2 Logbook.  If you wish to delete this user then please go to RowPro to do this.", _
                           MsgBoxStyle.Exclamation, "Cannot Delete a RowPro User")
                    Me.DialogResult = Windows.Forms.DialogResult.None
                    Exit Sub
                Else
                    strMsg = "Are you sure you want to delete the record of " & Item.Text & "?" _
                        & vbCrLf & vbCrLf _
                        & "NOTE:- this will also remove all of their rows from the " & strProductLabel
                End If
            Else
                strMsg = "Are you sure you want to delete the record of " & Item.Text & "?" _
                    & vbCrLf & vbCrLf _
                    & "NOTE:- this will also remove all of their rows, training plans, custom rows and pace boats from " & strProductLabel
            End If

            dtrResult = MsgBox(strMsg, MsgBoxStyle.YesNo, "Delete " & strProductLabel & " User")

            'Delete all of the user's data and their "User" row.
            If dtrResult = MsgBoxResult.Yes Then


                'Delete the user's rows
                'Note: Although the rowdataweightscale data in the RowDataWeightScale table will be deleted when the rowdata is deleted
                'by a JETdb table constraint, the SQL Server database (SQLDMO) seems not to carry out the same action.

                'Uses the same sql as frmAdmin (used to archive years of rows).
                'Deletes all data relating to a USERID.

                Dim cnThis As New OleDb.OleDbConnection(DBConnectionString)

                Dim cms As New OleDb.OleDbCommand(db.sqlDeleteUserRows, cnThis)

                ' OleDb binds parameters by position, so this single value also fills @UserID in
                ' the later statements that reuse the command.
                cms.Parameters.Add("UserID", Item.ImageIndex)
                Try
                    cnThis.Open()
                    cms.ExecuteNonQuery()

                    ' Runs before sqlDeleteUser because the subquery finds the VisualID through
                    ' the user's row, which is gone once that statement has run.
                    cms.CommandText = "DELETE FROM Visual WHERE Visual.VisualID = (SELECT VisualID FROM [User] WHERE UserID = @UserID) "
                    cms.ExecuteNonQuery()


                    cms.CommandText = db.sqlDeleteUser
                    cms.ExecuteNonQuery()
                Finally
                    cms.Dispose()
                    cnThis.Close()
                    cnThis.Dispose()
                End Try

                ' The list is refilled after each deletion, and that also catches the case where
                ' the deleted user was the current one.
                SetReloadUserList()

            End If
        Next

        Me.DialogResult = Windows.Forms.DialogResult.None
        btnClose.Select()

    End Sub

    ''' <summary>
    ''' Sets the flag before reloading, so the caller sees the change even when LoadUserList finds
    ''' the current user still present.
    ''' </summary>
    Private Sub SetReloadUserList()
        blnReLoadList = True
        LoadUserList()
    End Sub
End Class
