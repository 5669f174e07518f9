Imports rpEngine

Partial Public Class frmRowingLog

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Dim objDatabase As New clsDatabase

    Dim Log As New Rowpro.GUI.uclRowingLog

    '/// <summary>
    '/// Loads user grid and updates counts
    '/// </summary>
    Private Sub frmRowingLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title shows only the major and minor file version, for example "4.2".
        Me.Text = rpEngine.modInit.strProductLabel & " " & _
         Diagnostics.FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart & "." & _
         Diagnostics.FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart
        Dim dtToday As DateTime = Now
        Dim dtLastRunDate As DateTime = Now()
        Dim typP() As rpEngine.modInit.typParameters
        typP = rpEngine.modInit.db.AddParameterToArray(typP, "@Login", rpEngine.modInit.Config.LastLogin, 0)
        ' IIf evaluates both arguments, so this lookup query always runs twice. A DBNull result
        ' falls back to user 0, which means no current user.
        rpEngine.modInit.clsUser.SetCurrentUser(IIf(IsDBNull(rpEngine.modInit.db.GetInteger(rpEngine.modInit.db.sqlLoginDuplicateCheck, typP)), 0, rpEngine.modInit.db.GetInteger(rpEngine.modInit.db.sqlLoginDuplicateCheck, typP)))
        LoadUserList(comWhoAreYou)
        ' The user must be assigned before DisplayRowingLog so the log loads for that user.
        Log.User = rpEngine.modInit.clsUser
        ' The log control is created in code rather than by the designer, so it has to be added
        ' here.
        Me.Controls.Add(Log)
        Log.DisplayRowingLog()

        gvboolLoading = False


    End Sub

    '/// <summary>
    '/// Loads user combo box
    '/// </summary>
    '/// <remarks></remarks>
    Public Sub LoadUserList(ByRef CmbCtrl As ComboBox)
        Try
            ' Binding the DataSource and setting SelectedIndex both raise SelectedIndexChanged.
            ' The flag keeps that handler quiet, and ChangeUser is called once explicitly further
            ' down.
            gvboolLoading = True
            '--- Check for any users in the User Table 
            CmbCtrl.DataSource = rpEngine.modInit.clsUser.GetUserList(Not modInit.blnRowingLog, Rowpro.DataLayer.User.UserOrigin.RowProAndLogbook)
            CmbCtrl.DisplayMember = "Login"
            CmbCtrl.ValueMember = "UserID"
            gvboolLoading = True
            '--- UserLogged can be 0 if no users have been created, in this case we don't want to display the Select option at the moment so 
            'simple set it via the users maintenance screen:
            If rpEngine.modInit.clsUser.UserID = 0 Then
                Log.Enabled = False
                If modInit.blnRowingLog = True OrElse CmbCtrl.Items.Count = 0 Then
                    CmbCtrl.SelectedIndex = -1
                Else
                    CmbCtrl.SelectedIndex = 0
                End If

            Else
                Log.Enabled = True
                '--- Try and find the current user for this workstation in the combo 
                Dim iFind As Integer
                CmbCtrl.SelectedValue = rpEngine.modInit.clsUser.UserID
                iFind = CmbCtrl.SelectedIndex
                ' The index is -1 when no entry has the user's ID, so the first entry is used
                ' instead.
                If iFind < 0 Then
                    iFind = 0
                End If
                CmbCtrl.SelectedIndex = iFind
            End If
            ChangeUser()
            CmbCtrl.Select()
            gvboolLoading = False
        Catch ex As Exception
            gvboolLoading = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    '/// <summary>
    '/// Makes current user the user selected
    '/// </summary>
    Private Sub ChangeUser()
        ' Zero or no selected value clears the current user to 0 and disables the log.
        If Me.comWhoAreYou.SelectedValue > 0 Then
            rpEngine.modInit.clsUser.SetCurrentUser(comWhoAreYou.SelectedValue)
            Log.Enabled = True
        Else
            rpEngine.modInit.clsUser.SetCurrentUser(0)
            Log.Enabled = False
        End If
        Log.User = rpEngine.modInit.clsUser

    End Sub

    '/// <summary>
    '/// Changes current user if user changed
    '/// </summary>
    Private Sub comWhoAreYou_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comWhoAreYou.SelectedIndexChanged
        '--- Only run if user is changed manually
        If gvboolLoading Then Exit Sub
        ChangeUser()
    End Sub

    '/// <summary>
    '/// Opens user maintenance form
    '/// </summary>
    Private Sub btnUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsers.Click

        Dim frmLbUsers As New frmUsers
        frmLbUsers.ShowDialog()
        If frmLbUsers.ReLoadList Then
            ChangeUser()
            LoadUserList(comWhoAreYou)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly here.
        frmLbUsers.Dispose()


    End Sub

    '/// <summary>
    '/// Closes form
    '/// </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#Region "Catch contect help (F1) "
    Protected Overrides Function ProcessCmdKey( _
       ByRef msg As System.Windows.Forms.Message, _
       ByVal keyData As System.Windows.Forms.Keys) As Boolean

        If keyData = Keys.F1 Then
            rpEngine.modInit.LaunchContextHelp("usingtheconcept2logbook")
        End If
    End Function
#End Region

End Class
