' Represents the current user and keeps its profile in step with the [User] table. SetCurrentUser
' reads one row and resets everything through LogOutCurrentUser. It then fills the profile fields,
' the heart-rate data, and the session and training-plan defaults for that id, and finally
' disconnects the network connection or switches it to the new user. Property setters write each
' change straight back through SetValue, but the LoadingUser flag and a UserID of 0 hold those
' writes back, so loading and guest use touch only memory. The class also builds the user list and
' shows the welcome, user and add-user dialogs.
Imports RowPro.Database.clsDatabase
Imports RowPro.RK
Imports RowPro.OleDb
Public Class User
#Region "User Properties"
    ''' <summary>
    ''' 0 is the guest id: SetValue and the per-user settings setters write nothing while it is 0.
    ''' </summary>
    Private intUserID As Integer = 0
    Private strPassword As String
    Private strSurname As String
    Private strFirstNames As String
    Private strCity As String
    Private strState As String
    Private strCountry As String
    ''' <summary>
    ''' These starting values match the ones LogOutCurrentUser assigns, so a new object and a
    ''' logged-out one hold the same profile.
    ''' </summary>
    Private datBirthday As Date = DateSerial(1950, 1, 1)
    Private strGender As String
    Private strC2Index As String
    Private sglHeight As Single = 170
    Private strHeightUnit As String
    Private sglWeight As Single = 80
    Private strWeightUnit As String
    Private intPaceTypeId As Integer
    Private intStartMetres As Integer

    ''' <summary>
    ''' These objects are created once and only reloaded in place, so references handed out by the
    ''' read-only properties stay valid across user switches.
    ''' </summary>
    Private objTrainingPlanDefaults As New TrainingPlanDefaults
    Private objSessionDefaults As New SessionDefaults
    Private gvobjHeartrates As New HRBand
    Private gvobjVisual As New Visual
    Private gvintVisualId As Integer
    Private WithEvents netClient As Rowpro.Realtime.Interop.NetClientM = Realtime.Interop.NetClientM.Instance()
#End Region

    ''' <summary>
    ''' True while values are being copied in, so setters do not write back what was just read.
    ''' </summary>
    Private blnLoadingUser As Boolean = False

    ''' <summary>
    ''' The constructor starts in the logged-out state, which also loads the UserId 0 session and
    ''' training-plan defaults from the database.
    ''' </summary>
    Sub New()
        LogOutCurrentUser()
    End Sub

    Public Property UserID() As Int32
        Get
            Return intUserID
        End Get
        Set(ByVal value As Int32)
            intUserID = value
        End Set
    End Property
    Public Property PreferredPaceType() As Integer
        Get
            Return intPaceTypeId
        End Get
        Set(ByVal value As Integer)
            intPaceTypeId = value
            SetValue("PaceTypeId", value)
        End Set
    End Property

    Public ReadOnly Property TrainingPlanDefaults() As TrainingPlanDefaults
        Get
            Return objTrainingPlanDefaults
        End Get
    End Property

    Public ReadOnly Property SessionDefaults() As SessionDefaults
        Get
            Return objSessionDefaults
        End Get
    End Property
    Public ReadOnly Property Heartrates() As HRBand
        Get
            Return gvobjHeartrates
        End Get
    End Property
    Public ReadOnly Property Visual() As Visual
        Get
            Return gvobjVisual
        End Get
    End Property

    Public Property Password() As String
        Get
            Return strPassword
        End Get
        Set(ByVal value As String)
            ' Password is held in memory only; unlike the other setters, this one calls no write.
            strPassword = value
        End Set
    End Property
    Public ReadOnly Property Fullname() As String
        Get
            ' Not trimmed: with both names empty the result is a single space, unlike the trimmed
            ' Login in GetUserList and LastLogin.
            Return strFirstNames & " " & strSurname
        End Get
    End Property

    Public Property Surname() As String
        Get
            Return strSurname
        End Get
        Set(ByVal value As String)
            strSurname = value
            SetValue("Surname", value)
        End Set
    End Property
    Public Property VisualId() As Integer
        Get
            Return gvintVisualId
        End Get
        Set(ByVal value As Integer)
            gvintVisualId = value
            SetValue("VisualId", value)
        End Set
    End Property
    Public Property FirstNames() As String
        Get
            Return strFirstNames
        End Get
        Set(ByVal value As String)
            strFirstNames = value
            SetValue("FirstNames", value)
        End Set
    End Property
    Public Property City() As String
        Get
            Return strCity
        End Get
        Set(ByVal value As String)
            strCity = value
            SetValue("City", value)
        End Set
    End Property
    Public Property State() As String
        Get
            Return strState
        End Get
        Set(ByVal value As String)
            strState = value
            SetValue("State", value)
        End Set
    End Property
    Public Property Country() As String
        Get
            Return strCountry
        End Get
        Set(ByVal value As String)
            strCountry = value
            SetValue("Country", value)
        End Set
    End Property
    Public Property Birthday() As Date
        Get
            Return datBirthday
        End Get
        Set(ByVal value As Date)
            datBirthday = value
            SetValue("Birthday", value)
        End Set
    End Property
    '--Biological Gender
    Public Property Gender() As String
        Get
            Return strGender
        End Get
        Set(ByVal value As String)
            strGender = value
            SetValue("Gender", value)
        End Set
    End Property

    'C2 Index Number
    Public Property C2Index() As String
        Get
            Return strC2Index
        End Get
        Set(ByVal value As String)
            strC2Index = value
            SetValue("C2Index", value)
        End Set
    End Property
    Public Property Height() As Single
        Get
            Return sglHeight
        End Get
        Set(ByVal value As Single)
            sglHeight = value
            SetValue("Height", value)
        End Set
    End Property
    Public Property HeightUnit() As String
        Get
            Return strHeightUnit
        End Get
        Set(ByVal value As String)
            strHeightUnit = value
            SetValue("HeightUnit", value)
        End Set
    End Property
    Public Property Weight() As Single
        Get
            Return sglWeight
        End Get
        Set(ByVal value As Single)
            sglWeight = value
            SetValue("Weight", value)
        End Set
    End Property
    Public Property WeightUnit() As String
        Get
            Return strWeightUnit
        End Get
        Set(ByVal value As String)
            strWeightUnit = value
            SetValue("WeightUnit", value)
        End Set
    End Property
    Public Property StartMetres() As Integer
        Get
            Return intStartMetres
        End Get
        Set(ByVal value As Integer)
            intStartMetres = value
            SetValue("StartMetres", value)
        End Set
    End Property
    Public Property AutoAdvance() As Integer
        Get
            ' Read from UserSettings on every access rather than cached here, so it always follows
            ' the current intUserID.
            Return UserSettings.GetInstance.GetSettingValue(intUserID, UserSettings.SettingType.AutoAdvance)
        End Get
        Set(ByVal value As Integer)
            ' The same guard as SetValue: nothing is stored while loading or for the guest id.
            If Not LoadingUser And UserID > 0 Then
                UserSettings.GetInstance.SetSettingValue(intUserID, UserSettings.SettingType.AutoAdvance, value)
            End If
        End Set
    End Property
    Public Property InternetStartDelay() As Integer
        Get
            Return UserSettings.GetInstance.GetSettingValue(intUserID, UserSettings.SettingType.InternetStartDelay)
        End Get
        Set(ByVal value As Integer)
            If Not LoadingUser And UserID > 0 Then
                UserSettings.GetInstance.SetSettingValue(intUserID, UserSettings.SettingType.InternetStartDelay, value)
            End If
        End Set
    End Property
    Public Property LoadingUser() As Boolean
        Get
            Return blnLoadingUser
        End Get
        Set(ByVal value As Boolean)
            blnLoadingUser = value
        End Set
    End Property

    Public Sub LogOutCurrentUser()
        ' Set first so none of the resets below reach the database; UserID is also zeroed before
        ' the setters run, which blocks the writes a second way.
        LoadingUser = True
        UserID = 0
        objSessionDefaults.GetSessionDefaults(0)
        objTrainingPlanDefaults.GetTrainingPlanDefaults(0)
        gvobjHeartrates.UserDOB = DateSerial(1950, 1, 1)
        gvobjHeartrates.TestRowId = 0
        gvobjHeartrates.AdvancedMaxHR = 0
        gvobjHeartrates.AdvancedATHR = 0
        Password = ""
        Surname = ""
        FirstNames = ""
        City = ""
        State = ""
        Country = ""
        Birthday = DateSerial(1950, 1, 1)
        Gender = ""
        C2Index = ""
        Height = 170
        HeightUnit = "CM"
        Weight = 80
        WeightUnit = "KG"
        StartMetres = 0
        ' Assigning 0 here stores nothing because of the guard in these setters; afterwards the
        ' getters read whatever UserSettings holds for id 0.
        AutoAdvance = 0
        InternetStartDelay = 0
        ' Cleared last, so later setters write again once a real UserID is set.
        LoadingUser = False
    End Sub

    Public Sub SetCurrentUser(ByVal CurrentUserID As Integer)
        LoadingUser = True
        Dim Sql As String = db.sqlGetUserDetails
        Dim cnn As New OleDbConnection(db.DBConnectionString)
        Dim cmd As New OleDbCommand(Sql, cnn)
        ' Failures while opening the connection or running the reader jump to LoadFailed.
        On Error GoTo LoadFailed
        cnn.Open()
        cmd.Parameters.Clear()
        cmd.Parameters.Add("@UserID", OleDbType.Integer).Value = CurrentUserID
        Dim recUser As OleDbDataReader = cmd.ExecuteReader()
        With Me
            ' Within the loop, a column that fails to convert moves on to the next statement.
            ' Convert.ToString turns a DBNull into "", and CType of "" to Integer or Single
            ' throws. So a null numeric column leaves that field at its default value. A failed
            ' load of this user's defaults, or a failed network switch below, goes to LoadFailed.
            ' If no row matches, the loop body never runs and UserID keeps its old value.
            On Error Resume Next
            While recUser.Read
                ' Start from the default values so no field keeps the previous user's data.
                LogOutCurrentUser()
                ' LogOutCurrentUser clears the flag on exit, so it is raised again before this
                ' row's values are assigned.
                LoadingUser = True
                ' Set through the field, and before the two defaults loads below, so those loads
                ' use the new id.
                intUserID = CurrentUserID
                gvobjVisual.VisualId = CType(Convert.ToString(recUser("VisualId")), Integer)
                On Error GoTo LoadFailed
                objSessionDefaults.GetSessionDefaults(intUserID)
                objTrainingPlanDefaults.GetTrainingPlanDefaults(intUserID)
                On Error Resume Next
                Password = Convert.ToString(recUser("Password"))
                Surname = Convert.ToString(recUser("Surname"))
                FirstNames = Convert.ToString(recUser("FirstNames"))
                City = Convert.ToString(recUser("City"))
                State = Convert.ToString(recUser("State"))
                Country = Convert.ToString(recUser("Country"))
                ' A null birthday becomes the string "01/01/70", which is then turned into a Date
                ' by the current culture's date rules.
                Birthday = CType(Convert.ToString(IIf(IsDBNull(recUser("Birthday")), "01/01/70", recUser("Birthday"))), Date)
                gvobjHeartrates.UserDOB = CType(Convert.ToString(IIf(IsDBNull(recUser("Birthday")), "01/01/70", recUser("Birthday"))), Date)
                gvobjHeartrates.TestRowId = CType(Convert.ToString(recUser("TestRowID")), Integer)
                gvobjHeartrates.AdvancedMaxHR = CType(Convert.ToString(recUser("MaxHR")), Integer)
                gvobjHeartrates.AdvancedATHR = CType(Convert.ToString(recUser("ATHR")), Integer)
                Gender = Convert.ToString(recUser("Gender"))
                C2Index = Convert.ToString(recUser("C2Index"))
                Height = CType(Convert.ToString(recUser("Height")), Single)
                HeightUnit = Convert.ToString(recUser("HeightUnit"))
                Weight = CType(Convert.ToString(recUser("Weight")), Single)
                WeightUnit = Convert.ToString(recUser("WeightUnit"))
                StartMetres = CType(Convert.ToString(recUser("StartMetres")), Integer)
                intPaceTypeId = CType(Convert.ToString(recUser("PaceTypeId")), Integer)
            End While
        End With
        recUser.Close()
        cnn.Close()
        ' Cleared only after the reader and connection are closed; from here on, setters write
        ' again.
        LoadingUser = False
        ' Trim drops the joining space when either name is empty, so an empty FirstNames and a
        ' surname give just the surname.
        Config.LastLogin = Trim(FirstNames & " " & Surname)
        If blnRowingLog = False Then
            SetWindowTitle(MainForm, "")
        End If
        On Error GoTo LoadFailed
        ' Only the Connecting and SignedIn states act; the other listed states and any unlisted
        ' one leave the connection alone. With UserID 0 the connection is dropped, and with any
        ' other id the signed-in user is switched.
        Select Case NetServerConnection.GetConnectionState
            Case Realtime.Interop.NetClientM.ConnectState.ConnectionError
            Case Realtime.Interop.NetClientM.ConnectState.ConnectionLost
            Case Realtime.Interop.NetClientM.ConnectState.NoServer
            Case Realtime.Interop.NetClientM.ConnectState.NetworkLogin
            Case Realtime.Interop.NetClientM.ConnectState.Connecting, Realtime.Interop.NetClientM.ConnectState.SignedIn
                If UserID = 0 Then
                    NetServerConnection.Disconnect()
                Else
                    NetServerConnection.SwitchUser()
                End If
        End Select
        ' Keeps the success path from running into the handler below.
        Exit Sub
