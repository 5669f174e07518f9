' Keeps the current rower's profile, heart-rate settings, display switches and training-plan
' defaults in memory, and writes each property change straight back to its column in the User or
' UserTrainingPlanDefaults table. SetCurrentUser loads one user row by id. LogOutCurrentUser
' resets everything to guest values with UserID 0. Both raise the LoadingUser flag, so the
' property setters they call do not write back during the load. The user list for combo boxes
' comes from a SQL query that first blanks null names, and small helpers map gender and weight
' unit to the SessionServer enums and show prompt forms gated by the Switches bit field.
#Region "User Class use clsUser for all interaction with the Users"
Public Class User

    ''' <summary>
    ''' Each member's value is a bit position in intSwitches: Welcome is bit 0 (value 1),
    ''' IncludeWarmUpDown is bit 1 (value 2), and so on up to MedicalWarning at bit 5 (value 32).
    ''' Reordering or inserting members would shift the meaning of bits already stored in the
    ''' database.
    ''' </summary>
    Public Enum Switch
        Welcome
        IncludeWarmUpDown
        ContextHelp
        RowingLogHelp
        TrainingPlanWelcome
        MedicalWarning
    End Enum

    ''' <summary>
    ''' RowPro and Logbook equal the Origin column values 0 and 1 that GetUserList filters on.
    ''' RowProAndLogbook is 100 and, in GetUserList, selects both 0 and 1.
    ''' </summary>
    Enum UserOrigin
        RowPro
        Logbook
        RowProAndLogbook = 100
    End Enum

    ''' <summary>
    ''' The constructor's call to LogOutCurrentUser overwrites these at once; the initial Birthday,
    ''' Height and Weight match the guest values it sets.
    ''' </summary>
    Private intUserID As Int32 = 0
    Private strPassword As String
    Private strSurname As String
    Private strFirstNames As String
    Private strCity As String
    Private strState As String
    Private strCountry As String
    Private datBirthday As Date = DateSerial(1950, 1, 1)
    Private strGender As String
    Private strC2Index As String
    Private sglHeight As Single = 170
    Private strHeightUnit As String
    Private sglWeight As Single = 80
    Private strWeightUnit As String

    Private intPaceTypeId As Integer

    Private intStartMetres As Integer
    Private intAutoAdvance As Integer
    Private intInternetStartDelay As Integer
    ''' <summary>
    ''' Bit field indexed by the Switch enum. It is read and written through Switches and stored
    ''' whole in the Switches column.
    ''' </summary>
    Private intSwitches As Integer
    Private objTrainingPlanDefaults As New TrainingPlanDefaults
    Private objSessionDefaults As New SessionDefaults
    Private gvobjHeartrates As New HRBand()
    Private gvobjVisual As New Visual()
    Private gvintVisualId As Integer       'Last used user preference
    ''' <summary>
    ''' While True, SetValue skips the database, so setters can assign fields during a load or reset
    ''' without writing each one back.
    ''' </summary>
    Private blnLoadingUser As Boolean = False

    ''' <summary>
    ''' A new instance starts as the guest user. LogOutCurrentUser loads the session defaults and
    ''' the UserId 0 training-plan defaults, so construction needs a reachable database.
    ''' </summary>
    Public Sub New()
        LogOutCurrentUser()
    End Sub

    'Accessors
    Public Property UserID() As Int32
        Get
            Return intUserID
        End Get
        Set(ByVal Value As Int32)
            intUserID = Value
        End Set
    End Property

    ''' <summary>
    ''' Persisted to the PaceTypeId column. SetCurrentUser fills the field directly, and
    ''' LogOutCurrentUser does not reset it.
    ''' </summary>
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
        Set(ByVal Value As String)
            strPassword = Value
        End Set
    End Property

    ''' <summary>
    ''' Not trimmed, so a guest with empty names gets a single space, while Config.LastLogin and
    ''' LoadUserList trim the same join.
    ''' </summary>
    Public ReadOnly Property Fullname() As String
        Get
            Return strFirstNames & " " & strSurname
        End Get
    End Property

    ''' <summary>
    ''' Like the other profile setters, this updates the field first and then passes the column name
    ''' to SetValue. SetValue writes only for a saved user outside a load. The name must match a
    ''' User column exactly, because it is placed in the SQL text.
    ''' </summary>
    Public Property Surname() As String
        Get
            Return strSurname
        End Get
        Set(ByVal value As String)
            strSurname = value
            SetValue("Surname", value)
        End Set
    End Property

    'Last used visual id number across all users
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

    ''' <summary>
    ''' Setting Birthday does not update Heartrates.UserDOB; SetCurrentUser and LogOutCurrentUser
    ''' set both themselves.
    ''' </summary>
    Public Property Birthday() As Date
        Get
            Return datBirthday
        End Get
        Set(ByVal value As Date)
            datBirthday = value
            SetValue("Birthday", value)
        End Set
    End Property

    Public Property Gender() As String
        Get
            Return strGender
        End Get
        Set(ByVal value As String)
            strGender = value
            SetValue("Gender", value)
        End Set
    End Property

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
            Return intAutoAdvance
        End Get
        Set(ByVal value As Integer)
            intAutoAdvance = value
            SetValue("AutoAdvance", value)
        End Set
    End Property

    Public Property InternetStartDelay() As Integer
        Get
            Return intInternetStartDelay
        End Get
        Set(ByVal value As Integer)
            intInternetStartDelay = value
            SetValue("InternetStartDelay", value)
        End Set
    End Property

    ''' <summary>
    ''' Default property, so callers can write clsUser(Switch.Welcome). The mask is 2 raised to the
    ''' enum value. For ContextHelp (2) that is 4, so with intSwitches = 2 the getter gives 2 And 4
    ''' = 0, which is False.
    ''' </summary>
    Default Public Property Switches(ByVal Switch As Switch) As Boolean
        Get
            Return ((intSwitches And 2 ^ Switch) <> 0)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                ' Turning ContextHelp on from 2 gives 2 Or 4 = 6, and clearing it gives 6 And Not
                ' 4 = 2. The whole integer, not one bit, is then saved.
                intSwitches = intSwitches Or 2 ^ Switch
            Else
                intSwitches = intSwitches And (Not 2 ^ Switch)
            End If
            SetValue("Switches", intSwitches)
        End Set
    End Property


    ''' <summary>
    ''' Public, so callers can also suppress writes. SetCurrentUser and LogOutCurrentUser raise and
    ''' lower it around their loads.
    ''' </summary>
    Public Property LoadingUser() As Boolean
        Get
            Return blnLoadingUser
        End Get
        Set(ByVal value As Boolean)
            blnLoadingUser = value
        End Set
    End Property

    'Clear or Initialise User 
    Public Sub LogOutCurrentUser()
        ' Raised first so every setter below skips SetValue. UserID is also set to 0 before the
        ' others, which alone would block the User-table writes.
        LoadingUser = True
        With Me
            .UserID = 0
            ' No id is passed, so the training-plan defaults come from the UserId 0 row, the
            ' template that new users' rows are copied from.
            objSessionDefaults.GetSessionDefaults()
            objTrainingPlanDefaults.GetTrainingPlanDefaults()
            .gvobjHeartrates.UserDOB = DateSerial(1950, 1, 1)
            .gvobjHeartrates.TestRowId = 0
            .gvobjHeartrates.AdvancedMaxHR = 0
            .gvobjHeartrates.AdvancedATHR = 0
            .Password = ""
            .Surname = ""
            .FirstNames = ""
            .City = ""
            .State = ""
            .Country = ""
            .Birthday = DateSerial(1950, 1, 1)
            .Gender = ""
            .C2Index = ""
            .Height = 170
            .HeightUnit = "CM"
            .Weight = 80
            .WeightUnit = "KG"
            .StartMetres = 0
            .AutoAdvance = 0
            .InternetStartDelay = 0
            ' Assigned to the field rather than through Switches, so nothing is written. The value
            ' 2 sets only IncludeWarmUpDown, so the welcome and help prompt bits are all off for
            ' the guest.
            intSwitches = 2
        End With
        ' Lowered only at the end. SetCurrentUser calls this inside its loop and must raise the
        ' flag again afterwards.
        LoadingUser = False
    End Sub

    'Set Current User
    Public Sub SetCurrentUser(ByVal CurrentUserID As Int32)
        ' Errors while opening the connection or executing the query come before any On Error
        ' statement and reach the caller directly.
        LoadingUser = True
        Dim cmdGetUserDetails As System.Data.OleDb.OleDbCommand
        Dim rdrGetUserDetails As System.Data.OleDb.OleDbDataReader
        Dim cnnGetUserDeatils As New System.Data.OleDb.OleDbConnection(DBConnectionString)
        cmdGetUserDetails = New System.Data.OleDb.OleDbCommand(db.sqlGetUserDetails, cnnGetUserDeatils)
        cnnGetUserDeatils.Open()
        cmdGetUserDetails.Parameters.Clear()
        ' OleDb binds parameters by position, not by the name given here.
        cmdGetUserDetails.Parameters.Add("@UserID", Data.OleDb.OleDbType.Integer).Value = CurrentUserID
        rdrGetUserDetails = cmdGetUserDetails.ExecuteReader
        ' Within the loop, any failed read or conversion is skipped and the next statement runs, so
        ' a bad or null column leaves that field at its default value instead of stopping the load.
        ' A failed load of this user's defaults goes to LoadFailed.
        On Error Resume Next
        While rdrGetUserDetails.Read

            With Me
                ' Start from the default values so no field keeps the previous user's data.
                LogOutCurrentUser()
                ' LogOutCurrentUser ends by clearing LoadingUser. Without raising it again, each
                ' setter below would write the value it is loading back to the database.
                LoadingUser = True
                ' Set after the reset, which had put the id to 0.
                .intUserID = CurrentUserID
                ' Only the Visual object's id is loaded here; the VisualId property and its field
                ' keep their previous value.
                gvobjVisual.VisualId = CInt(CStr(rdrGetUserDetails("VisualId")))
                ' For the two defaults loads only, an error jumps to LoadFailed and is passed to
                ' the caller instead of being skipped.
                On Error GoTo LoadFailed
                'Get CurrentUser Session Defaults
                objSessionDefaults.GetSessionDefaults(intUserID)
                'Get User Training Plan Defaults
                objTrainingPlanDefaults.GetTrainingPlanDefaults(intUserID)
                On Error Resume Next
                .Password = CStr(rdrGetUserDetails("Password"))
                .Surname = CStr(rdrGetUserDetails("Surname"))
                .FirstNames = CStr(rdrGetUserDetails("FirstNames"))
                .City = CStr(rdrGetUserDetails("City"))
                .State = CStr(rdrGetUserDetails("State"))
                .Country = CStr(rdrGetUserDetails("Country"))
                ' A null Birthday is replaced by the string "01/01/70" before CDate converts it.
                ' The same value also goes to Heartrates.UserDOB.
                .Birthday = CDate(CStr(IIf(IsDBNull(rdrGetUserDetails("Birthday")), "01/01/70", rdrGetUserDetails("Birthday"))))
                .gvobjHeartrates.UserDOB = CDate(CStr(IIf(IsDBNull(rdrGetUserDetails("Birthday")), "01/01/70", rdrGetUserDetails("Birthday"))))
                .gvobjHeartrates.TestRowId = CInt(CStr(rdrGetUserDetails("TestRowID")))
                .gvobjHeartrates.AdvancedMaxHR = CInt(CStr(rdrGetUserDetails("MaxHR")))
                .gvobjHeartrates.AdvancedATHR = CInt(CStr(rdrGetUserDetails("ATHR")))
                .Gender = CStr(rdrGetUserDetails("Gender"))
                .C2Index = CStr(rdrGetUserDetails("C2Index"))
                .Height = CSng(CStr(rdrGetUserDetails("Height")))
                .HeightUnit = CStr(rdrGetUserDetails("HeightUnit"))
                .Weight = CSng(CStr(rdrGetUserDetails("Weight")))
                .WeightUnit = CStr(rdrGetUserDetails("WeightUnit"))
                .StartMetres = CInt(CStr(rdrGetUserDetails("StartMetres")))
                .AutoAdvance = CInt(CStr(rdrGetUserDetails("AutoAdvance")))
                .InternetStartDelay = CInt(CStr(rdrGetUserDetails("InternetStartDelay")))
                ' PaceTypeId and Switches go straight into their fields. If a column cannot be
                ' converted, Switches keeps the reset value 2, but the pace type keeps whatever it
                ' held before, because LogOutCurrentUser does not reset it.
                .intPaceTypeId = CInt(CStr(rdrGetUserDetails("PaceTypeId")))
                .intSwitches = CInt(CStr(rdrGetUserDetails("Switches")))
            End With
        End While
        ' With no matching row the loop never runs, so all current values stay and only the steps
        ' below take effect.
        rdrGetUserDetails.Close()
        cnnGetUserDeatils.Close()
        LoadingUser = False
        ' Trimmed, unlike Fullname, so a user with only a surname is stored without a leading
        ' space.
        Config.LastLogin = Trim(FirstNames & " " & Surname)
        SetWindowTitle()
        Exit Sub
