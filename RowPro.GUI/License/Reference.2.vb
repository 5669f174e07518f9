' Defines the XML-serializable records exchanged with a licensing web service and the
' event-argument classes that deliver the results of its asynchronous calls. LicenseKey, Address
' and User are property bags whose public read/write properties each wrap one private field, so
' XmlSerializer can fill them from a response and write them into a request. A User nests an
' Address and a UserProperty by reference. Each completed-event-arguments class receives a raw
' results array together with the exception, cancelled flag and caller state, and its typed
' properties cast fixed slots of that array. Those getters first check for failure or
' cancellation, so a handler should inspect Error and Cancelled before reading them.
Imports RowPro.GUI
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Global.License
    
    ''' <summary>
    ''' LicenseKey holds one license record. The XmlType namespace must match the one the service
    ''' uses, because elements in another namespace are not mapped to this type. Serializable also
    ''' lets its fields pass through .NET runtime serialization.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.licensing-host.example/services/license")>  _
    Public Class LicenseKey
        
        Private licenseNoField As String
        
        Private computerIdField As String
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Issued and Expires are Date value types, so an unset value reads as Date.MinValue rather
        ''' than Nothing, and a missing date cannot be detected with a Nothing check.
        ''' </summary>
        Private issuedField As Date
        
        Private editionField As LicenseEdition
        
        Private versionField As String
        
        ''' <summary>
        ''' Users is an Integer that stays 0 until set. No range is enforced here, so a negative
        ''' count is stored exactly as given.
        ''' </summary>
        Private usersField As Integer
        
        Private expiresField As Date
        
        Private statusField As LicenseStatus
        
        ''' <summary>
        ''' Every property in these classes is a plain get and set over its backing field, with no
        ''' validation, change notification or copying. XmlSerializer uses these public setters to
        ''' fill the object during deserialization.
        ''' </summary>
        Public Property LicenseNo() As String
            Get
                Return Me.licenseNoField
            End Get
            Set
                Me.licenseNoField = value
            End Set
        End Property
        
        Public Property ComputerId() As String
            Get
                Return Me.computerIdField
            End Get
            Set
                Me.computerIdField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property Issued() As Date
            Get
                Return Me.issuedField
            End Get
            Set
                Me.issuedField = value
            End Set
        End Property
        
        Public Property Edition() As LicenseEdition
            Get
                Return Me.editionField
            End Get
            Set
                Me.editionField = value
            End Set
        End Property
        
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        Public Property Users() As Integer
            Get
                Return Me.usersField
            End Get
            Set
                Me.usersField = value
            End Set
        End Property
        
        Public Property Expires() As Date
            Get
                Return Me.expiresField
            End Get
            Set
                Me.expiresField = value
            End Set
        End Property
        
        Public Property Status() As LicenseStatus
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Address is a postal and contact record. Every part, including Zip and Phone, is a String, so
    ''' leading zeros, plus signs and spaces are kept exactly as sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.licensing-host.example/services/license")>  _
    Public Class Address
        
        Private companyField As String
        
        Private street1Field As String
        
        Private street2Field As String
        
        Private suburbField As String
        
        Private cityField As String
        
        Private stateField As String
        
        Private zipField As String
        
        Private countryCodeField As String
        
        Private phoneField As String
        
        Public Property Company() As String
            Get
                Return Me.companyField
            End Get
            Set
                Me.companyField = value
            End Set
        End Property
        
        Public Property Street1() As String
            Get
                Return Me.street1Field
            End Get
            Set
                Me.street1Field = value
            End Set
        End Property
        
        Public Property Street2() As String
            Get
                Return Me.street2Field
            End Get
            Set
                Me.street2Field = value
            End Set
        End Property
        
        Public Property Suburb() As String
            Get
                Return Me.suburbField
            End Get
            Set
                Me.suburbField = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        Public Property Zip() As String
            Get
                Return Me.zipField
            End Get
            Set
                Me.zipField = value
            End Set
        End Property
        
        Public Property CountryCode() As String
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
        
        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' UserProperty has no members, so it serializes as an empty element. Any child elements the
    ''' service sends inside it have no property to land in and are skipped by the serializer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.licensing-host.example/services/license")>  _
    Public Class UserProperty
    End Class
    
    ''' <summary>
    ''' User ties a person's identity and login details to a billing Address and a UserProperty.
    ''' Both nested objects are references that stay Nothing unless they are assigned or present in
    ''' the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.licensing-host.example/services/license")>  _
    Public Class User
        
        Private propertyField As UserProperty
        
        Private firstnameField As String
        
        Private surnameField As String
        
        Private usernameField As String
        
        Private emailAddressField As String
        
        Private billingAddressField As Address
        
        Private passwordField As String
        
        Private idField As Integer
        
        ''' <summary>
        ''' The brackets escape Property, a Visual Basic keyword, so it can serve as the member
        ''' name, which the serializer also uses as the XML element name.
        ''' </summary>
        Public Property [Property]() As UserProperty
            Get
                Return Me.propertyField
            End Get
            Set
                Me.propertyField = value
            End Set
        End Property
        
        Public Property Firstname() As String
            Get
                Return Me.firstnameField
            End Get
            Set
                Me.firstnameField = value
            End Set
        End Property
        
        Public Property Surname() As String
            Get
                Return Me.surnameField
            End Get
            Set
                Me.surnameField = value
            End Set
        End Property
        
        Public Property Username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        Public Property EmailAddress() As String
            Get
                Return Me.emailAddressField
            End Get
            Set
                Me.emailAddressField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The getter returns the stored Address instance itself, so edits made through the
        ''' returned object change this User's billing address.
        ''' </summary>
        Public Property BillingAddress() As Address
            Get
                Return Me.billingAddressField
            End Get
            Set
                Me.billingAddressField = value
            End Set
        End Property
        
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Id is an Integer, so a User whose id was never set or sent carries 0.
        ''' </summary>
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous Activate call to its completion handler. The base
    ''' class keeps the exception, cancelled flag and user state, and this class adds only the
    ''' results array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ActivateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the array passed to the constructor by reference, not as a copy. Slot 0 is read as
        ''' the Result and slot 1 as the License.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to code in this assembly, so handlers receive these arguments
        ''' but cannot build them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Result
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException if the call was
                ' cancelled, and a TargetInvocationException wrapping Error if it failed. Reading
                ' this getter before checking Error and Cancelled can therefore throw.
                Me.RaiseExceptionIfNecessary
                ' CType throws InvalidCastException if slot 0 holds another type. A Nothing in the
                ' slot is returned as Nothing.
                Return CType(Me.results(0),Result)
            End Get
        End Property
        
        Public ReadOnly Property License() As License
            Get
                Me.RaiseExceptionIfNecessary
                ' Reads slot 1, so the array needs at least two elements. With a results array of
                ' length 1, Result works but this getter throws IndexOutOfRangeException.
                Return CType(Me.results(1),License)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Register completion uses the same layout as Activate: slot 0 is the Result and slot 1 the
    ''' License, each guarded by the same failure and cancellation check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegisterCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Result
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Result)
            End Get
        End Property
        
        Public ReadOnly Property License() As License
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),License)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Evaluation activation uses the same two-slot layout again, so a handler written for the
    ''' Activate arguments reads this class the same way.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ActivateEvalCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Result
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Result)
            End Get
        End Property
        
        Public ReadOnly Property License() As License
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),License)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Test completion carries a single Boolean in slot 0 and has no License slot.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' If slot 0 is Nothing, CType to Boolean yields False rather than throwing, so a
                ' missing value cannot be told apart from a genuine False. A boxed Boolean comes
                ' back unchanged.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Deactivate completion also uses the two-slot Result and License layout, with the same guard
    ''' on both getters.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeactivateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Result
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Result)
            End Get
        End Property
        
        Public ReadOnly Property License() As License
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),License)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Licenses completion exposes one array of LicenseKey records in slot 0, instead of a Result
    ''' and License pair.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LicensesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As LicenseKey()
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast returns the same array object stored in slot 0, so changing its
                ' elements changes what later readers of Result see. Nothing in the slot yields
                ' Nothing, not an empty array.
                Return CType(Me.results(0),LicenseKey())
            End Get
        End Property
    End Class
End Namespace
