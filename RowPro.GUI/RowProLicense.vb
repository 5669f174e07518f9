' Keeps the program's license state in one process-wide object, backed by a license file and by
' online activation calls. GetInstance builds that object once: the constructor opens the file
' into lfhandle and derives a machine serial from the drive serial and registered owner. Reads go
' through LicenseType and ExpiryType, which turn stored strings, dates and day counts into enum
' values. LicenseType caches its answer in intLicenseType, and IsPurchasedEdition, CanAddToLog and
' CanRunTPWizard read that cache. The activation methods fill a License.License request, send it
' through MyLicense, and on SUCCESS pass the returned key to ActivateLicense, which decodes it and
' rewrites the file fields; results reach the user mostly through the shared events.
' UpdateBeforeExit closes the file and must come last.
Imports System.Threading
Imports PPP_Definitions

Public Class RowProLicense

#Region " Variables/Properties "

    ''' <summary>
    ''' The single shared instance. GetInstance creates it lazily under _mu and nothing ever
    ''' replaces it, so every caller shares one set of license fields and the one file opened in the
    ''' constructor.
    ''' </summary>
    Private Shared WithEvents _rowprolicense As RowProLicense

    ''' <summary>
    ''' Machine identifier, computed once by InitializeObject. It is sent as ComputerId in every
    ''' online request and passed to RPDecryptV2 and pp_copyadd.
    ''' </summary>
    Private intSerialNumber As Integer
    ''' <summary>
    ''' Last result of the LicenseType getter. IsPurchasedEdition reads only this cache, so it stays
    ''' at the default 0, which matches no LicenseTypeOf member, until LicenseType has been read at
    ''' least once.
    ''' </summary>
    Private intLicenseType As LicenseTypeOf

    ''' <summary>
    ''' Unnamed mutex, so it serializes GetInstance only within this process.
    ''' </summary>
    Private Shared _mu As New Mutex()

#End Region

    ''' <summary>
    ''' Private, so GetInstance is the only way to get an instance. The license file is opened
    ''' first, then InitializeObject computes the machine serial.
    ''' </summary>
    Private Sub New()
        PPP_Definitions.pp_lfopen(dirAppPath & "\rowpro.lf", 8, 1, "LICENSE_FILE_PASSWORD", lfhandle)

        InitializeObject()
    End Sub

    ''' <summary>
    ''' Every call takes the mutex, creates the instance on first use and releases the mutex in
    ''' Finally. If the constructor throws, the mutex is still released, _rowprolicense stays
    ''' Nothing, and the next call tries again.
    ''' </summary>
    Public Shared Function GetInstance() As RowProLicense
        _mu.WaitOne()
        Try
            If _rowprolicense Is Nothing Then
                _rowprolicense = New RowProLicense
            End If
        Finally
            _mu.ReleaseMutex()
        End Try

        Return _rowprolicense
    End Function