' Reached only from the defaults loads. The connection is closed and the flag cleared before the
' error is thrown again.
LoadFailed:
        cnnGetUserDeatils.Close()
        LoadingUser = False
        Throw Err.GetException()
    End Sub

    ''' <summary>
    ''' The candidate id is assigned before ValidTest is read, so the check runs with it in place.
    ''' An id of 0 is accepted even when ValidTest is False, because Or evaluates both sides and
    ''' passes if either holds.
    ''' </summary>
    Public Function SetTest(ByVal TestID As Object) As Boolean
        Dim intPreviousTestId As Integer = Heartrates.TestRowId
        Heartrates.TestRowId = CInt(TestID)
        If (Heartrates.ValidTest Or (TestID = 0)) Then
            SetTest = True
            ' Choosing a test or 0 clears the advanced MaxHR and ATHR, both in memory and in the
            ' database, and TestRowId is set again after that call.
            SetValue("TestRowID", TestID)
            SetAdvancedHR(0, 0)
            Heartrates.TestRowId = CInt(TestID)
        Else
            MsgBox("This test could not be used to determine Maximum" & " Heart rate and HR Bands!", MsgBoxStyle.Exclamation)
            ' On rejection the previous test id is restored and nothing is written.
            Heartrates.TestRowId = intPreviousTestId
            SetTest = False
        End If
    End Function

    ''' <summary>
    ''' Each value goes to Heartrates and then to its own column through two separate UPDATE
    ''' commands. SetTest passes 0, 0 to clear both.
    ''' </summary>
    Public Sub SetAdvancedHR(ByVal MaxHR As Int32, ByVal ATHR As Int32)
        Heartrates.AdvancedMaxHR = MaxHR
        Heartrates.AdvancedATHR = ATHR
        SetValue("MaxHR", MaxHR)
        SetValue("ATHR", ATHR)
    End Sub

    Private Sub SetValue(ByVal Field As String, ByVal Value As Object)
        If Not LoadingUser And UserID > 0 Then
            Dim cnnUpdateUser As New System.Data.OleDb.OleDbConnection(DBConnectionString)
            Dim cmdUpdateUser As New System.Data.OleDb.OleDbCommand("UPDATE [User] Set " & Field & " = @Value Where UserId = @UserId", cnnUpdateUser)
            cnnUpdateUser.Open()
            cmdUpdateUser.Parameters.Add("@Value", Value)
            cmdUpdateUser.Parameters.Add("@UserID", UserID)
            cmdUpdateUser.ExecuteNonQuery()
            cmdUpdateUser.Parameters.Clear()
            cnnUpdateUser.Close()
            cnnUpdateUser.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Any value other than "M" or "F", including the guest's empty string, is reported as Male.
    ''' </summary>
    Public Function GetGender() As String
        Select Case Gender
            Case "M"
                Return "Male"
            Case "F"
                Return "Female"
            Case Else
                Return "Male"
        End Select
    End Function

    ''' <summary>
    ''' Only "F" gives FEMALE; every other value, including "M" and an empty string, gives MALE.
    ''' </summary>
    Public Function GetInternetGender() As SessionServer.GenderEnum
        Select Case Gender
            Case "F"
                Return SessionServer.GenderEnum.FEMALE
            Case Else
                Return SessionServer.GenderEnum.MALE
        End Select
    End Function

    ''' <summary>
    ''' Returns the words "Male" or "Female", not the single letters that GetGender and
    ''' GetInternetGender test for.
    ''' </summary>
    Public Function GetGenderFromInternet(InternetGender As SessionServer.GenderEnum) As String
        Select Case InternetGender
            Case SessionServer.GenderEnum.MALE
                Return "Male"
            Case SessionServer.GenderEnum.FEMALE
                Return "Female"
            Case Else
                Return "Male"
        End Select
    End Function

    ''' <summary>
    ''' Only the exact text "KG" gives Kg. Any other unit, such as "LB" or an empty string, gives
    ''' Lb.
    ''' </summary>
    Function GetInternetWeight() As SessionServer.unitEnum
        Select Case WeightUnit
            Case "KG"
                Return SessionServer.unitEnum.Kg
            Case Else
                Return SessionServer.unitEnum.Lb
        End Select
    End Function

    ''' <summary>
    ''' The guest branch adds the UserID 0 row with DisplayOrder 0 and Origin 0, so after ORDER BY 4
    ''' it comes first. The Origin filter is appended to the WHERE of the second SELECT only, so the
    ''' guest row is kept for every origin.
    ''' </summary>
    Public Function GetUserList(ByVal IncludeGuest As Boolean, Optional ByVal Origin As UserOrigin = UserOrigin.RowPro) As DataTable
        Dim strSQL As String
        If IncludeGuest Then
            strSQL = "SELECT UserID, FirstNames + ' ' + Surname AS Login, '' AS NoRows, 0 AS DisplayOrder, 0 AS Origin " & _
                     "FROM [User] WHERE UserID = 0 " & _
                     "UNION ALL SELECT User.UserID, TRIM(FirstNames + ' ' + Surname) AS Login, " & _
                     "(SELECT COUNT(*) & ' rows' FROM UserRow WHERE UserRow.UserID = [User].UserID) AS NoRows, " & _
                     "ASC(LCASE(TRIM(FirstNames + ' ' + Surname))) AS DisplayOrder, Origin " & _
                     "FROM [User] WHERE User.UserID <> 0 "
        Else
            ' NoRows is the user's UserRow count joined to text, such as "12 rows". DisplayOrder
            ' is ASC of the lowercased name, the code of its first character. Names starting with
            ' b or B both give 98 and are not ordered further by this query.
            strSQL = "SELECT User.UserID, TRIM(FirstNames + ' ' + Surname) AS Login, " & _
                     "(SELECT COUNT(*) & ' rows' FROM UserRow WHERE UserRow.UserID = [User].UserID) AS NoRows, " & _
                     "ASC(LCASE(TRIM(FirstNames + ' ' + Surname))) AS DisplayOrder, Origin " & _
                     "FROM [User] WHERE User.UserID <> 0 "
        End If
        ' RowPro is the default origin. Any value outside the three members adds no filter.
        Select Case Origin
            Case UserOrigin.RowProAndLogbook
                strSQL &= "AND Origin IN (0, 1) "
            Case UserOrigin.RowPro
                strSQL &= "AND Origin = 0 "
            Case UserOrigin.Logbook
                strSQL &= "AND Origin = 1 "
        End Select
        ' ORDER BY 4 refers to the fourth column, DisplayOrder, and orders the whole result, guest
        ' row included.
        strSQL &= "GROUP BY User.UserID, TRIM(FirstNames + ' ' + Surname), (ASC(LCASE(TRIM(FirstNames + ' ' + Surname)))), Origin ORDER BY 4 "
        ' Null names are blanked first because + concatenation yields Null when either side is
        ' Null, which would give a Null Login.
        UpdateUserTable()
        Dim dstUsers As New DataSet
        ' The first table of the returned set holds the query result.
        dstUsers = db.GetDataSet(dstUsers, strSQL)
        Return dstUsers.Tables(0)
    End Function

    ''' <summary>
    ''' The command is created with db.sqlCreateRow, but its text is replaced before each run. Each
    ''' UPDATE turns a Null name into an empty string.
    ''' </summary>
    Private Sub UpdateUserTable()
        Dim cnnUpdateUserTable As New System.Data.OleDb.OleDbConnection(DBConnectionString)
        cnnUpdateUserTable.Open()
        Dim cmdUpdateUserTable As New System.Data.OleDb.OleDbCommand(db.sqlCreateRow, cnnUpdateUserTable)
        cmdUpdateUserTable.CommandText = "UPDATE [User] SET FirstNames = '' WHERE FirstNames IS NULL "
        cmdUpdateUserTable.ExecuteNonQuery()
        cmdUpdateUserTable.CommandText = "UPDATE [User] SET Surname = '' WHERE Surname IS NULL "
        cmdUpdateUserTable.ExecuteNonQuery()
        cnnUpdateUserTable.Close()
    End Sub

    ''' <summary>
    ''' The prompt opens only while the user's switch bit is set, so a guest (intSwitches = 2) sees
    ''' none unless SwitchType is IncludeWarmUpDown. With the default 470 x 500 size, rtbPrompt
    ''' becomes 454 x 404. OK sits 40 pixels plus its own height above the bottom edge, and the
    ''' checkbox sits 4 pixels lower.
    ''' </summary>
    Public Sub DisplayWelcomePage(ByVal SwitchType As Switch, ByVal Title As String, ByVal Text As String, Optional ByVal Width As Integer = 470, Optional ByVal Height As Integer = 500, Optional ByVal CheckText As String = "Show me again")
        If Switches(SwitchType) Then
            Dim frmPrompt As New Rowpro.GUI.frmResPrompt
            With frmPrompt
                .btnSettings.Visible = False
                .Width = Width
                .Height = Height
                .btnOK.Top = Height - .btnOK.Height - 40
                .btnOK.Left = Width - .btnOK.Width - 24
                .rtbPrompt.Width = Width - 16
                .rtbPrompt.Height = Height - 96
                .rtbPrompt.Visible = True
                .chkShowAgain.Top = Height - .btnOK.Height - 36
                .chkShowAgain.Visible = True
                .SwitchType = SwitchType
                .chkShowAgain.Text = CheckText
                .chkShowAgain.BringToFront()
                .btnOK.BringToFront()
                .TopMost = False
                .Text = Title
                .BackColor = Color.White
                ' Text must be RTF markup, since the Rtf property raises an error for text that is
                ' not RTF.
                .rtbPrompt.Rtf = Text
                ' Modal, so the call returns only after the form closes; the form is then
                ' disposed.
                .ShowDialog()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Single popup instance, kept so later calls can move or close it.
    ''' </summary>
    Private frmAddUser_Popup As frmAddUser_Popup
    ''' <summary>
    ''' The popup shows only while no user with UserID above 0 exists; once one exists, the next
    ''' call closes it. Repeated calls move the same form rather than opening another.
    ''' </summary>
    Public Sub DisplayAddUserPopup(ByVal Left As Integer, ByVal Top As Integer)
        If db.GetTableCount("User", "WHERE UserID > 0") = 0 Then
            If IsNothing(Me.frmAddUser_Popup) Then
                Me.frmAddUser_Popup = New frmAddUser_Popup
            End If
            Me.frmAddUser_Popup.Location = New Point(Left, Top)
            Me.frmAddUser_Popup.Show()
        Else
            CloseAddUserPopup()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the reference makes the next DisplayAddUserPopup build a new form, because a closed
    ''' form cannot be shown again.
    ''' </summary>
    Public Sub CloseAddUserPopup()
        If Not IsNothing(Me.frmAddUser_Popup) Then
            Me.frmAddUser_Popup.Close()
            Me.frmAddUser_Popup = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Binds the guest-inclusive RowPro list. The guest is row 0 because its DisplayOrder of 0
    ''' sorts first, which is why the guest case selects index 0. The name searched is taken from
    ''' the global clsUser, not from Me.
    ''' </summary>
    Public Sub LoadUserList(ByRef CmbCtrl As System.Windows.Forms.ComboBox)
        CmbCtrl.DataSource = GetUserList(True)
        CmbCtrl.DisplayMember = "Login"
        CmbCtrl.ValueMember = "UserID"
        If Me.intUserID = 0 Then
            CmbCtrl.SelectedIndex = 0
        Else
            ' FindStringExact matches the whole name, ignoring case, so the first listed user with
            ' exactly this name is selected; with no match the guest at index 0 is used.
            Dim findIndex As Integer = CmbCtrl.FindStringExact(Trim(clsUser.FirstNames & " " & clsUser.Surname))
            If findIndex < 0 Then
                findIndex = 0
            End If
            CmbCtrl.SelectedIndex = findIndex
        End If
        CmbCtrl.Select()
    End Sub

