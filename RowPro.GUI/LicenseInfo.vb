Imports PPP_Definitions
Imports Eldator
Imports System.Reflection
Module LicenseInfo

    Public Enum LicenseType
        NewLocked = 1
        Evaluation = 2
        ReducedFunctionality = 3
        HomeEdition = 4
        SchoolEdition = 5
    End Enum

    Public Enum Edition
        HomeEdition = 1
        SchoolEdition = 2
    End Enum

    Public Enum DistanceLimit
        NoLimit = 0
        RFM = 501
    End Enum

    Public Function ActivateLicense(ByVal ProductKey1 As Long, ByVal ProductKey2 As Long, ByVal CodeEntryNo As Long, ByVal ComputerID As Long, ByVal UserName As String) As Long
        ' PURPOSE:  Accepts a license code.  Returns 1 if successful.

        Dim codeNumber As Long
        Dim nCode As Long
        Dim entryNo As Integer
        Dim r As New regKey(47, Nothing) ' VB Exponentiation key
        Dim persons As Integer
        Dim day As String

        ' Symmetric Decryption
        nCode = r.nDecrypt(ProductKey2, CInt(ComputerID Mod 255), 35)
        ' Asymmetric Decryption
        codeNumber = r.CTDecodes(ProductKey1, CInt(CodeEntryNo), CInt(ComputerID), 213, 25)

        Select Case codeNumber
            Case 1 'If Evaluation Code then set max Rowpro
                SetLFString(CharacterField.LicenseType, "Evaluation")
                SetLFNumber(NumberField.MaxRowProRuns, CInt(nCode))
            Case 2
                ' The code is padded and the last 10 digits are split by position: 3 for users, 4
                ' for expiry days, 2 for ergs and 1 for edition. For example, 100365021 becomes
                ' "0100365021", which gives 10 users, expiry after 365 days, 2 ergs and edition 1
                ' (Home).
                day = Right("0000" & nCode, 10)
                persons = CInt(Left(day, 3)) 'persons
                Dim NoErgs As Integer = CInt(Mid(day, 8, 2)) '#ergs
                Dim licenseEdition As Edition = CInt(Right(day, 1)) 'Home?

                'package
                entryNo = CInt(Mid(day, 4, 4)) 'expires
                ' Zero expiry days stores an empty expiry date. Any other value is counted in days
                ' from the fixed base date.
                If entryNo > 0 Then
                    SetLFDate(DateField.VAR_EXPIRY_DATE, DateAdd(DateInterval.Day, entryNo, New Date(2005, 1, 1)))
                Else
                    SetLFDate(DateField.VAR_EXPIRY_DATE, Nothing)
                End If
                SetLFString(CharacterField.VAR_EXPIRE_TYPE, "N") 'VAR_EXPIRE_TYPE

                SetLFString(CharacterField.NoErgs, CStr(NoErgs))
                ' Any final digit other than 1 or 2 leaves the stored licence type as it was,
                ' while the other fields are still written.
                Select Case licenseEdition
                    Case Edition.HomeEdition
                        SetLFString(CharacterField.LicenseType, "HomeEdition")
                    Case Edition.SchoolEdition
                        SetLFString(CharacterField.LicenseType, "SchoolEdition")
                End Select

                SetLFNumber(NumberField.NoUsers, persons)
                SetLFString(CharacterField.VAR_NAME, UserName)
                pp_copyadd(lfhandle, 2, compno)

                Config.RegisteredUser = UserName

            Case 6
                SetLFString(CharacterField.VAR_EXPIRE_TYPE, "E")
                SetLFString(CharacterField.LicenseType, "Evaluation")
                SetLFNumber(NumberField.NoUsers, CInt(nCode))
                SetLFString(CharacterField.VAR_NAME, "Evaluation Copy")
                pp_copydelete(lfhandle, compno)

                Config.RegisteredUser = "Evaluation Copy"

            Case 3
                SetLFNumber(NumberField.MaxTPRuns, CInt(nCode))
            Case 4
                SetLFNumber(NumberField.NoUsers, CInt(nCode))
            Case 5
                DeactivateLicense()
            ' A code number outside 1 to 6 writes nothing to the licence file. The only failure
            ' path is this exception, since a handled code always returns 1.
            Case Else
                Throw New InvalidCastException
        End Select
        modGlobal.SetWindowTitle(MainForm, "")
        Return 1
    End Function

    Public Sub DeactivateLicense()
        SetLFString(CharacterField.VAR_NAME, "Evaluation Copy")
        SetLFString(CharacterField.LicenseType, "Evaluation")
        SetLFString(CharacterField.NoErgs, "1")
        SetLFNumber(NumberField.NoUsers, 1)
        SetLFDate(DateField.VAR_EXPIRY_DATE, Nothing)
        SetLFString(CharacterField.VAR_EXPIRE_TYPE, "E")
        pp_copydelete(lfhandle, compno)
        Config.RegisteredUser = "Evaluation Copy"
    End Sub


    Public Sub LockLicense()
        SetLFString(CharacterField.VAR_NAME, "Evaluation Copy")
        SetLFString(CharacterField.LicenseType, "NewLocked")
        SetLFString(CharacterField.NoErgs, "1")
        SetLFNumber(NumberField.NoUsers, 1)
        SetLFDate(DateField.VAR_EXPIRY_DATE, Nothing)
        SetLFString(CharacterField.VAR_EXPIRE_TYPE, "E")
        pp_copydelete(lfhandle, compno)
        Config.RegisteredUser = "Evaluation Copy"

    End Sub

    Public Function GetLicenseType() As LicenseType
        ' PURPOSE: Allows Rowpro to modify the window title bar to reflect the version of Rowpro
        ' If the license type can't be found then make it a reduced functionality mode
        Dim s As String
        CheckAlias()
        s = GetLFString(CharacterField.LicenseType, 50)
        Select Case s
            Case "NewLocked"
                Return LicenseType.NewLocked
            Case "Evaluation"
                Return LicenseType.Evaluation
            Case "ReducedFunctionality"
                ' With the offset of 1, a licence stays Evaluation while RowProRuns <=
                ' MaxRowProRuns. With a maximum of 10, 10 runs give 1 (Evaluation) and 11 runs
                ' give 0 (reduced).
                If GetLFDifference(NumberField.MaxRowProRuns, NumberField.RowProRuns, 1) > 0 Then
                    SetLFString(CharacterField.LicenseType, "Evaluation")
                    Return LicenseType.Evaluation
                Else
                    Return LicenseType.ReducedFunctionality
                End If
            Case "HomeEdition"
                Return LicenseType.HomeEdition
            Case "SchoolEdition"
                Return LicenseType.SchoolEdition
            Case Else
                ' An unrecognised type is repaired and written back. An expire type of "N" means a
                ' bought licence, and anything else is judged by the run count.
                If Left(GetLFString(CharacterField.VAR_EXPIRE_TYPE, 2), 1) = "N" Then
                    SetLFString(CharacterField.LicenseType, "HomeEdition")
                    Return LicenseType.HomeEdition
                Else
                    If GetLFDifference(NumberField.MaxRowProRuns, NumberField.RowProRuns, 1) > 0 Then
                        SetLFString(CharacterField.LicenseType, "Evaluation")
                        Return LicenseType.Evaluation
                    Else
                        SetLFString(CharacterField.LicenseType, "ReducedFunctionality")
                        Return LicenseType.ReducedFunctionality
                    End If

                End If

        End Select
    End Function

    Public Function GetPP_Cenum() As String
        ' PURPOSE: Allows Rowpro to get the referance number of the user's computer.  The function checks if the
        '   PP_Cenum variable is filled in and if not get the number using the function call pp_cenum.

        Dim cenum As String
        cenum = GetLFString(CharacterField.PP_Cenum, 20)
        ' This relies on GetLFString returning Nothing for an empty field, so a missing number is
        ' fetched once and stored.
        If IsNothing(cenum) Then
            cenum = CStr(pp_cenum())
            SetLFString(CharacterField.PP_Cenum, cenum)
        End If
        Return cenum
    End Function
