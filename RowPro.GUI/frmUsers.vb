''' <summary>
''' Manages the user list: it shows the users, adds one through frmNewUser and deletes a user
''' together with their related records. LoadUserList fills the list view with login, row count and
''' a hidden origin column, and stores each UserId as the item's image key for the delete handler.
''' LoadUserList also logs the current user out when that user is not listed. The ReLoadList flag
''' tells the caller that users or the current user may have changed. The add and delete handlers
''' set DialogResult to None so that the window stays open after them.
''' </summary>
Public Class frmUsers
    Private blnLoading As Boolean = True
    ''' <summary>
    ''' Set when the user set or the current user changes. Nothing in this class resets it to False.
    ''' </summary>
    Private blnReLoadList As Boolean = False

    ReadOnly Property ReLoadList() As Boolean
        Get
            Return blnReLoadList
        End Get
    End Property

    Private Sub frmUsers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblSelectRow.Text = String.Format(MLString.ml_string(1141, "Current {0} users:"), GlobalStrings.GetInstance.ProductLabel)
        Me.Show()
        Call LoadUserList()
    End Sub

    Private Sub LoadUserList()

        Dim blnFoundCurrentUser As Boolean = False

        blnLoading = True

        lsvUsers.Items.Clear()
        lsvUsers.Columns(0).Width = 234
        lsvUsers.Columns(1).Width = 100
        ' A zero width hides the origin column, while btnDelete can still read its text.
        lsvUsers.Columns(2).Width = 0
        Dim dtblUserList As DataTable
        ' Rowing-log mode lists both origins; otherwise only RowPro users are listed.
        If blnRowingLog = True Then
            dtblUserList = clsUser.GetUserList(False, User.UserOrigin.RowProAndLogbook)
        Else
            dtblUserList = clsUser.GetUserList(False, User.UserOrigin.RowPro)
        End If
        Dim rowUser As DataRow
        Dim lviUser As ListViewItem

        For Each rowUser In dtblUserList.Rows
            ' The UserId string is passed as the image key, and btnDelete later uses it as the
            ' UserID parameter.
            lviUser = New ListViewItem(New String() {CStr(rowUser("Login")), CStr(rowUser("NoRows")), CStr(rowUser("Origin"))}, rowUser("UserId").ToString)
            Me.lsvUsers.Items.AddRange(New ListViewItem() {lviUser})

            If rowUser("UserId") = clsUser.UserID Then
                blnFoundCurrentUser = True
            End If
        Next

        If lsvUsers.Items.Count > 0 Then
            lsvUsers.Items(0).Selected = True
        End If

        'if we haven't got the current user in the list then log him out by setting UserID to zero
        If blnFoundCurrentUser = False Then
            ' For example, after the current user is deleted, no listed row matches, so UserID
            ' becomes 0 and the caller is told to reload.
            Call clsUser.SetCurrentUser(0)
            blnReLoadList = True
        End If

        blnLoading = False

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim frmAdd As New frmNewUser
        If blnRowingLog Then

            ' Rowing-log mode counts Origin 1 users, excluding UserID 0, and stops at 5. Otherwise
            ' Origin 0 users are counted against the licensed user number.
            If db.GetTableCount("User", " WHERE UserID <> 0 AND Origin = 1 ") >= 5 Then
                Messaging.MessageBox(MLString.ml_string(1138, "Maximum User Limit Reached"), MLString.ml_string(1140, "The maximum number of Concept2 Logbook users is 5, plus any RowPro users you have."), Messaging.MessageBoxStyle.OKOnly)
                ' DialogResult None keeps this window from closing after the button click.
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
        Else
            If db.GetTableCount("User", " WHERE UserID <> 0 AND Origin = 0 ") >= LicenseInfo.GetLFNumber(PPP_Definitions.NumberField.NoUsers) Then
                Messaging.MessageBox(MLString.ml_string(1138, "Maximum User Limit Reached"), String.Format(MLString.ml_string(1139, "RowPro cannot add any more users to your current license, which is limited to {1} user(s).{0}{0}Visit www.vendor.example for options to increase your user limit."), ControlChars.NewLine, LicenseInfo.GetLFNumber(PPP_Definitions.NumberField.NoUsers)), Messaging.MessageBoxStyle.OKOnly)
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
        End If

        ' The current user is logged out before the dialog opens, and the reload flag is set
        ' whatever the outcome; on success frmNewUser makes the new user current.
        Call clsUser.LogOutCurrentUser()
        blnReLoadList = True

        ' Only an OK result rebuilds the list.
        If frmAdd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then SetReloadUserList()

        Me.DialogResult = Windows.Forms.DialogResult.None
        Me.btnClose.Select()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim lviUser As ListViewItem
        Dim strConfirmText As String
        ' Each selected user gets its own confirmation. In rowing-log mode, reaching a RowPro user
        ' ends the loop, while users handled before it stay deleted.
        For Each lviUser In lsvUsers.SelectedItems
            If blnRowingLog Then
                ' SubItems(2) is the hidden origin column, where 0 marks a RowPro user.
                If CDbl(lviUser.SubItems(2).Text) = 0 Then
                    Messaging.MessageBox(MLString.ml_string(1136, "Cannot Delete a RowPro User"), _
                        String.Format(MLString.ml_string(1137, "{0} is a RowPro user. You are not allowed to delete a " & _
                        "RowPro user from the Concept2 Logbook.  If you wish to delete this user then please go to RowPro to do this."), lviUser.Text), _
                        Messaging.MessageBoxStyle.Exclamation)
                    Me.DialogResult = Windows.Forms.DialogResult.None
                    Exit Sub
                Else
                    strConfirmText = String.Format(MLString.ml_string(1134, "Are you sure you want to delete the record of {1}?{0}{0}NOTE:- this will also remove all of their rows from the {2}"), ControlChars.NewLine, lviUser.Text, GlobalStrings.GetInstance.ProductLabel)
                End If
            Else
                strConfirmText = String.Format(MLString.ml_string(1135, "Are you sure you want to delete the record of {1}?{0}{0}NOTE:- this will also remove " & _
                    "all of their rows, training plans, custom rows and pace boats from {2}."), ControlChars.NewLine, lviUser.Text, GlobalStrings.GetInstance.ProductLabel)
            End If

            If Messaging.MessageBox(String.Format(MLString.ml_string(1133, "Delete {0} User"), GlobalStrings.GetInstance.ProductLabel), strConfirmText, Messaging.MessageBoxStyle.YesNo) = "Yes" Then
                'delete the user
                Dim dbConn As New RowPro.OleDb.OleDbConnection(db.DBConnectionString)
                ' All four statements share the single UserID parameter. The Visual delete finds
                ' its row through the User table, so it must run before sqlDeleteUser removes that
                ' User row.
                Dim cmdDelete As New RowPro.OleDb.OleDbCommand(db.sqlDeleteUserRows, dbConn)
                cmdDelete.Parameters.Add("UserID", lviUser.ImageKey)
                Try
                    dbConn.Open()
                    cmdDelete.ExecuteNonQuery()
                    cmdDelete.CommandText = "DELETE FROM Visual WHERE Visual.VisualID = (SELECT VisualID FROM [User] WHERE UserID = @UserID) "
                    cmdDelete.ExecuteNonQuery()
                    cmdDelete.CommandText = db.sqlDeleteUser
                    cmdDelete.ExecuteNonQuery()
                    cmdDelete.CommandText = "DELETE FROM UserSettings WHERE UserID = @UserID"
                    cmdDelete.ExecuteNonQuery()
                Finally
                    dbConn.Close()
                    dbConn.Dispose()
                End Try

                'now reload the list
                Call SetReloadUserList()
            End If
        Next
        Me.DialogResult = Windows.Forms.DialogResult.None
        Me.btnClose.Select()
    End Sub

    ''' <summary>
    ''' Marks the list as changed for the caller and rebuilds it, which may also log out the current
    ''' user.
    ''' </summary>
    Private Sub SetReloadUserList()
        blnReLoadList = True
        Call LoadUserList()
    End Sub

End Class