#Region "AddUserPopup"
    ''' <summary>
    ''' Closes the first-user popup, shows the user management form modally, and returns that form's
    ''' ReLoadList value.
    ''' </summary>
    Public Function AddUserPopup() As Boolean
        Dim frmUsers As New frmUsers
        CloseAddUserPopup()
        frmUsers.ShowDialog()
        AddUserPopup = frmUsers.ReLoadList
        frmUsers.Dispose()
    End Function

#End Region

End Class
#End Region
#Region "TrainingPlanDefaults"
''' <summary>
''' Training-plan answers for a user, loaded from UserTrainingPlanDefaults by user id. Each setter
''' writes its column at once for clsUser.UserID, whatever id was loaded, with no loading guard.
''' Assigning while clsUser is the guest therefore updates the UserId 0 row that new users copy.
''' </summary>
Public Class TrainingPlanDefaults

    Private intYearsRowing As Integer
    Private intLongestWorkoutYear As Integer
    Private intLongestWorkoutEver As Integer
    Private intHoursPerWeekYear As Integer
    Private intHoursPerWeekEver As Integer
    Private intHoursPerMonthYear As Integer
    Private intHoursPerMonthEver As Integer
    Private intTrainingSport As Integer
    Private intYearsRacing As Integer
    Private intCompetitions As Integer
    Private intBestResult As Integer
    Private intEventDistance As Integer

    'Accessors
    Public Property YearsRowing() As Integer
        Get
            Return intYearsRowing
        End Get
        Set(ByVal Value As Integer)
            intYearsRowing = Value
            SetValue("YearsRowing", Value)
        End Set
    End Property

    Public Property LongestWorkoutYear() As Integer
        Get
            Return intLongestWorkoutYear
        End Get
        Set(ByVal Value As Integer)
            intLongestWorkoutYear = Value
            SetValue("LongestWorkoutYear", Value)
        End Set
    End Property

    Public Property LongestWorkoutEver() As Integer
        Get
            Return intLongestWorkoutEver
        End Get
        Set(ByVal Value As Integer)
            intLongestWorkoutEver = Value
            SetValue("LongestWorkoutEver", Value)
        End Set
    End Property

    Public Property HoursPerWeekYear() As Integer
        Get
            Return intHoursPerWeekYear
        End Get
        Set(ByVal Value As Integer)
            intHoursPerWeekYear = Value
            SetValue("HoursPerWeekYear", Value)
        End Set
    End Property


    Public Property HoursPerWeekEver() As Integer
        Get
            Return intHoursPerWeekEver
        End Get
        Set(ByVal Value As Integer)
            intHoursPerWeekEver = Value
            SetValue("HoursPerWeekEver", Value)
        End Set
    End Property

    Public Property HoursPerMonthYear() As Integer
        Get
            Return intHoursPerMonthYear
        End Get
        Set(ByVal Value As Integer)
            intHoursPerMonthYear = Value
            SetValue("HoursPerMonthYear", Value)
        End Set
    End Property

    Public Property HoursPerMonthEver() As Integer
        Get
            Return intHoursPerMonthEver
        End Get
        Set(ByVal Value As Integer)
            intHoursPerMonthEver = Value
            SetValue("HoursPerMonthEver", Value)
        End Set
    End Property


    Public Property TrainingSport() As Integer
        Get
            Return intTrainingSport
        End Get
        Set(ByVal Value As Integer)
            intTrainingSport = Value
            SetValue("TrainingSport", Value)
        End Set
    End Property

    Public Property YearsRacing() As Integer
        Get
            Return intYearsRacing
        End Get
        Set(ByVal Value As Integer)
            intYearsRacing = Value
            SetValue("YearsRacing", Value)
        End Set
    End Property

    Public Property Competitions() As Integer
        Get
            Return intCompetitions
        End Get
        Set(ByVal Value As Integer)
            intCompetitions = Value
            SetValue("Competitions", Value)
        End Set
    End Property

    Public Property BestResult() As Integer
        Get
            Return intBestResult
        End Get
        Set(ByVal Value As Integer)
            intBestResult = Value
            SetValue("BestResult", Value)
        End Set
    End Property

    Public Property EventDistance() As Integer
        Get
            Return intEventDistance
        End Get
        Set(ByVal Value As Integer)
            intEventDistance = Value
            SetValue("EventDistance", Value)
        End Set
    End Property

    ''' <summary>
    ''' UserId defaults to 0, the template row. Only the first row is read. A Null column makes CInt
    ''' throw, and that error is not caught here.
    ''' </summary>
    Friend Sub GetTrainingPlanDefaults(Optional ByVal UserId As Integer = 0)
        Dim oleConn As New System.Data.OleDb.OleDbConnection(DBConnectionString)
        Dim adptDataAdapter As New System.Data.OleDb.OleDbDataAdapter
        Dim dstData As New DataSet
        adptDataAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand("Select * from UserTrainingPlanDefaults where UserId = @UserID", oleConn)
        ' The parameter name differs from @UserID in the text, which OleDb allows because it binds
        ' by position.
        adptDataAdapter.SelectCommand.Parameters.Add("UserId", System.Data.OleDb.OleDbType.Integer).Value = UserId
        oleConn.Open()
        adptDataAdapter.Fill(dstData, "UserTrainingPlanDefault")
        oleConn.Close()
        oleConn.Dispose()
        If dstData.Tables("UserTrainingPlanDefault").Rows.Count > 0 Then
            intYearsRowing = CInt(dstData.Tables("UserTrainingPlanDefault").Rows(0).Item("YearsRowing"))
            intLongestWorkoutYear = CInt(dstData.Tables("UserTrainingPlanDefault").Rows(0).Item("LongestWorkoutYear"))
            intLongestWorkoutEver = CInt(dstData.Tables("UserTrainingPlanDefault").Rows(0).Item("LongestWorkoutEver"))
            intHoursPerWeekYear = CInt(dstData.Tables("UserTrainingPlanDefault").Rows(0).Item("HoursPerWeekYear"))
            intHoursPerWeekEver = CInt(dstData.Tables("UserTrainingPlanDefault").Rows(0).Item("HoursPerWeekEver"))
            intHoursPerMonthYear = CInt(dstData.Tables("UserTrainingPlanDefault").Rows(0).Item("HoursPerMonthYear"))
            intHoursPerMonthEver = CInt(dstData.Tables("UserTrainingPlanDefault").Rows(0).Item("HoursPerMonthEver"))
            intTrainingSport = CInt(dstData.Tables("UserTrainingPlanDefault").Rows(0).Item("TrainingSport"))
            intYearsRacing = CInt(dstData.Tables("UserTrainingPlanDefault").Rows(0).Item("YearsRacing"))
            intCompetitions = CInt(dstData.Tables("UserTrainingPlanDefault").Rows(0).Item("Competitions"))
            intBestResult = CInt(dstData.Tables("UserTrainingPlanDefault").Rows(0).Item("BestResult"))
            intEventDistance = CInt(dstData.Tables("UserTrainingPlanDefault").Rows(0).Item("EventDistance"))
        Else
            ' A missing row is created by copying the UserId 0 row and then read again. Without
            ' a UserId 0 row the insert adds nothing, and the fields keep their current values.
            If CreateTrainingPlanDefaults(UserId) > 0 Then GetTrainingPlanDefaults(UserId)
        End If
    End Sub

    ''' <summary>
    ''' Unlike User.SetValue, this has no LoadingUser or id check. GetTrainingPlanDefaults avoids it
    ''' by assigning the fields directly.
    ''' </summary>
    Private Sub SetValue(ByVal Field As String, ByVal Value As Object)
        Dim cnnUpdateUser As New System.Data.OleDb.OleDbConnection(DBConnectionString)
        Dim cmdUpdateUser As New System.Data.OleDb.OleDbCommand("Update UserTrainingPlanDefaults Set " & Field & " = @Value Where UserId = @UserId", cnnUpdateUser)
        cnnUpdateUser.Open()
        cmdUpdateUser.Parameters.Add("Value", Value)
        cmdUpdateUser.Parameters.Add("UserID", clsUser.UserID)
        cmdUpdateUser.ExecuteNonQuery()
        cmdUpdateUser.Parameters.Clear()
        cnnUpdateUser.Close()
        cnnUpdateUser.Dispose()
    End Sub

    ''' <summary>
    ''' Copies every UserId 0 row under the new id and returns the number of rows inserted: 1 for a
    ''' single template row, 0 if none exists. The id is joined into the SQL text as a number rather
    ''' than passed as a parameter.
    ''' </summary>
    Private Function CreateTrainingPlanDefaults(ByVal UserId As Integer) As Integer
        Dim cnnUpdateUser As New System.Data.OleDb.OleDbConnection(DBConnectionString)
        Dim cmdUpdateUser As New System.Data.OleDb.OleDbCommand("Insert into UserTrainingPlanDefaults(UserId, YearsRowing, LongestWorkoutYear, LongestWorkoutEver, HoursPerWeekYear, HoursPerWeekEver, HoursPerMonthYear, HoursPerMonthEver, LongestWorkoutYearSport, LongestWorkoutEverSport, HoursPerWeekYearSport, HoursPerWeekEverSport, HoursPerMonthYearSport, HoursPerMonthEverSport, YearsRacing, Competitions, BestResult, EventDistance) " & _
                                                                "Select " & UserId & ", YearsRowing, LongestWorkoutYear, LongestWorkoutEver, HoursPerWeekYear, HoursPerWeekEver, HoursPerMonthYear, HoursPerMonthEver, LongestWorkoutYearSport, LongestWorkoutEverSport, HoursPerWeekYearSport, HoursPerWeekEverSport, HoursPerMonthYearSport, HoursPerMonthEverSport, YearsRacing, Competitions, BestResult, EventDistance From UserTrainingPlanDefaults Where UserId = 0", cnnUpdateUser)
        cnnUpdateUser.Open()
        CreateTrainingPlanDefaults = cmdUpdateUser.ExecuteNonQuery()
        cmdUpdateUser.Parameters.Clear()
        cnnUpdateUser.Close()
        cnnUpdateUser.Dispose()
    End Function
End Class
#End Region
