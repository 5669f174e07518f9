' Licence pieces that RowProLicense.vb names and no file of the first commit holds: the trigger
' codes that the product-key decoder hands back (no decoder is here: Eldator's key codec fails,
' so no key ever reaches them) and the two-field date read.

Partial Public Class RowProLicense

    ''' <summary>What a decoded product key tells ActivateLicense to do.</summary>
    Public Enum TriggerCode
        ACTIVATE_AND_SET_X_USERS = 1
        EVALUATE_AND_SET_X_USERS
        SET_TRAINING_PLAN_RUNS_TO_X
        SET_X_USERS
        DEACTIVATE_LICENSE
        RESET_LICENSE
    End Enum

End Class

Partial Module LicenseInfo

    ''' <summary>
    ''' Reads the date in Field and, unless TimeField is 0, adds the time of day held in TimeField.
    ''' A date that was never set (stored as 0/0/0) reads as Date.MinValue.
    ''' </summary>
    Public Function GetLFDate(ByVal Field As DateField, ByVal TimeField As DateField) As Date
        Dim nMonth, nDay, nYear As Integer
        Dim nHour, nMinute, nSecond As Integer
        CheckAlias()
        pp_getvardate(lfhandle, Field, nMonth, nDay, nYear)
        If nYear = 0 Then Return Date.MinValue
        GetLFDate = New Date(nYear, nMonth, nDay)
        If TimeField <> 0 Then
            pp_getvardate(lfhandle, TimeField, nHour, nMinute, nSecond)
            GetLFDate = GetLFDate.Add(New TimeSpan(nHour, nMinute, nSecond))
        End If
    End Function

End Module