' The handler clears LoadingUser so later setters are not left blocked, then rethrows the error to
' the caller.
LoadFailed:
        cnn.Close()
        LoadingUser = False
        Throw Err.GetException()
    End Sub
    ''' <summary>
    ''' TestRowId is set to the candidate before ValidTest is read, so the check is made against the
    ''' new test, and an id of 0 is always accepted. On acceptance the id is stored, MaxHR and ATHR
    ''' are reset to 0, and True is returned. Otherwise the previous id is restored, a message is
    ''' shown and False is returned.
    ''' </summary>
    Public Function SetTest(ByVal TestID As Object) As Boolean
        Dim intPreviousTestId As Integer = Heartrates.TestRowId
        Heartrates.TestRowId = CType(TestID, Int32)
        ' Or does not short-circuit, so ValidTest is evaluated even when TestID is 0.
        If Heartrates.ValidTest Or TestID = 0 Then
            SetTest = True
            SetValue("TestRowID", TestID)
            SetAdvancedHR(0, 0)
            ' Assigned again after SetAdvancedHR, so the accepted id is the last value set on
            ' Heartrates.
            Heartrates.TestRowId = CType(TestID, Integer)
            Return True
        End If
        Heartrates.TestRowId = intPreviousTestId
        Messaging.MessageBox(ml_string(1254, "Unable to Use Test"), ml_string(1253, "This test could not be used to determine Maximum Heart rate and HR Bands!"), Messaging.MessageBoxStyle.Exclamation)
        Return False
    End Function
    ''' <summary>
    ''' The in-memory values change at once; the two columns are written only when SetValue's guard
    ''' allows, so for the guest the change stays in memory.
    ''' </summary>
    Public Sub SetAdvancedHR(ByVal MaxHR As Integer, ByVal ATHR As Integer)
        Heartrates.AdvancedMaxHR = MaxHR
        Heartrates.AdvancedATHR = ATHR
        SetValue("MaxHR", MaxHR)
        SetValue("ATHR", ATHR)
    End Sub
    ''' <summary>
    ''' Writes one column of the current user's [User] row, but nothing while LoadingUser is True or
    ''' for UserID 0. Field is joined into the SQL text because a column name cannot be a parameter,
    ''' so callers pass fixed column names. Value and UserID are added in the order their
    ''' placeholders appear.
    ''' </summary>
    Private Sub SetValue(ByVal Field As String, ByVal Value As Object)
        If Not LoadingUser And UserID > 0 Then
            Dim Sql As String = "UPDATE [User] Set " & Field & " = @Value Where UserId = @UserId"
            Dim cnn As New OleDbConnection(db.DBConnectionString)
            Dim cmd As New OleDbCommand(Sql, cnn)

            Try
                cnn.Open()
                cmd.Parameters.Add("@Value", Value)
                cmd.Parameters.Add("@UserID", UserID)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
            Finally
                cnn.Close()
                cnn.Dispose()
            End Try
        End If
    End Sub

    Public Function GetGender() As String
        '----Gender is recorded as M or F in the database.
        Select Case Gender
            Case "M"
                GetGender = "Male"
            Case "F"
                GetGender = "Female"
            Case Else
                GetGender = "Male"
        End Select
    End Function
    '================================================
    'Convert the Gender to Internet units for upload.
    '================================================
    Public Function GetInternetGender() As SessionServer.GenderEnum

        ' Same rule as GetGender: only "F" gives FEMALE.
        Select Case Gender

            Case "M"
                GetInternetGender = SessionServer.GenderEnum.MALE
            Case "F"
                GetInternetGender = SessionServer.GenderEnum.FEMALE
            Case Else
                GetInternetGender = SessionServer.GenderEnum.MALE
        End Select

    End Function
    Public Function GetGenderFromInternet(ByVal InternetGender As SessionServer.GenderEnum) As String

        Select Case InternetGender

            Case SessionServer.GenderEnum.MALE
                GetGenderFromInternet = "Male"

            Case SessionServer.GenderEnum.FEMALE
                GetGenderFromInternet = "Female"

            ' Any enum value other than the two named ones also maps to "Male".
            Case Else
                GetGenderFromInternet = "Male"

        End Select

    End Function
    '================================================
    'Convert the WeightUnit to Internet units for upload.
    '================================================
    Public Function GetInternetWeight() As SessionServer.unitEnum

        Select Case WeightUnit

            Case "KG"
                GetInternetWeight = SessionServer.unitEnum.Kg

            Case "LB"
                GetInternetWeight = SessionServer.unitEnum.Lb

            ' Only an exact "KG" gives Kg; an empty or lowercase unit falls to Lb.
            Case Else
                GetInternetWeight = SessionServer.unitEnum.Lb

        End Select

    End Function

    ''' <summary>
    ''' 100 is only a filter choice: GetUserList turns it into Origin IN (0, 1), the two stored
    ''' values it tests.
    ''' </summary>
    Public Enum UserOrigin
        RowPro = 0
        Logbook = 1
        RowProAndLogbook = 100
    End Enum

    ''' <summary>
    ''' With IncludeGuest, the UserID 0 row is put first in a union with DisplayOrder 0 and an empty
    ''' NoRows, so it sorts first. The Origin filter and GROUP BY are appended to the last SELECT
    ''' only, so the guest row is kept whatever Origin is chosen.
    ''' </summary>
    Public Function GetUserList(ByVal IncludeGuest As Boolean, Optional ByVal Origin As UserOrigin = UserOrigin.RowPro) As DataTable
        Dim DS As DataSet
        Dim Sql As String

        If IncludeGuest Then
            ' NoRows is the user's UserRow count joined to text; for example, 12 matching rows
            ' give "12 rows". DisplayOrder is the character code of the first letter of the
            ' lower-cased, trimmed name, so users sort by initial only.
            Sql = "SELECT UserID, FirstNames + ' ' + Surname AS Login, '' AS NoRows, " & _
                "0 AS DisplayOrder, 0 AS Origin " & _
                "FROM [User] WHERE UserID = 0 UNION ALL " & _
                "SELECT User.UserID, TRIM(FirstNames + ' ' + Surname) AS Login, " & _
                "(SELECT COUNT(*) & ' rows' FROM UserRow WHERE UserRow.UserID = [User].UserID) AS NoRows, " & _
                "ASC(LCASE(TRIM(FirstNames + ' ' + Surname))) AS DisplayOrder, Origin " & _
                "FROM [User] WHERE User.UserID <> 0 "
        Else
            Sql = "SELECT User.UserID, TRIM(FirstNames + ' ' + Surname) AS Login, " & _
            "(SELECT COUNT(*) & ' rows' FROM UserRow WHERE UserRow.UserID = [User].UserID) AS NoRows, " & _
            "ASC(LCASE(TRIM(FirstNames + ' ' + Surname))) AS DisplayOrder, Origin " & _
            "FROM [User] WHERE User.UserID <> 0 "
        End If

        Select Case Origin
            Case UserOrigin.RowProAndLogbook
                Sql &= "AND Origin IN (0, 1) "
            Case UserOrigin.RowPro
                Sql &= "AND Origin = 0 "
            Case UserOrigin.Logbook
                Sql &= "AND Origin = 1 "
        End Select

        ' ORDER BY 4 sorts on the fourth column, DisplayOrder; in the guest case it orders the
        ' whole union.
        Sql &= "GROUP BY User.UserID, " & _
            "TRIM(FirstNames + ' ' + Surname), " & _
            "(ASC(LCASE(TRIM(FirstNames + ' ' + Surname)))), " & _
            "Origin ORDER BY 4 "

        ' Null names are replaced first, so the name concatenation in the query works on empty
        ' strings rather than nulls.
        UpdateUserTable()

        DS = New DataSet
        DS = db.GetDataSet(DS, Sql)
        GetUserList = DS.Tables(0)

    End Function

    ''' <summary>
    ''' Both updates share one connection, which is closed in the Finally even if one update fails.
    ''' </summary>
    Private Sub UpdateUserTable()
        Dim cnn As New OleDbConnection(db.DBConnectionString)
        Dim cmd As OleDbCommand
        Try
            cnn.Open()
            cmd = New OleDbCommand(db.sqlCreateRow, cnn)
            cmd.CommandText = "UPDATE [User] SET FirstNames = '' WHERE FirstNames IS NULL "
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE [User] SET Surname = '' WHERE Surname IS NULL "
            cmd.ExecuteNonQuery()
        Finally
            cnn.Close()
            cnn.Dispose()
        End Try
    End Sub
    Public Sub DisplayWelcomePage(ByVal SettingType As UserSettings.SettingType, ByVal Title As String, ByVal Text As String, ByVal Width As Integer, ByVal Height As Integer, ByVal CheckText As String)

        ' The dialog is shown only while the user's setting of this type is true; a false or 0
        ' value skips it.
        If UserSettings.GetInstance.GetSettingValue(intUserID, SettingType) Then
            Dim frm As New frmResPrompt()

            frm.btnSettings.Visible = False
            ' Width and Height here are the parameters, not the user's Height property. For a 500
            ' by 400 window with a 23-pixel OK button, the button's top is 400 - 23 - 40 = 337 and
            ' the check box's top is 341.
            frm.Width = Width
            frm.Height = Height
            frm.btnOK.Top = Height - frm.btnOK.Height - 40
            frm.btnOK.Left = Width - frm.btnOK.Width - 24
            frm.rtbPrompt.Width = Width - 16
            frm.rtbPrompt.Height = Height - 96
            frm.rtbPrompt.Visible = True
            frm.chkShowAgain.Top = Height - frm.btnOK.Height - 36
            frm.chkShowAgain.Visible = True
            frm.SettingType = SettingType
            frm.chkShowAgain.Text = CheckText
            ' Brought to front so they stay above the prompt box, which fills most of the form.
            frm.chkShowAgain.BringToFront()
            frm.btnOK.BringToFront()
            frm.TopMost = False
            frm.Text = Title
            frm.BackColor = Color.White
            frm.rtbPrompt.Rtf = Text
            frm.ShowDialog()
            ' ShowDialog leaves the form undisposed when it closes, so it is disposed here.
            frm.Dispose()
        End If

    End Sub


