' Adds a user in one of two ways: by switching a chosen logbook user's origin to RowPro, or by
' inserting a new user built from a first name and a surname. The OK button calls CreateUser. For
' a new user, CreateUser checks that the login is not already taken, reads the next ID from
' RowProGeneral, inserts the user and then increments the counter. LoginNewUser then looks the
' login up again, makes that user current and closes the form with OK. The Load handler decides
' whether the logbook option is offered, and the radio buttons show the matching inputs.
Imports RowPro.Database

Public Class frmNewUser
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.CreateUser()
    End Sub

    ''' <summary>
    ''' The branch is chosen by whichever radio button is checked, and nothing happens if neither
    ''' is. The form closes with DialogResult OK only on success, which is the signal the caller
    ''' uses to reload its list.
    ''' </summary>
    Sub CreateUser()

        'if transfering from logbook then get new user id
        If Me.rdbFromC2Logbook.Checked Then

            ' A SelectedIndex of -1 means the combo is empty or nothing was chosen, so the dialog
            ' stays open.
            If comLogbookUsers.SelectedIndex = -1 Then
                Messaging.MessageBox(MLString.ml_string(1128, "No Logbook User Selected"), _
                    MLString.ml_string(1127, "Either there are no logbook users, or you have not selected one to transfer."), _
                    Messaging.MessageBoxStyle.Exclamation)
                Exit Sub
            End If
            'get the new user id from a logbook user
            Dim intUserID As Integer
            Dim objVisual As Visual = New Visual
            Dim dbConn As New RowPro.OleDb.OleDbConnection(db.DBConnectionString)
            ' The selected combo value, a UserID, is passed together with the RowPro origin so
            ' that the existing logbook user is converted rather than copied.
            Dim cmdSelect As New RowPro.OleDb.OleDbCommand(db.sqlChangeUserOrigin, dbConn)
            cmdSelect.Parameters.Add("Origin", User.UserOrigin.RowPro)
            cmdSelect.Parameters.Add("UserID", comLogbookUsers.SelectedValue)
            dbConn.Open()
            intUserID = CInt(cmdSelect.ExecuteScalar())
            dbConn.Close()
            dbConn.Dispose()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()


        ElseIf Me.rdbNewRowProUser.Checked Then


            'check that a FirstName or Surname have been specified
            If txtFirstNames.Text = "" AndAlso txtSurname.Text = "" Then
                Messaging.MessageBox(MLString.ml_string(1130, "Name Required"), _
                    MLString.ml_string(1129, "You must enter either a Surname or a FirstName."), _
                    Messaging.MessageBoxStyle.Exclamation)
            Else
                Dim dsLogin As New DataSet
                Dim NewParameters() As clsDatabase.typParameters
                ' The login is built the same way as in LoginNewUser, so the duplicate check and
                ' the later lookup agree.
                NewParameters = db.AddParameterToArray(NewParameters, "Login", txtFirstNames.Text & " " & txtSurname.Text, 0)
                dsLogin = db.GetDataSet(dsLogin, db.sqlLoginDuplicateCheck, NewParameters)
                ' Any returned row means the login is taken, and the dialog stays open so the name
                ' can be edited.
                If dsLogin.Tables(0).Rows.Count > 0 Then
                    Messaging.MessageBox(MLString.ml_string(1132, "Duplicate Login"), _
                        String.Format(MLString.ml_string(1131, "The login {0} {1} is already being used.  " & _
                    "Please enter a different name."), txtFirstNames.Text, txtSurname.Text), _
                        Messaging.MessageBoxStyle.Exclamation)
                    dsLogin.Dispose()
                    Exit Sub
                End If

                dsLogin.Dispose()

                Dim intUserID As Integer
                Dim objVisual As Visual = New Visual
                Dim dbConn As New RowPro.OleDb.OleDbConnection(db.DBConnectionString)
                Dim cmdInsert As New RowPro.OleDb.OleDbCommand(db.sqlCreateUser, dbConn)
                objVisual.RequireCommit = False
                ' The new user's VisualID is taken from the Visual loaded with GetVisual(0), with
                ' RequireCommit turned off first.
                Call objVisual.GetVisual(0)
                ' The ID is read from NextUserID before the insert, and the counter is raised
                ' afterwards; for example, a stored value of 7 gives the new user ID 7 and leaves
                ' 8.
                cmdInsert.Parameters.Add("UserID", db.GetInteger("SELECT NextUserID FROM RowProGeneral"))
                cmdInsert.Parameters.Add("Surname", txtSurname.Text)
                cmdInsert.Parameters.Add("FirstNames", txtFirstNames.Text)
                cmdInsert.Parameters.Add("VisualID", objVisual.VisualId)
                ' The blnRowingLog mode decides the stored origin: Logbook when it is set, RowPro
                ' otherwise.
                If blnRowingLog = True Then
                    cmdInsert.Parameters.Add("Origin", User.UserOrigin.Logbook)
                Else
                    cmdInsert.Parameters.Add("Origin", User.UserOrigin.RowPro)
                End If

                dbConn.Open()
                ' Finally closes the connection even if a statement throws, and the exception
                ' still propagates. If the insert succeeds but the update fails, NextUserID is not
                ' incremented.
                Try
                    intUserID = cmdInsert.ExecuteScalar()
                    cmdInsert.CommandText = "UPDATE RowProGeneral SET NextUserID = NextUserID + 1"
                    cmdInsert.ExecuteScalar()
                Finally
                    dbConn.Close()
                    dbConn.Dispose()
                End Try

                ' The user is found again by login rather than by the ID returned from the insert.
                Call Me.LoginNewUser()

            End If
        End If

    End Sub

    Private Sub txtOldPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = Keys.Enter Then
            Me.CreateUser()
        End If
    End Sub

    Private Sub txtNewPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = Keys.Enter Then
            Me.CreateUser()
        End If
    End Sub

    Private Sub txtConfirmPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = Keys.Enter Then
            Me.CreateUser()
        End If
    End Sub

    ''' <summary>
    ''' Looks the login up with an empty Password parameter. If a row comes back, the user in its
    ''' first row becomes current, the trimmed login is saved as LastLogin, and the form closes with
    ''' OK. If not, the dialog stays open.
    ''' </summary>
    Public Sub LoginNewUser()

        Dim NewParameters() As clsDatabase.typParameters
        Dim dsLogin As New DataSet
        Dim intUserID As Integer

        NewParameters = db.AddParameterToArray(NewParameters, "Login", txtFirstNames.Text & " " & txtSurname.Text, 0)
        NewParameters = db.AddParameterToArray(NewParameters, "Password", "", 0)
        dsLogin = db.GetDataSet(dsLogin, db.sqlLoginDuplicateCheck, NewParameters)
        intUserID = 0
        If dsLogin.Tables(0).Rows.Count > 0 Then
            ' The value is converted to Long and then to Integer, so an ID outside the Integer
            ' range throws here.
            intUserID = CInt(CLng(dsLogin.Tables(0).Rows(0)("UserID")))
            'set current user as this login
            Call clsUser.SetCurrentUser(intUserID)
            'set the config to show last user
            Config.LastLogin = Trim(txtFirstNames.Text & " " & txtSurname.Text)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

        dsLogin.Dispose()

    End Sub

    Private Sub frmNewUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' In rowing-log mode the logbook transfer is disabled; otherwise the combo is filled with
        ' logbook-origin users.
        If blnRowingLog Then
            btnOK.Enabled = True
            rdbFromC2Logbook.Enabled = False
        Else
            rdbFromC2Logbook.Enabled = True
            Call LoadUserList(comLogbookUsers)
        End If

        txtFirstNames.Focus()

    End Sub

    ''' <summary>
    ''' Binds the combo to the logbook-origin users, showing Login and using UserID as the value.
    ''' The list is fetched a second time only to count its rows.
    ''' </summary>
    Public Sub LoadUserList(ByRef CmbCtrl As ComboBox)
        CmbCtrl.DataSource = clsUser.GetUserList(False, User.UserOrigin.Logbook)
        CmbCtrl.DisplayMember = "Login"
        CmbCtrl.ValueMember = "UserID"
        If clsUser.GetUserList(False, User.UserOrigin.Logbook).Rows.Count > 0 Then
            ' If the current UserID is not in the list, the selection does not match, and the
            ' SelectedIndex check below skips SetCurrentUser.
            CmbCtrl.SelectedValue = clsUser.UserID
            If CmbCtrl.SelectedIndex <> -1 Then
                Call clsUser.SetCurrentUser(CmbCtrl.SelectedValue)
            End If
            CmbCtrl.Select()
        End If
    End Sub

    Private Sub rdbFromC2Logbook_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbFromC2Logbook.CheckedChanged
        ' The combo is shown only while the logbook option is checked.
        comLogbookUsers.Visible = rdbFromC2Logbook.Checked
    End Sub

    Private Sub rdbNewRowProUser_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbNewRowProUser.CheckedChanged
        ' The name fields are shown only while the new-user option is checked.
        lblFirstNames.Visible = rdbNewRowProUser.Checked
        lblSurname.Visible = rdbNewRowProUser.Checked
        txtFirstNames.Visible = rdbNewRowProUser.Checked
        txtSurname.Visible = rdbNewRowProUser.Checked
    End Sub

End Class