#Region " License File Access Module"

    'License file key field

    Public Function GetLFString(ByVal Field As CharacterField, ByVal Length As Integer) As String
        ' PURPOSE: Reads a string from the license file from a specified field.  For the result to make
        '           sense the calling program needs to know what the contents of the field represent.
        ' USAGE:   GetLFString(fieldName,Length)
        ' RETURNS: A string from the license file defined in the calling program

        CheckAlias()
        ' specify the length of the result some chars
        Dim temp As String = LSet("", Length)

        ' Call the retrieval function
        Dim license_success As Integer = pp_getvarchar(lfhandle, Field, temp)

        Dim i As Integer
        Dim c As Integer

        Dim r As String
        Dim rstr As String = Trim(temp)

        ' Only printable ASCII (32 to 126) is kept. When nothing printable remains, the result is
        ' Nothing rather than an empty string.
        If Len(rstr) > 0 Then
            For i = 1 To Len(rstr)
                c = Asc(Mid(rstr, i, 1))
                If c >= 32 AndAlso c <= 126 Then
                    r = r & Mid(rstr, i, 1)
                End If
            Next
        End If

        Return r

    End Function

    Public Sub SetLFString(ByVal Field As CharacterField, ByVal Value As String)
        ' PURPOSE: Writes a string to a specified field in the license file.  To interpret the string
        '           stored the calling program needs to know the field contents represented.
        ' USAGE: SetLFString(fieldName, "string")

        CheckAlias()
        ' call the function
        Dim license_success As Integer = pp_setvarchar(lfhandle, Field, Value)
        pp_upddate(lfhandle, 0)

    End Sub

    Public Function GetLFNumber(ByVal Field As NumberField) As Integer
        ' PURPOSE: Extracts a number from the defined field in the licence file.
        ' USAGE: GetLFNumber(fieldName)
        ' RETURNS: A number with knowledge of what the number represents on calling the function

        Dim license_success As Integer
        Dim number As Integer
        CheckAlias()

        license_success = pp_getvarnum(lfhandle, Field, number)

        Return number

    End Function

    Public Sub SetLFNumber(ByVal Field As NumberField, ByVal Value As Integer)
        ' PURPOSE: Sets a numeric value in a field in the License File for use on a particular computer
        ' USAGE: SetLFNumber(FieldName, Value)

        Dim license_success As Integer
        CheckAlias()
        ' set the number
        license_success = pp_setvarnum(lfhandle, Field, Value)
        pp_upddate(lfhandle, 0)

    End Sub

    Public Function GetLFDate(ByVal Field As DateField, ByVal TimeField As DateField) As Date
        ' PURPOSE: Extracts a date from the license file for the specified field.
        ' USAGE: GetLFDate(fieldName, timeFieldName), the time of day added unless timeFieldName is 0
        ' RETURNS: Date in the date format contained in the License File; Date.MinValue for a date
        ' never set (stored as 0/0/0)
        Dim intDay, nMonth As Integer
        Dim retval As Integer
        Dim nYear As Integer
        Dim GetDate As Date
        CheckAlias()
        retval = pp_getvardate(lfhandle, Field, intDay, nMonth, nYear)
        If nYear = 0 Then Return Date.MinValue
        GetDate = DateSerial(nYear, intDay, nMonth)
        If TimeField <> 0 Then
            Dim nHour, nMinute, nSecond As Integer
            retval = pp_getvardate(lfhandle, TimeField, nHour, nMinute, nSecond)
            GetDate = GetDate.Add(New TimeSpan(nHour, nMinute, nSecond))
        End If
        Return GetDate
    End Function

    Public Sub SetLFDate(ByVal Field As DateField, ByVal Value As Date)
        ' PURPOSE: Sets a date in the License File using the license functions.
        ' USAGE: SetLFDate(FieldName, Value)

        Dim retval As Integer
        CheckAlias()
        ' A Date left as Nothing has year 1. It is stored as 0/0/0 to mean "no date".
        If Value.Year = 1 Then
            retval = pp_setvardate(lfhandle, Field, 0, 0, 0)
        Else
            retval = pp_setvardate(lfhandle, Field, Value.Month, Value.Day, Value.Year)
        End If

        pp_upddate(lfhandle, 0)

    End Sub

    ' End License File Access Module

