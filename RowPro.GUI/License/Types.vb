' Types of the licence web service that its proxy (Reference.vb, Reference.2.vb) names and that
' no file of the first commit holds. Result travels as the return value of the service's
' operations, in the namespace of Reference.vb; LicenseEdition and LicenseStatus are members of
' LicenseKey, in the namespace of Reference.2.vb.
Namespace Global.License

    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.solvonix.com/services/license")> _
    Public Enum Result
        SUCCESS
        REGISTRATION_REQUIRED
        INVALID_CODE
        INVALID_LOGIN
        INVALID_KEY_VERSION
        KEY_EXPIRED
        KEY_IN_USE
        NO_LICENSE
        FATAL_ERROR
    End Enum

    ''' <summary>The editions RowProLicense.Edition knows, with its numbers.</summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.licensing-host.example/services/license")> _
    Public Enum LicenseEdition
        HomeEdition = 1
        SchoolEdition = 2
        ExpiringHomeEdition = 3
        GymEdition = 4
    End Enum

    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.licensing-host.example/services/license")> _
    Public Enum LicenseStatus
        Activated
        Deactivated
    End Enum

    Public Delegate Sub ActivateCompletedEventHandler(ByVal sender As Object, ByVal e As ActivateCompletedEventArgs)

    Public Delegate Sub RegisterCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterCompletedEventArgs)

    Public Delegate Sub ActivateEvalCompletedEventHandler(ByVal sender As Object, ByVal e As ActivateEvalCompletedEventArgs)

    Public Delegate Sub TestCompletedEventHandler(ByVal sender As Object, ByVal e As TestCompletedEventArgs)

    Public Delegate Sub DeactivateCompletedEventHandler(ByVal sender As Object, ByVal e As DeactivateCompletedEventArgs)

    Public Delegate Sub LicensesCompletedEventHandler(ByVal sender As Object, ByVal e As LicensesCompletedEventArgs)

End Namespace
