' Lets the user either move an existing logbook user over, by changing that user's origin, or
' create a new user. In both cases the form then makes that user current and closes with
' DialogResult OK. On load, blnRowingLog decides whether the transfer option is enabled and
' whether LoadUserList fills the combo, preselecting the current user's name. CreateUser is the
' single entry point, reached from OK and from the Enter-key handlers. For a new user it checks
' the "FirstNames Surname" login for duplicates, inserts the row using RowProGeneral.NextUserID,
' increments that counter, and then LoginNewUser finds the new row by login to set it current.
Option Strict On
Option Explicit On

Imports System.Data.OleDb

Public Class frmNewUser
    Inherits System.Windows.Forms.Form

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        CreateUser()
    End Sub

    Public Sub CreateUser()
        'Transfer the user away from RowingLog
        If rdbFromC2Logbook.Checked = True Then
            ' SelectedIndex is -1 when the combo is empty or nothing is chosen, and the combo is
            ' only filled when the transfer option is enabled on load.
            If comLogbookUsers.SelectedIndex = -1 Then
                MsgBox("Either there are no logbook users, or you have not selected one to transfer.", MsgBoxStyle.Exclamation, "No Logbook User Selected")
            Else
                Dim objUser As New Visual
                Dim objCN As New OleDb.OleDbConnection(DBConnectionString)
                Dim objCM As New OleDbCommand(db.sqlChangeUserOrigin, objCN)
                ' OleDb binds parameters by position, not by name, so the order of these Add calls
                ' must match the placeholders in db.sqlChangeUserOrigin.
                objCM.Parameters.Add("Origin", User.UserOrigin.RowPro)
                objCM.Parameters.Add("UserID", comLogbookUsers.SelectedValue)
                objCN.Open()
                Dim lgnNewUserID As Integer = CInt(objCM.ExecuteScalar)
                objCN.Close()
                objCN.Dispose()
                ' The selected user keeps their existing ID on this path, so no new ID is taken
                ' from NextUserID.
                clsUser.SetCurrentUser(CInt(comLogbookUsers.SelectedValue))
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If

        ElseIf rdbNewRowProUser.Checked = True Then

            ' Only two empty names are rejected. For example, surname "Smith" with blank first
            ' names gives the login " Smith".
            If Me.txtFirstNames.Text = "" AndAlso Me.txtSurname.Text = "" Then
                MsgBox("You must enter either a Surname or a FirstName.", MsgBoxStyle.Exclamation, "Name Required")
                Exit Sub
            End If

            'Check this is not a duplicate.
            Dim dsUserDuplicateCheck As New DataSet
            Dim arParams() As typParameters
            ' The login is first names, a space, then surname, which is the same string
            ' LoginNewUser later looks up.
            arParams = CType(db.AddParameterToArray(arParams, "Login", txtFirstNames.Text & " " & txtSurname.Text, 0), typParameters())

            dsUserDuplicateCheck = db.GetDataSet(dsUserDuplicateCheck, db.sqlLoginDuplicateCheck, arParams)
            ' Any returned row means the login is taken, and nothing is written.
            If dsUserDuplicateCheck.Tables(0).Rows.Count > 0 Then
                MsgBox("The login " & txtFirstNames.Text & " " & txtSurname.Text & " is already being used.  Please enter a different name.", MsgBoxStyle.Exclamation, "Duplicate Login")
            Else
                Dim objUser As New Visual
                Dim objCN As New OleDbConnection(DBConnectionString)
                Dim objCM As New OleDbCommand(db.sqlCreateUser, objCN)
                objUser.RequireCommit = False
                ' RequireCommit is set before GetVisual(0) runs, and the VisualId loaded here is
                ' stored in the new user's row.
                objUser.GetVisual(0)
                ' The ID is read before the insert. The counter is only advanced after
                ' ExecuteScalar returns, so an insert that throws leaves NextUserID unchanged.
                objCM.Parameters.Add("UserID", db.GetInteger("SELECT NextUserID FROM RowProGeneral"))
                objCM.Parameters.Add("Surname", txtSurname.Text)
                objCM.Parameters.Add("FirstNames", txtFirstNames.Text)
                objCM.Parameters.Add("VisualID", objUser.VisualId)
                If blnRowingLog = True Then
                    objCM.Parameters.Add("Origin", User.UserOrigin.Logbook)
                Else
                    objCM.Parameters.Add("Origin", User.UserOrigin.RowPro)
                End If

                objCN.Open()
                Dim lgnNewUserID As Integer = CInt(objCM.ExecuteScalar)

                ' The open command and connection are reused to advance the counter, so if this
                ' user took 7, the next one gets 8.
                objCM.CommandText = "UPDATE RowProGeneral SET NextUserID = NextUserID + 1"
                objCM.ExecuteScalar()

                objCN.Close()
                objCN.Dispose()
                ' LoginNewUser finds the user by login text instead of using the ID read above.
                LoginNewUser()
            End If
            dsUserDuplicateCheck.Dispose()
        End If

    End Sub

    Private Sub txtOldPassword_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Character 13 is carriage return, so pressing Enter submits the same way as OK.
        If Asc(e.KeyChar) = 13 Then
            CreateUser()
        End If
    End Sub

    Private Sub txtNewPassword_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = 13 Then
            CreateUser()
        End If
    End Sub

    Private Sub txtConfirmPassword_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = 13 Then
            CreateUser()
        End If
    End Sub

    Public Sub LoginNewUser()

        Dim arParams() As typParameters

        Dim dsUser As New DataSet
        arParams = CType(db.AddParameterToArray(arParams, "Login", txtFirstNames.Text & " " & txtSurname.Text, 0), typParameters())
        arParams = CType(db.AddParameterToArray(arParams, "Password", "", 0), typParameters())

        dsUser = db.GetDataSet(dsUser, db.sqlLoginDuplicateCheck, arParams)

        Dim lgnNewUserID As Integer = 0

        ' With no matching row, no current user is set and the form stays open.
        If dsUser.Tables(0).Rows.Count > 0 Then
            lgnNewUserID = CInt(CLng(dsUser.Tables(0).Rows(0)("UserID")))
            clsUser.SetCurrentUser(lgnNewUserID)
            ' The stored last login is trimmed, so a blank first name does not leave a leading
            ' space.
            Config.LastLogin = Trim(txtFirstNames.Text & " " & txtSurname.Text)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
        dsUser.Dispose()
    End Sub

    Private Sub frmNewUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = GetIcon()
        ' When blnRowingLog is set, the combo is never loaded, so the transfer path would stop at
        ' the SelectedIndex -1 check.
        If blnRowingLog = True Then
            Me.btnOK.Enabled = True
            Me.rdbFromC2Logbook.Enabled = False
        Else
            Me.rdbFromC2Logbook.Enabled = True
            LoadUserList(comLogbookUsers)
        End If
        txtFirstNames.Focus()
    End Sub

    Public Sub LoadUserList(ByRef CmbCtrl As ComboBox)
        ' With these members set, the combo shows Login, and SelectedValue returns the UserID that
        ' CreateUser passes to sqlChangeUserOrigin and SetCurrentUser.
        CmbCtrl.DataSource = clsUser.GetUserList(False, User.UserOrigin.Logbook)
        CmbCtrl.DisplayMember = "Login"
        CmbCtrl.ValueMember = "UserID"

        If clsUser.GetUserList(False, User.UserOrigin.Logbook).Rows.Count > 0 Then
            ' FindStringExact matches the whole name, ignoring case. With no match, the first entry
            ' is preselected.
            Dim i As Integer = CmbCtrl.FindStringExact(Trim(clsUser.FirstNames & " " & clsUser.Surname))
            If i < 0 Then
                i = 0
            End If
            CmbCtrl.SelectedIndex = i
            CmbCtrl.Select()
        End If
    End Sub

    Private Sub rdbFromC2Logbook_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbFromC2Logbook.CheckedChanged
        ' The combo is shown only while the transfer option is checked, matching the branch
        ' CreateUser takes.
        comLogbookUsers.Visible = rdbFromC2Logbook.Checked
    End Sub

    Private Sub rdbNewRowProUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbNewRowProUser.CheckedChanged
        ' The name fields are visible only while the new-user option is checked.
        lblFirstNames.Visible = rdbNewRowProUser.Checked
        lblSurname.Visible = rdbNewRowProUser.Checked
        txtFirstNames.Visible = rdbNewRowProUser.Checked
        txtSurname.Visible = rdbNewRowProUser.Checked
    End Sub

End Class