#Region " Function Properties "

    Public ReadOnly Property FileHandle() As Integer
        Get
            Return lfhandle
        End Get
    End Property

    Public ReadOnly Property SerialNumber() As Integer
        Get
            Return intSerialNumber
        End Get
    End Property

    ''' <summary>
    ''' Besides returning the type, this getter has side effects: it runs CheckAlias, may rewrite
    ''' the stored type, may deactivate an expired key and raise a message, and it refreshes the
    ''' intLicenseType cache that the edition checks depend on.
    ''' </summary>
    Public ReadOnly Property LicenseType() As LicenseTypeOf
        Get
            Dim objDate As ExpiryTypeOf

            ' Expiry is evaluated once, before the alias call and the string lookup, and that
            ' single reading drives every edition branch below.
            objDate = Me.ExpiryType

            Me.CheckAlias()

            ' Only the first 50 characters of the stored type are read. Any value not listed,
            ' including Nothing, falls to Case Else and is rewritten as Evaluation.
            Select Case GetLFString(CharacterField.LicenseType, 50)
                Case "NewLocked"
                    intLicenseType = LicenseTypeOf.NewLocked

                Case "Evaluation"
                    intLicenseType = LicenseTypeOf.Evaluation

                Case "ReducedFunctionality"
                    'just in case there are any hanging around from RowPro 2.8...
                    SetLFString(CharacterField.LicenseType, "Evaluation")
                    intLicenseType = LicenseTypeOf.Evaluation

                Case "HomeEdition"
                    ' An expired purchased key is downgraded at once. DeactivateLicense stores
                    ' type Evaluation with a fresh 10-day expiry, so later reads take the
                    ' Evaluation branch instead of repeating this message.
                    If objDate = ExpiryTypeOf.Expired Then
                        Me.GetInstance.DeactivateLicense()
                        RaiseEvent Message_Returned(ml_string(1087, "Your RowPro Product Key has expired. To continue to use RowPro, please purchase a Product Key from our Online Store at www.shop.example"), ml_string(1088, "Product Key Expired"), MessageBoxStyle.Information)
                        intLicenseType = LicenseTypeOf.Evaluation
                    Else
                        ' A key that has not expired still passes through CheckSystemClock, which
                        ' can downgrade it to Evaluation. With expiry type None it comes back as
                        ' HomeEdition unchanged.
                        intLicenseType = CheckSystemClock(objDate, LicenseTypeOf.HomeEdition)
                    End If

                Case "SchoolEdition"
                    If objDate = ExpiryTypeOf.Expired Then
                        Me.GetInstance.DeactivateLicense()
                        RaiseEvent Message_Returned(ml_string(1087, "Your RowPro Product Key has expired. To continue to use RowPro, please purchase a Product Key from our Online Store at www.shop.example"), ml_string(1088, "Product Key Expired"), MessageBoxStyle.Information)
                        intLicenseType = LicenseTypeOf.Evaluation
                    Else
                        intLicenseType = CheckSystemClock(objDate, LicenseTypeOf.SchoolEdition)
                    End If

                Case "GymEdition"
                    If objDate = ExpiryTypeOf.Expired Then
                        Me.GetInstance.DeactivateLicense()
                        RaiseEvent Message_Returned(ml_string(1087, "Your RowPro Product Key has expired. To continue to use RowPro, please purchase a Product Key from our Online Store at www.shop.example"), ml_string(1088, "Product Key Expired"), MessageBoxStyle.Information)
                        intLicenseType = LicenseTypeOf.Evaluation
                    Else
                        intLicenseType = CheckSystemClock(objDate, LicenseTypeOf.GymEdition)
                    End If

                Case Else
                    'don't know what it is 
                    'set it so type is evaluation
                    SetLFString(CharacterField.LicenseType, "Evaluation")
                    intLicenseType = LicenseTypeOf.Evaluation
            End Select

            ' This same value is left in intLicenseType for IsPurchasedEdition, CanAddToLog and
            ' CanRunTPWizard.
            Return intLicenseType

        End Get
    End Property

    ''' <summary>
    ''' Tiers are tested in order: no expiry, past expiry, before the start window, within the last
    ''' week, otherwise not expired. Only the stored date and ExpiryDays are used; nothing here
    ''' writes to the file.
    ''' </summary>
    Public ReadOnly Property ExpiryType() As ExpiryTypeOf
        Get
            ' Only a zero date together with zero days means no expiry. A zero date with nonzero
            ' days falls through, and because the zero date lies in the past it reports Expired.
            If GetLFDate(DateField.ExpiryDate, 0) = #12:00:00 AM# And GetLFNumber(NumberField.ExpiryDays) = 0 Then ' Date = Null
                ExpiryType = ExpiryTypeOf.None
            ElseIf DateDiff(DateInterval.Day, Today, GetLFDate(DateField.ExpiryDate, 0)) <= 0 Then 'Putting the system clock back to before the original install will prevent the Product Key from "expiring"
                ExpiryType = ExpiryTypeOf.Expired
            ElseIf DateDiff(DateInterval.Day, Today, DateAdd(DateInterval.Day, (-GetLFNumber(NumberField.ExpiryDays) - 5), GetLFDate(DateField.ExpiryDate, 0))) >= 0 Then 'Putting the system clock back to before the original install will prevent the Product Key from "expiring"
                ExpiryType = ExpiryTypeOf.Expired
            ElseIf DateDiff(DateInterval.Day, Today, DateAdd(DateInterval.Day, -7, GetLFDate(DateField.ExpiryDate, 0))) < 0 Then
                ExpiryType = ExpiryTypeOf.ExpiringSoon
            Else
                ExpiryType = ExpiryTypeOf.NotExpired
            End If

        End Get
    End Property

    ''' <summary>
    ''' Builds user text from the same stored date and ExpiryDays. Its start-window test subtracts
    ''' ExpiryDays plus one day.
    ''' </summary>
    Public ReadOnly Property ExpiryText() As String
        Get
            If GetLFDate(DateField.ExpiryDate, 0) = #12:00:00 AM# And GetLFNumber(NumberField.ExpiryDays) = 0 Then
                Return ml_string(1090, "Never expires")

            ElseIf DateDiff(DateInterval.Day, Today, GetLFDate(DateField.ExpiryDate, 0)) <= 0 Then
                Return ml_string(1091, "Your key has expired")

            ElseIf DateDiff(DateInterval.Day, Today, DateAdd(DateInterval.Day, (-GetLFNumber(NumberField.ExpiryDays) - 1), GetLFDate(DateField.ExpiryDate, 0))) >= 0 Then
                Return ml_string(1091, "Your key has expired")

            Else
                ' ExpiryDaysLeft re-evaluates ExpiryType and gives whole days from today to
                ' ExpiryDate.
                Dim LicenseDaysLeft As Integer = GetInstance.ExpiryDaysLeft

                ' Thirty days or fewer show a count joined to singular or plural text built
                ' through AppendString: 1 takes the singular form, 12 the plural. Above 30 days
                ' the date is shown as dd MMM yyyy.
                If LicenseDaysLeft <= 30 Then
                    Return LicenseDaysLeft & IIf(LicenseDaysLeft = 1, ml_string(877, AppendString(ml_string(1275, "day left"), AppendStringType.StartsWithSpace)), ml_string(878, AppendString(ml_string(1276, "days left"), AppendStringType.StartsWithSpace)))
                Else
                    Return (ml_string(1092, "Expires on ") & Format(GetLFDate(DateField.ExpiryDate, 0), "dd MMM yyyy"))
                End If

            End If
        End Get
    End Property

    ''' <summary>
    ''' Reads the cached intLicenseType without recomputing it, so the answer reflects the most
    ''' recent LicenseType read, not the file as it is now.
    ''' </summary>
    Public ReadOnly Property IsPurchasedEdition() As Boolean
        Get
            If Me.intLicenseType = LicenseTypeOf.HomeEdition Or Me.intLicenseType = LicenseTypeOf.SchoolEdition Or Me.intLicenseType = LicenseTypeOf.GymEdition Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Expired and None both give 0, so a key with no expiry cannot be told from an expired one by
    ''' this value alone. Example: right after DeactivateLicense this returns 10.
    ''' </summary>
    Public ReadOnly Property ExpiryDaysLeft() As Integer
        Get
            Select Case ExpiryType
                Case ExpiryTypeOf.NotExpired, ExpiryTypeOf.ExpiringSoon
                    Return DateDiff(DateInterval.Day, Today, GetLFDate(DateField.ExpiryDate, 0))

                Case Else
                    Return 0

            End Select
        End Get
    End Property


    ''' <summary>
    ''' Reading LicenseType here triggers all of its side effects. LicenseType always returns one of
    ''' the five members, so each has a case.
    ''' </summary>
    Public ReadOnly Property WindowTitle() As String
        Get
            Select Case LicenseType
                Case LicenseTypeOf.HomeEdition
                    Return "RowPro Home Edition"

                Case LicenseTypeOf.SchoolEdition
                    Return "RowPro School Edition"

                Case LicenseTypeOf.GymEdition
                    Return "RowPro Gym Edition"

                Case LicenseTypeOf.Evaluation
                    Return "RowPro Free Tryout"

                Case LicenseTypeOf.NewLocked
                    Return ml_string(872, "A key is required")

            End Select
        End Get
    End Property

    ''' <summary>
    ''' Lazily assigns the number: the stored value (up to 20 characters) is returned if present;
    ''' otherwise pp_cenum generates one and it is saved, so later reads return the same number.
    ''' </summary>
    Public ReadOnly Property CodeEntryNumber() As String
        Get
            CodeEntryNumber = GetLFString(CharacterField.PP_Cenum, 20)
            ' Only Nothing triggers generation; a stored empty string is returned as it is.
            If IsNothing(CodeEntryNumber) Then
                CodeEntryNumber = pp_cenum()
                SetLFString(CharacterField.PP_Cenum, CodeEntryNumber)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Relies on the cached license type, so LicenseType must have been read first. Non-purchased
    ''' editions may hold fewer than 10 Row records: at 9 another is allowed, at 10 it is refused.
    ''' </summary>
    Public ReadOnly Property CanAddToLog() As Boolean
        Get
            Dim lngRowCount As Long

            ' The count is queried before the edition check, so it runs even for purchased
            ' editions.
            lngRowCount = db.GetTableCount("Row", " ")

            If IsPurchasedEdition() = True Then
                'unrestricted edition
                Return True
            Else
                If lngRowCount >= 10 Then
                    Return False
                Else
                    Return True
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Purchased editions always pass. Others are limited both by the stored run counter and by the
    ''' number of TrainingPlan rows, each compared with the stored MaxTPRuns.
    ''' </summary>
    Public ReadOnly Property CanRunTPWizard() As Boolean
        Get
            Dim lngTPCount As Long
            Dim lngMaxTPRuns As Integer

            lngMaxTPRuns = GetLFNumber(NumberField.MaxTPRuns)

            lngTPCount = db.GetTableCount("TrainingPlan", " ")

            If IsPurchasedEdition() = True Then
                'unrestricted edition
                Return True
            Else
                ' Either condition refuses: the GetLFDifference result for MaxTPRuns and TPRuns (a
                ' counter raised by UpdateTPWizardRuns) at 0 or below, or the plan count reaching
                ' the limit. Example: MaxTPRuns 2 with 2 plans in the table gives False.
                If GetLFDifference(NumberField.MaxTPRuns, NumberField.TPRuns, 0) <= 0 Or lngTPCount >= lngMaxTPRuns Then
                    Return False
                Else
                    Return True
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Values are NewLocked 1 and Evaluation 2. HomeEdition is Edition.HomeEdition + 3 = 4, then
    ''' SchoolEdition 5 and GymEdition 6, so the purchased types never collide with the first two.
    ''' </summary>
    Public Enum LicenseTypeOf
        NewLocked = 1
        Evaluation
        HomeEdition = Edition.HomeEdition + 3
        SchoolEdition
        GymEdition
    End Enum

    ''' <summary>
    ''' Implicit values 0 to 3. ExpiryType assigns them in this order of testing.
    ''' </summary>
    Public Enum ExpiryTypeOf
        Expired
        ExpiringSoon
        NotExpired
        None
    End Enum
#End Region

    ''' <summary>
    ''' ActivateLicense casts one digit of the decoded key to this enum. ExpiringHomeEdition is
    ''' stored under the HomeEdition type string, so it never appears as a license type of its own.
    ''' </summary>
    Public Enum Edition
        HomeEdition = 1
        SchoolEdition = 2
        ExpiringHomeEdition = 3
        GymEdition = 4
    End Enum

    Public Enum DistanceLimit
        NoLimit = 0
        RFM = 501
    End Enum

    ''' <summary>
    ''' Shared events, so handlers attach at class level and receive what the singleton raises. Most
    ''' user messages leave this way; CheckSystemClock and CreateLicenceFile display theirs directly
    ''' instead.
    ''' </summary>
    Public Shared Event Message_Returned(ByVal Message As String, ByVal Title As String, ByVal Style As MessageBoxStyle)

    ''' <summary>
    ''' Raised only on the success paths of tryout installation and activation.
    ''' </summary>
    Public Shared Event Message_Returned_Close(ByVal Message As String, ByVal Title As String, ByVal Style As MessageBoxStyle)

    ''' <summary>
    ''' Carries the request object and the non-success result from ActivateEval, Activate or
    ''' Register, so a handler can report which step failed.
    ''' </summary>
    Public Shared Event Activation_Problem(ByVal License As License.License, ByVal Result As License.Result)

    ''' <summary>
    ''' Default property. A new MyLicense is built on every read, so no state carries over between
    ''' lookups.
    ''' </summary>
    Default Public ReadOnly Property Licences(ByVal LicenseNo As String) As License.LicenseKey()
        Get
            Dim prPro As New MyLicense
            Return prPro.Licenses(LicenseNo)
        End Get
    End Property

    Private Sub InitializeObject()

        intSerialNumber = GetSerialNumber()

    End Sub


    ''' <summary>
    ''' Requests a tryout key online with the user's login and this machine's code entry number and
    ''' serial. On success the key is installed through ActivateLicense; every outcome is reported
    ''' through events.
    ''' </summary>
    Public Sub ActivateTryoutOnline(ByVal Login As String, ByVal Password As String, ByVal CountryCode As String, ByVal C2Version As String)

        Dim objLicense As License.License

        Dim prPro As New MyLicense

        objLicense = New License.License

        objLicense.Login = Login
        objLicense.Password = Password
        objLicense.CodeEntryNo = CodeEntryNumber
        objLicense.ComputerId = intSerialNumber
        objLicense.Version = Application.ProductVersion
        objLicense.CountryCode = CountryCode
        objLicense.C2Version = C2Version

        Try
            Cursor.Current = Cursors.WaitCursor
            Dim Result As License.Result
            ' On SUCCESS, the key, user name and license number are read back from the same
            ' objLicense that was sent.
            Result = prPro.ActivateEval(objLicense)

            Select Case Result
                Case License.Result.SUCCESS
                    'install the license
                    Me.ActivateLicense(objLicense.Key, objLicense.CodeEntryNo, objLicense.Username, objLicense.LicenseNo)

                    ' A tryout key sets an expiry only when none is stored, so an earlier expired
                    ' date survives the installation and days left stay 0. A license with no
                    ' expiry also returns 0 and takes this branch.
                    If Me.GetInstance.ExpiryDaysLeft = 0 Then
                        RaiseEvent Message_Returned(ml_string(898, "Your free Tryout Key has been successfully installed.  However, it appears that you already have a Key that has expired.  You will need to purchase RowPro from our online store if you wish to continue."), ml_string(899, "Free Tryout"), MessageBoxStyle.Information)
                    Else
                        RaiseEvent Message_Returned_Close(ml_string(900, "Your free Tryout Key has been successfully installed.  Click OK to start RowPro"), ml_string(899, "Free Tryout"), MessageBoxStyle.Information)
                        ' Sets OK on a newly created frmActivationManager instance and closes it,
                        ' separate from any form already shown.
                        With New frmActivationManager
                            .DialogResult = DialogResult.OK
                            .Close()
                        End With
                    End If

                Case Else
                    'something has gone wrong with the activation
                    RaiseEvent Activation_Problem(objLicense, Result)

            End Select

        Catch ex As InvalidCastException
            ' ActivateLicense throws InvalidCastException for an unrecognised edition or trigger
            ' code, and such errors are reported here as an invalid key. Any other exception shows
            ' its own message.
            RaiseEvent Message_Returned(ml_string(901, "The Product Key you have entered is not valid.  Please make sure you have typed it correctly and try again."), ml_string(902, "Invalid Product Key"), MessageBoxStyle.Exclamation)

        Catch ex As Exception
            RaiseEvent Message_Returned(String.Format(ml_string(903, "The following error has occured with this process.{0}{0}{1}{0}{0}Contact the RowPro Helpdesk."), vbNewLine, ex.Message), ml_string(897, "Unknown Issue"), MessageBoxStyle.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Activates a given license number. If the service answers REGISTRATION_REQUIRED, the user's
    ''' details are collected and Register is called with the same request object before the key is
    ''' installed.
    ''' </summary>
    Public Sub ActivateOnline(ByVal LicenseNo As String)

        Dim objLicense As License.License
        Dim prPro As New MyLicense

        objLicense = New License.License

        objLicense.LicenseNo = LicenseNo
        objLicense.CodeEntryNo = Me.CodeEntryNumber
        objLicense.ComputerId = intSerialNumber
        objLicense.Version = Application.ProductVersion

        Try
            Cursor.Current = Cursors.WaitCursor
            Dim Result As License.Result
            Result = prPro.Activate(objLicense)

            Select Case Result
                Case License.Result.SUCCESS
                    'install the license
                    Me.ActivateLicense(objLicense.Key, objLicense.CodeEntryNo, objLicense.Username, objLicense.LicenseNo)

                    RaiseEvent Message_Returned_Close(ml_string(916, "RowPro has been successfully activated."), ml_string(917, "Activation Successful"), MessageBoxStyle.Information)
                    With New frmActivationManager
                        .DialogResult = DialogResult.OK
                        .Close()
                    End With

                Case License.Result.REGISTRATION_REQUIRED
                    'registration was required
                    'reregister with LicenseNo collected from page
                    Dim objRegistration As New dlgRegistrationDetails

                    ' Any dialog result other than OK counts as cancellation, and nothing is sent.
                    If objRegistration.ShowDialog() = DialogResult.OK Then
                        Dim ActivationResult As License.Result

                        ' Register reuses objLicense, so on success the key fields come from the
                        ' same object that carried the license number.
                        ActivationResult = prPro.Register(objRegistration.UserDetails, objLicense)

                        Select Case ActivationResult
                            Case License.Result.SUCCESS
                                'install the license
                                Me.ActivateLicense(objLicense.Key, objLicense.CodeEntryNo, objLicense.Username, objLicense.LicenseNo)

                                RaiseEvent Message_Returned_Close(ml_string(916, "RowPro has been successfully activated."), ml_string(917, "Activation Successful"), MessageBoxStyle.Information)
                                ' This branch sets the result on the default frmActivationManager
                                ' instance, not on a new one.
                                frmActivationManager.DialogResult = DialogResult.OK
                                frmActivationManager.Close()

                            Case Else
                                'something has gone wrong with the activation
                                RaiseEvent Activation_Problem(objLicense, ActivationResult)

                        End Select
                    Else
                        RaiseEvent Message_Returned(ml_string(1951, "The Registration has been cancelled by the User."), ml_string(1952, "Registration Cancelled"), MessageBoxStyle.Exclamation)
                    End If

                Case Else
                    'something has gone wrong with the activation
                    RaiseEvent Activation_Problem(objLicense, Result)

            End Select

        Catch ex As InvalidCastException
            RaiseEvent Message_Returned(ml_string(901, "The Product Key you have entered is not valid.  Please make sure you have typed it correctly and try again."), ml_string(902, "Invalid Product Key"), MessageBoxStyle.Exclamation)

        Catch ex As Exception
            RaiseEvent Message_Returned(String.Format(ml_string(903, "The following error has occured with this process.{0}{0}{1}{0}{0}Contact the RowPro Helpdesk."), vbNewLine, ex.Message), ml_string(897, "Unknown Issue"), MessageBoxStyle.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Same flow as the overload that takes a license number. Here dlgLicenseNo is given objLicense
    ''' to fill in the number, and Cancel stops before any network call.
    ''' </summary>
    Public Sub ActivateOnline()

        Dim objLicense As License.License
        Dim prPro As New MyLicense

        objLicense = New License.License

        objLicense.CodeEntryNo = Me.CodeEntryNumber
        objLicense.ComputerId = intSerialNumber
        objLicense.Version = Application.ProductVersion

        Dim frmLicenseNo As New dlgLicenseNo

        ' Any result other than Cancel continues to activation.
        If frmLicenseNo.ShowDialog(objLicense) = DialogResult.Cancel Then
            RaiseEvent Message_Returned(ml_string(914, "Activation cancelled by user."), ml_string(915, "Activation Cancelled"), MessageBoxStyle.Information)
            Exit Sub
        End If

        Try
            Cursor.Current = Cursors.WaitCursor
            Dim Result As License.Result
            Result = prPro.Activate(objLicense)

            Select Case Result
                Case License.Result.SUCCESS
                    'install the license
                    Me.ActivateLicense(objLicense.Key, objLicense.CodeEntryNo, objLicense.Username, objLicense.LicenseNo)

                    RaiseEvent Message_Returned_Close(ml_string(916, "RowPro has been successfully activated."), ml_string(917, "Activation Successful"), MessageBoxStyle.Information)

                    frmActivationManager.DialogResult = DialogResult.OK
                    frmActivationManager.Close()

                Case License.Result.REGISTRATION_REQUIRED
                    'registration was required
                    'reregister with LicenseNo collected from page
                    Dim objRegistration As New dlgRegistrationDetails

                    If objRegistration.ShowDialog() = DialogResult.OK Then
                        Dim ActivationResult As License.Result

                        ActivationResult = prPro.Register(objRegistration.UserDetails, objLicense)

                        Select Case ActivationResult
                            Case License.Result.SUCCESS
                                'install the license
                                Me.ActivateLicense(objLicense.Key, objLicense.CodeEntryNo, objLicense.Username, objLicense.LicenseNo)

                                RaiseEvent Message_Returned_Close(ml_string(916, "RowPro has been successfully activated."), ml_string(917, "Activation Successful"), MessageBoxStyle.Information)
                                frmActivationManager.DialogResult = DialogResult.OK
                                frmActivationManager.Close()

                            Case Else
                                'something has gone wrong with the activation
                                RaiseEvent Activation_Problem(objLicense, ActivationResult)

                        End Select
                    Else
                        RaiseEvent Message_Returned(ml_string(1951, "The Registration has been cancelled by the User."), ml_string(1952, "Registration Cancelled"), MessageBoxStyle.Exclamation)
                    End If

                Case Else
                    'something has gone wrong with the activation
                    RaiseEvent Activation_Problem(objLicense, Result)

            End Select

        Catch ex As InvalidCastException
            RaiseEvent Message_Returned(ml_string(901, "The Product Key you have entered is not valid.  Please make sure you have typed it correctly and try again."), ml_string(902, "Invalid Product Key"), MessageBoxStyle.Exclamation)

        Catch ex As Exception
            RaiseEvent Message_Returned(String.Format(ml_string(903, "The following error has occured with this process.{0}{0}{1}{0}{0}Contact the RowPro Helpdesk."), vbNewLine, ex.Message), ml_string(897, "Unknown Issue"), MessageBoxStyle.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Asks the service to release the license named in dlgLicenseNo. The local file is reset only
    ''' after the service reports SUCCESS.
    ''' </summary>
    Public Sub DeactivateOnline()

        Dim objLicense As License.License
        Dim prPro As New MyLicense

        objLicense = New License.License

        objLicense.CodeEntryNo = Me.CodeEntryNumber
        objLicense.ComputerId = intSerialNumber
        objLicense.Version = Application.ProductVersion

        Dim frmLicenseNo As New dlgLicenseNo

        If frmLicenseNo.ShowDialog(objLicense) = DialogResult.Cancel Then
            RaiseEvent Message_Returned(ml_string(910, "Deactivation cancelled by user."), ml_string(911, "Deactivation Cancelled"), MessageBoxStyle.Information)
            Exit Sub
        End If

        Try
            Cursor.Current = Cursors.WaitCursor

            ' Results not listed here leave the Select without any message. INVALID_CODE,
            ' INVALID_LOGIN, NO_LICENSE and FATAL_ERROR leave the local license as it is.
            Select Case prPro.Deactivate(objLicense)

                Case License.Result.INVALID_CODE
                    RaiseEvent Message_Returned(ml_string(890, "Your serial number is not valid."), ml_string(891, "Invalid Serial Number"), MessageBoxStyle.Exclamation)
                    Exit Sub

                Case License.Result.INVALID_LOGIN
                    RaiseEvent Message_Returned(ml_string(892, "Your have entered some incorrect login information.  Please try again."), ml_string(893, "Invalid Login or Password"), MessageBoxStyle.Exclamation)
                    Exit Sub

                Case License.Result.NO_LICENSE
                    RaiseEvent Message_Returned(ml_string(894, "You do not have a license to update.  Please purchase RowPro and try again."), ml_string(895, "No License"), MessageBoxStyle.Exclamation)
                    Exit Sub

                Case License.Result.FATAL_ERROR
                    RaiseEvent Message_Returned(ml_string(896, "An error has occured with this process.  Please try again later. Contact the RowPro Helpdesk."), ml_string(897, "Unknown Issue"), MessageBoxStyle.Exclamation)
                    Exit Sub

                Case License.Result.SUCCESS
                    'unlock the license
                    Me.GetInstance.DeactivateLicense()
                    RaiseEvent Message_Returned(ml_string(912, "RowPro has been successfully deactivated."), ml_string(913, "Deactivation Successful"), MessageBoxStyle.Information)
                    Exit Sub

            End Select

        Catch ex As Exception
            RaiseEvent Message_Returned(String.Format(ml_string(903, "The following error has occured with this process.{0}{0}{1}{0}{0}Contact the RowPro Helpdesk."), vbNewLine, ex.Message), ml_string(897, "Unknown Issue"), MessageBoxStyle.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Produces an offline deactivation code from a license id and a request id, and deactivates
    ''' the local license.
    ''' </summary>
    Public Function DeactivateManually(ByVal LicenseID As String, ByVal RequestID As String) As String

        Try
            ' Both ids must be numeric. This exception and any other failure below are rethrown as
            ' InvalidCastException, so callers see only that type.
            If Not IsNumeric(LicenseID) Or Not IsNumeric(RequestID) Then
                Throw New InvalidCastException
            End If

            Dim min As Eldator.DKEncode
            Dim strScratch As String

            min = New Eldator.DKEncode(31, Nothing)

            strScratch = min.ActionEncode(CDbl(LicenseID) + 1, CLng(RequestID), CInt(LicenseID), 527)

            ' Local deactivation happens only after the code has been generated, so an encoding
            ' failure leaves the license untouched.
            Me.DeactivateLicense()

            ' The first 20 characters are grouped in fives with dashes, e.g. ABCDEFGHIJKLMNOPQRST
            ' becomes ABCDE-FGHIJ-KLMNO-PQRST.
            Return Left(strScratch, 5) & "-" & Mid(strScratch, 6, 5) & "-" & Mid(strScratch, 11, 5) & "-" & Mid(strScratch, 16, 5)
        Catch ex As Exception
            Throw New InvalidCastException
        End Try


    End Function

    ''' <summary>
    ''' Decodes a product key against this machine's serial and the code entry number, then updates
    ''' the file fields according to the trigger code. Returns 1 whenever it finishes; any failure
    ''' arrives as an exception.
    ''' </summary>
    Public Function ActivateLicense(ByVal ProductKey As String, ByVal CodeEntryNumber As String, ByVal UserName As String, ByVal LicenseNo As String) As Long

        Dim min As Eldator.regKey
        Dim lngRetCode As Long
        Dim intExpiryMonth As Integer
        Dim intExpiryDay As Integer
        Dim intNoErgs As Integer
        Dim intNoUsers As Integer
        Dim strLE As String
        Dim enumEdition As Edition
        Dim enumTriggerCode As TriggerCode

        min = New Eldator.regKey(47, Nothing)

        ' The Select below reads enumTriggerCode as it stands after this call. lngRetCode is the
        ' payload that each trigger case interprets.
        lngRetCode = min.RPDecryptV2(ProductKey, intSerialNumber, CodeEntryNumber, 213, enumTriggerCode, 44)
        If IsNothing(UserName) Then UserName = ml_string(1278, "Validated User")

        Select Case enumTriggerCode
            Case TriggerCode.ACTIVATE_AND_SET_X_USERS
                ' The payload is left-padded with zeros and cut to 13 digits. Digits 1-3 are
                ' users, 4-7 a day offset, 8-9 ergs, 10 the edition and 11-13 ExpiryDays. Example:
                ' 20365161030 becomes 0020365161030, giving 2 users, offset 365, 16 ergs, Home
                ' edition and 30 days.
                strLE = Right("0000" & lngRetCode, 13)
                intNoUsers = CInt(Left(strLE, 3))
                intNoErgs = CInt(Mid(strLE, 8, 2))
                enumEdition = CInt(Mid(strLE, 10, 1))
                intExpiryMonth = CInt(Mid(strLE, 4, 4))
                intExpiryDay = CInt(Right(strLE, 3))

                ' The offset counts days from the fixed base date in the code. An offset of 0
                ' stores no expiry, which ExpiryType reports as None.
                If intExpiryMonth > 0 Then
                    SetLFDate(DateField.ExpiryDate, DateAdd(DateInterval.Day, intExpiryMonth, #1/1/2005#))
                    SetLFNumber(NumberField.ExpiryDays, intExpiryDay)
                Else
                    SetLFDate(DateField.ExpiryDate, #12:00:00 AM#)
                    SetLFNumber(NumberField.ExpiryDays, 0)
                End If
                'check edition type!
                SetLFString(CharacterField.VAR_EXPIRE_TYPE, "N")
                SetLFString(CharacterField.NoErgs, intNoErgs)
                Select Case enumEdition
                    Case Edition.HomeEdition
                        SetLFString(CharacterField.LicenseType, "HomeEdition")

                    Case Edition.SchoolEdition
                        SetLFString(CharacterField.LicenseType, "SchoolEdition")

                    Case Edition.GymEdition
                        SetLFString(CharacterField.LicenseType, "GymEdition")

                    Case Edition.ExpiringHomeEdition
                        SetLFString(CharacterField.LicenseType, "HomeEdition")

                    Case Else
                        Throw New InvalidCastException(ml_string(1085, "The Edition is not valid.  Contact the RowPro Helpdesk."))

                End Select

                SetLFNumber(NumberField.NoUsers, intNoUsers)
                SetLFString(CharacterField.VAR_NAME, UserName)
                SetLFString(CharacterField.LicenseNo, LicenseNo)

                ' Purchased activation calls pp_copyadd with the serial. The evaluation,
                ' deactivation, lock and file-creation paths call pp_copydelete with -1 instead.
                pp_copyadd(lfhandle, 2, intSerialNumber)

                'Update the report paths with the register user's name
                Config.RegisteredUser = UserName

            Case TriggerCode.EVALUATE_AND_SET_X_USERS
                SetLFString(CharacterField.VAR_EXPIRE_TYPE, "E")
                SetLFString(CharacterField.LicenseType, "Evaluation")
                SetLFNumber(NumberField.NoUsers, lngRetCode)
                SetLFString(CharacterField.VAR_NAME, "Evaluation Copy")
                SetLFString(CharacterField.LicenseNo, "")
                SetLFString(CharacterField.NoErgs, "16")

                ' An existing run limit is kept; 2 is filled in only when none is stored.
                If GetLFNumber(NumberField.MaxTPRuns) = 0 Then SetLFNumber(NumberField.MaxTPRuns, 2)

                ' The 20-day window starts only if no expiry is stored, so installing another
                ' tryout key does not restart an existing trial.
                If GetLFDate(DateField.ExpiryDate, 0) = #12:00:00 AM# Then
                    SetLFDate(DateField.ExpiryDate, DateAdd(DateInterval.Day, 20, Today))
                    SetLFNumber(NumberField.ExpiryDays, 20)
                End If

                pp_copydelete(lfhandle, -1)

                Config.RegisteredUser = "Evaluation Copy"

            ' The remaining cases use the payload as a plain number, or hand off to
            ' DeactivateLicense or to LockLicense with a reset.
            Case TriggerCode.SET_TRAINING_PLAN_RUNS_TO_X
                SetLFNumber(NumberField.MaxTPRuns, lngRetCode)

            Case TriggerCode.SET_X_USERS
                SetLFNumber(NumberField.NoUsers, lngRetCode)

            Case TriggerCode.DEACTIVATE_LICENSE
                DeactivateLicense()

            Case TriggerCode.RESET_LICENSE
                LockLicense(True)

            Case Else
                ' Unknown trigger codes throw InvalidCastException, which the online callers
                ' report as an invalid key.
                Throw New InvalidCastException(ml_string(1086, "The Trigger Code is not valid.  Contact the RowPro Helpdesk."))

        End Select

        ' Reached after every trigger code that did not throw.
        SetWindowTitle(MainForm, "")

        ActivateLicense = 1

    End Function

    ''' <summary>
    ''' Derives a machine number from the application drive's serial and the registered owner and
    ''' organization. The same inputs always give the same number.
    ''' </summary>
    Private Function GetSerialNumber() As Integer
        Dim fso As Scripting.FileSystemObject = New Scripting.FileSystemObjectClass
        Dim oDrive As Scripting.Drive
        Dim bytHash() As Byte
        Dim bytScratch As Byte
        Dim lngTotal As Long
        Dim strDateCheck As String
        Dim intChrCount As Integer

        Try
            ' Uses the drive prefix of dirAppPath, e.g. D:. If that lookup throws, the C: drive is
            ' used instead.
            oDrive = fso.GetDrive(Left(dirAppPath, 2))
        Catch ex As Exception
            oDrive = fso.GetDrive("C:")
        End Try

        ' Abs removes the sign of a negative drive serial. The owner and organization are
        ' appended, so changing either one changes the hash and the resulting serial.
        strDateCheck = Math.Abs(oDrive.SerialNumber) & GetRegisteredOwner(RegistrationType.Owner) & GetRegisteredOwner(RegistrationType.Organization)
        Dim oMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider

        bytHash = oMD5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(strDateCheck))

        ' Folds the 16 hash bytes into one decimal number. While it has fewer than 9 digits, each
        ' byte's decimal text is appended. Example: bytes 12 then 200 give 12, then 12200.
        For Each bytScratch In bytHash
            'check length of lngTotal
            intChrCount = Len(lngTotal.ToString)
            If intChrCount >= 9 Then
                lngTotal = CLng(Left(lngTotal, 9))
                ' Once the total has 9 or more digits, it is cut to its first 9, and adding the
                ' byte text to a Long converts it to a number, so the byte is added arithmetically
                ' rather than appended.
                lngTotal += bytScratch.ToString
            Else
                lngTotal = lngTotal & bytScratch.ToString
            End If
        Next

        ' The digits are reversed and converted to Integer, e.g. 123456789 becomes 987654321.
        GetSerialNumber = StrReverse(lngTotal)

    End Function


    ''' <summary>
    ''' Turns the file into an evaluation license expiring 10 days from today. By ExpiryType's tests
    ''' the shifted start date is today-5, so it reads NotExpired with 10 days left. An existing run
    ''' limit is kept.
    ''' </summary>
    Public Sub DeactivateLicense()

        SetLFString(CharacterField.VAR_NAME, "Evaluation Copy")
        SetLFString(CharacterField.LicenseType, "Evaluation")
        SetLFString(CharacterField.NoErgs, "16")
        SetLFString(CharacterField.LicenseNo, "")
        SetLFNumber(NumberField.NoUsers, 1)

        If GetLFNumber(NumberField.MaxTPRuns) = 0 Then SetLFNumber(NumberField.MaxTPRuns, 2)

        SetLFDate(DateField.ExpiryDate, DateAdd(DateInterval.Day, 10, Today))
        SetLFNumber(NumberField.ExpiryDays, 10)
        SetLFString(CharacterField.VAR_EXPIRE_TYPE, "E")

        pp_copydelete(lfhandle, -1)

        Config.RegisteredUser = "RowPro Free Tryout"

    End Sub

    ''' <summary>
    ''' Puts the file into the NewLocked state. Reset clears the run counters and stores no expiry,
    ''' which with ExpiryDays 0 reads as None. Without Reset the expiry is yesterday, which reads as
    ''' Expired.
    ''' </summary>
    Public Sub LockLicense(ByVal Reset As Boolean)

        SetLFString(CharacterField.VAR_NAME, "Evaluation Copy")
        SetLFString(CharacterField.LicenseType, "NewLocked")
        SetLFString(CharacterField.eMailAddress, "")
        SetLFString(CharacterField.NoErgs, "16")
        SetLFString(CharacterField.LicenseNo, "")
        SetLFNumber(NumberField.NoUsers, 1)

        If Reset = True Then
            SetLFNumber(NumberField.MaxTPRuns, 2)
            SetLFNumber(NumberField.TPRuns, 0)
            SetLFDate(DateField.ExpiryDate, #12:00:00 AM#)
        Else
            If GetLFNumber(NumberField.MaxTPRuns) = 0 Then SetLFNumber(NumberField.MaxTPRuns, 2)
            SetLFDate(DateField.ExpiryDate, DateAdd(DateInterval.Day, -1, Today))
        End If
        SetLFNumber(NumberField.ExpiryDays, 0)
        SetLFString(CharacterField.VAR_EXPIRE_TYPE, "E")

        pp_copydelete(lfhandle, -1)

        ' A reset also stores a new code entry number, so later activation requests carry a
        ' different CodeEntryNo.
        If Reset = True Then
            SetLFString(CharacterField.PP_Cenum, pp_cenum())
            pp_upddate(lfhandle, 1)  'first time round
        End If

        Config.RegisteredUser = "RowPro Free Tryout"

    End Sub

    ''' <summary>
    ''' Reads LicenseType only for its side effects, such as refreshing the intLicenseType cache
    ''' that IsPurchasedEdition uses; the value itself is discarded.
    ''' </summary>
    Public Sub GetLicenseType()
        Dim objLicenseType As LicenseTypeOf

        objLicenseType = Me.LicenseType

    End Sub

    ''' <summary>
    ''' Only NotExpired and ExpiringSoon keys are checked; any other expiry type returns the given
    ''' license type unchanged. Both return paths return objLicenseType, which the check below may
    ''' have changed to Evaluation.
    ''' </summary>
    Private Function CheckSystemClock(ByVal objExpiryType As ExpiryTypeOf, ByVal objLicenseType As LicenseTypeOf) As LicenseTypeOf

        ' Returns the temporally most recent time ever accessed by the program from GetRegistryClock() 
        ' or CheckRegistryClock() or from the file system.  Ideally, the time returned should continue 
        ' to increase during the life of the application.  If it does not, then the system clock has been 
        ' changed, which is not allowed to be changed in the recent past.

        Dim varLastTime As Date

        If objExpiryType = ExpiryTypeOf.NotExpired Or objExpiryType = ExpiryTypeOf.ExpiringSoon Then
            ' The stored last-use date and time are combined into one value. Example: a last use 6
            ' days after Now fails the test below and deactivates the key; 3 days after Now
            ' passes.
            varLastTime = GetLFDate(DateField.VAR_LAST_DATE, DateField.VAR_LAST_TIME)

            ' If the last time used by the program for any purpose is later than the current system time, 
            ' then the system clock has been changed - don't allow the program to run

            If varLastTime >= DateAdd(DateInterval.Day, 5, Now) Then
                'can't click back more than 5 days - they can reset thereafter

                Me.GetInstance.DeactivateLicense()

                ' This path shows the message directly instead of raising Message_Returned.
                Call frmActivationManager.DisplayMessage(ml_string(1089, "Your system clock has been turned back since the last time RowPro was used. This has invalidated your Product Key. To continue to use RowPro, please purchase a Product Key from our Online Store at www.shop.example or contact us on assist@shop.example"), ml_string(1088, "Product Key Expired"), MessageBoxStyle.Information)
                objLicenseType = LicenseTypeOf.Evaluation
            End If
            Return objLicenseType
        End If

        Return objLicenseType

    End Function

    ''' <summary>
    ''' Increments the TPRuns counter that CanRunTPWizard compares with MaxTPRuns. LockLicense with
    ''' Reset and CreateLicenceFile set it back to 0.
    ''' </summary>
    Public Sub UpdateTPWizardRuns()

        SetLFNumber(NumberField.TPRuns, GetLFNumber(NumberField.TPRuns) + 1)

    End Sub

    ''' <summary>
    ''' Writes a new NewLocked record after clearing it with pp_copydelete. No expiry date or
    ''' ExpiryDays is written. On failure a message box is shown directly and nothing is rethrown.
    ''' </summary>
    Public Sub CreateLicenceFile()
        Try
            pp_copydelete(lfhandle, -1)

            SetLFString(CharacterField.VAR_NAME, "Evaluation Copy")
            SetLFString(CharacterField.LicenseType, "NewLocked")
            SetLFString(CharacterField.LicenseNo, "")
            SetLFString(CharacterField.NoErgs, "16")
            SetLFNumber(NumberField.NoUsers, 1)
            SetLFNumber(NumberField.TPRuns, 0)
            SetLFNumber(NumberField.MaxTPRuns, 2)

            SetLFString(CharacterField.VAR_EXPIRE_TYPE, "E")
            SetLFString(CharacterField.PP_Cenum, pp_cenum())
        Catch ex As Exception
            Messaging.MessageBox(ml_string(1094, "Licence File Creation Error"), String.Format(ml_string(1093, "There was a problem creating a licence file for your computer. Please try to run RowPro again.  If the problem persists, please contact {0}"), GlobalStrings.GetInstance().AssistEmail), MessageBoxStyle.Hand)

        End Try
    End Sub

    ''' <summary>
    ''' Called on every LicenseType read and again in UpdateBeforeExit, passing lfhandle and a path
    ''' to pp_lfalias.
    ''' </summary>
    Public Sub CheckAlias()

        Dim strAlias As String = Environment.GetEnvironmentVariable("SystemRoot")

        ' GetEnvironmentVariable returns Nothing when the variable is missing, and Nothing = "" is
        ' True in VB, so a missing or empty value both fall back to dirAppPath.
        If strAlias = "" Then strAlias = dirAppPath

        pp_lfalias(lfhandle, strAlias & "\X2CUEPSR.rpx", 15, 1, "LICENSE_FILE_PASSWORD", 0)

    End Sub

    ''' <summary>
    ''' Does nothing when blnRowingLog is True. Otherwise it ends with pp_lfclose on the lfhandle
    ''' opened in the constructor, and the singleton never reopens it, so no license member should
    ''' run after this.
    ''' </summary>
    Public Sub UpdateBeforeExit()

        If blnRowingLog = False Then

            CheckAlias()

            'update the date file
            pp_upddate(lfhandle, 0)

            'close the drivermaster file
            pp_lfclose(lfhandle)

        End If

    End Sub

End Class