#End Region

    ' UpdateTPWizardRuns - Increments the Training Plan counter by one.
    Public Sub UpdateTPWizardRuns()
        SetLFNumber(NumberField.TPRuns, GetLFNumber(NumberField.TPRuns) + 1)
    End Sub

    ' CanRunDemoTPWizard - returns True/False according to the license of the user to derive whether or not they
    '   have exceeded the maximum number of runs of the TP Wizard.  For a demo that is 2.
    Public Function CanRunDemoTPWizard() As Boolean
        Dim currentLicence As LicenseType = GetLicenseType()
        Dim pMaxTPRuns As Integer = GetLFNumber(NumberField.MaxTPRuns)
        Dim currentTPRecords As Long = db.GetTableCount("TrainingPlan", " ")

        If currentLicence = LicenseType.HomeEdition Or currentLicence = LicenseType.SchoolEdition Then
            Return True
        Else
            ' Either the TPRuns counter or the count of rows already in TrainingPlan can block the
            ' wizard. With the default maximum of 2, a third run or a third stored plan is
            ' refused.
            If GetLFDifference(NumberField.MaxTPRuns, NumberField.TPRuns, 0) <= 0 Or currentTPRecords >= pMaxTPRuns Then
                Return False
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' This returns StartField minus SubtractField plus Offset. For example, 10 minus 4 plus 1
    ''' gives 7.
    ''' </summary>
    Public Function GetLFDifference(ByVal StartField As NumberField, ByVal SubtractField As NumberField, Optional ByVal Offset As Integer = 0) As Integer
        Dim StartValue As Integer = GetLFNumber(StartField)
        Dim SubtractValue As Integer = GetLFNumber(SubtractField)

        Return StartValue - SubtractValue + Offset
    End Function
    Public Function CanAddToLog() As Boolean

        'The majority of these functions are for the Evaluation copy so they won't get a log of
        'more than about 10 rows.  The exception is when they attempt to import more than 10 rows
        Dim currentLicence As LicenseType = GetLicenseType()

        Dim pMaxRowProRuns As Integer = GetLFNumber(NumberField.MaxRowProRuns)
        Dim currentRowRecords As Long = db.GetTableCount("Row", " ")
        If currentLicence = LicenseType.HomeEdition Or currentLicence = LicenseType.SchoolEdition Then
            Return True
        Else
            ' Evaluation and reduced copies may hold up to MaxRowProRuns + 10 rows, which is 20
            ' with the default maximum of 10.
            If currentRowRecords >= pMaxRowProRuns + 10 Then
                Return False
            Else
                Return True
            End If
        End If
    End Function
    ' UpdateRowProRuns - Updates the automatic counter every time Rowpro is activated.
    Public Sub UpdateRowProRuns(Optional ByVal intIncrement As Integer = 1)

        ' Fetch the number of current runs of RowPro and current limit
        Dim currentRunCount As Integer = GetLFNumber(NumberField.RowProRuns)
        Dim maxRunCount As Integer = GetLFNumber(NumberField.MaxRowProRuns)

        ' The counter only grows while it is at or below the limit, so it stops one increment past
        ' the maximum. That is the point where GetLicenseType reports ReducedFunctionality.
        If currentRunCount <= maxRunCount Then

            ' The current run count is less or equal to the permitted limit for
            ' the current license type.  Update if the user has a fully featured
            ' installation.
            SetLFNumber(NumberField.RowProRuns, currentRunCount + intIncrement)
        Else
            ' The current number of runs is higher than the permitted maximum
            ' for the current license type.  First, check if the user has a
            ' fully functional evaluation copy installed.
            If GetLicenseType() = LicenseType.Evaluation Then
                ' User has a fully functional, non-expiring, evaluation installation
                ' installation of RowPro.
                ' If the user has exceeded the permitted maximum number of runs for
                ' the current license, change the license type to ReducedFunctionality
                ' to deactivate access to any of the more involved advanced databases.
                SetLFString(CharacterField.LicenseType, "ReducedFunctionality")
            End If
        End If

    End Sub

    ' GetWindowTitle - Returns the window title bar caption text according to the license type
    Public Function GetWindowTitle() As String

        ' Determine and return title text according to license type
        Select Case GetLicenseType()
            Case LicenseType.HomeEdition
                Return "RowPro Home Edition"
            Case LicenseType.SchoolEdition
                Return "RowPro School Edition"
            Case LicenseType.Evaluation
                Return "RowPro Evaluation copy"
            Case LicenseType.ReducedFunctionality
                Return "RowPro Reduced Functionality Mode"
        End Select
        ' NewLocked has no title of its own and gets Nothing.
        Return Nothing

    End Function

    Public Function GetSerialNumber() As Integer

        Dim fso3 As New Scripting.FileSystemObject
        Dim dr As Scripting.Drive
        Dim strVSN As String
        Dim hash As Byte()
        Dim b As Byte
        Dim md5Obj As System.Security.Cryptography.MD5
        Dim serialNo As Long
        Dim digitCount As Integer

        ' Use an MD5 hash to deal with changes in volume serial numbers
        Try
            ' The first two characters of the application path give its drive, such as "C:". If
            ' that drive cannot be opened, C: is used.
            dr = fso3.GetDrive(Left(dirAppPath, 2))
        Catch ex As Exception
            dr = fso3.GetDrive("C:")
        End Try

        ' The volume serial is combined with the registered owner and organisation, so a change to
        ' any of them changes the machine number.
        strVSN = Math.Abs(dr.SerialNumber) & _
                 GetRegisteredOwner(RegistrationType.Owner) & _
                 GetRegisteredOwner(RegistrationType.Organization)
        md5Obj = New System.Security.Cryptography.MD5CryptoServiceProvider

        hash = md5Obj.ComputeHash(System.Text.Encoding.ASCII.GetBytes(strVSN))
        ' Hash bytes are appended as decimal digits until the number has 9 or more digits. After
        ' that it is cut back to its first 9 digits and the byte value is added. For example,
        ' bytes 12 then 200 give 12 and then 12200.
        For Each b In hash
            digitCount = Len(serialNo.ToString)
            If digitCount >= 9 Then
                serialNo = CLng(Left(CStr(serialNo), 9))
                serialNo = serialNo + CDbl(b.ToString)
            Else
                serialNo = CLng(CStr(serialNo) & b.ToString)
            End If
        Next

        ' The digits are reversed before the number is returned, so any trailing zero becomes a
        ' dropped leading zero.
        Return CInt(StrReverse(CStr(serialNo)))
    End Function

    'GetLicenseFileHandle
    ' - Used for opening the license file only in particular procedures and releasing handle when no longer needed when
    '   using the variable function calls in the license file. (Call must be made before other LF functions are called)
    Public Sub GetLicenseFileHandle()
        ' open the license file in read-write recovery mode
        compno = GetSerialNumber()
        Dim NumberOfEmployees As Integer
        pp_lfopen(dirAppPath & "\rowpro.lf", 8, 1, "LICENSE_FILE_PASSWORD", lfhandle)
        ' A MaxRowProRuns of 0 is taken to mean a new or empty file. Any activation that sets that
        ' maximum to 0 therefore causes the file to be recreated on the next open.
        NumberOfEmployees = GetLFNumber(NumberField.MaxRowProRuns)
        If NumberOfEmployees = 0 Then
            CreateLicenceFile()
        End If
    End Sub

    ''' <summary>
    ''' This sets the starting limits: 2 training-plan runs and 10 program runs, with both counters
    ''' at 0. Any exception only shows a message, so some fields may already have been written.
    ''' </summary>
    Public Sub CreateLicenceFile()

        ' The clearing call with -1 runs first so that the fields below are written to a file with
        ' no machine copies left.
        Try
            pp_copydelete(lfhandle, -1) 'delete all copies of this code on this machine.
            SetLFString(CharacterField.VAR_NAME, "Evaluation Copy")
            SetLFString(CharacterField.LicenseType, "Evaluation")
            SetLFString(CharacterField.LicenseType, "NewLocked")
            SetLFNumber(NumberField.NoUsers, 1)
            SetLFNumber(NumberField.TPRuns, 0)
            SetLFNumber(NumberField.MaxTPRuns, 2)
            SetLFNumber(NumberField.RowProRuns, 0)
            SetLFNumber(NumberField.MaxRowProRuns, 10)
            SetLFString(CharacterField.VAR_EXPIRE_TYPE, "E")
            SetLFString(CharacterField.PP_Cenum, CStr(pp_cenum()))
        Catch ex As Exception
            MsgBox("There was a problem creating a licence file for your computer. Please try to run RowPro again.  If the problem persists, please contact support@vendor.example", MsgBoxStyle.Critical, "Licence File Creation Error")
        End Try

    End Sub

    ''' <summary>
    ''' Every licence-file read and write calls this first, so the alias is set again before each
    ''' access.
    ''' </summary>
    Public Sub CheckAlias()

        Dim strSysRoot As String

        strSysRoot = System.Environment.GetEnvironmentVariable("SystemRoot")

        ' If SystemRoot is not set, the alias file is kept in the application folder instead.
        If strSysRoot = "" Then
            strSysRoot = dirAppPath
        End If

        strSysRoot = strSysRoot & "\X2CUEPSR.rpx"

        pp_lfalias(lfhandle, strSysRoot, 15, 1, "LICENSE_FILE_PASSWORD", 0)

    End Sub
    Public Sub UpdateBeforeExit()

        ' When blnRowingLog is True, the file is left open and not updated.
        If blnRowingLog = False Then

            CheckAlias()
            pp_upddate(lfhandle, 0)
            pp_lfclose(lfhandle)
        End If
    End Sub

#Region "Closing out License File"

    Public Function CheckError(ByVal errornum As Integer) As String
        ' This is a 50-character buffer for pp_errorstr to fill with the error text.
        Dim temp As String = LSet("", 50)
        pp_errorstr(errornum, temp)

        ' Check for error before displaying anything
        Select Case errornum
            ' Code 0 falls through and returns Nothing, while code 1 returns an empty string. Only
            ' other codes produce a message.
            Case 0
                'do nothing
            Case 1
                Return "" 'do nothing
            Case Else
                Return _
                     "The Activation Wizard has failed with error code #" & errornum & " -> " & temp & vbCrLf & vbCrLf & _
                     "Please contact support@vendor.example and report this error message."
        End Select

    End Function


#End Region

End Module