#Region "Userlist Popup"
    ''' <summary>
    ''' Kept between calls so only one popup exists; CloseAddUserPopup disposes it and clears the
    ''' reference.
    ''' </summary>
    Dim frmAddUser_Popup As frmAddUser_Popup
    Public Sub DisplayAddUserPopup(ByRef owner As System.Windows.Forms.IWin32Window, ByVal Left As Integer, ByVal Top As Integer)
        ' The popup is shown only while no user other than the guest exists; once one does, any
        ' open popup is closed.
        If db.GetTableCount("User", "WHERE UserID > 0") = 0 Then
            If frmAddUser_Popup Is Nothing Then
                frmAddUser_Popup = New frmAddUser_Popup
            End If
            frmAddUser_Popup.Location = New Point(Left, Top)
            frmAddUser_Popup.Show(owner)
        Else
            CloseAddUserPopup()
        End If
    End Sub
    Public Sub CloseAddUserPopup()
        If Not frmAddUser_Popup Is Nothing Then
            ' Disposed as a closed form is (Mono closes no form while a modal one, here the Control
            ' Center, is active), so the reference is cleared and the next display creates a new form.
            frmAddUser_Popup.Dispose()
            frmAddUser_Popup = Nothing
        End If
    End Sub
    Public Sub LoadUserList(ByRef CmbCtrl As ComboBox)

        CmbCtrl.DataSource = GetUserList(True)
        CmbCtrl.DisplayMember = "Login"
        CmbCtrl.ValueMember = "UserID"
        ' The guest row comes first in the list, so index 0 selects it; any other user is selected
        ' by value.
        If intUserID = 0 Then
            CmbCtrl.SelectedIndex = 0
        Else
            CmbCtrl.SelectedValue = clsUser.UserID
        End If
        CmbCtrl.Select()
    End Sub

#End Region

    Public Function AddUserPopup() As Boolean
        Dim frm As New frmUsers()
        ' The add-user popup is closed before the user dialog opens, and ReLoadList is read before
        ' the form is disposed.
        CloseAddUserPopup()
        frm.ShowDialog()
        AddUserPopup = frm.ReLoadList
        frm.Dispose()
    End Function
End Class
