Imports System.Globalization
Imports System.Resources
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Helper module for Multi Language functionality
''' </summary>
Friend Module MLString
    ''' <summary>
    ''' Must equal the project's root namespace, or no MultiLang resources are found and lookups
    ''' throw.
    ''' </summary>
    Private RootNamespace As String = "YourProject"

    ''' <summary>
    ''' Initialize ResourceManager object which searches for resource
    ''' strings based on current thread's CurrentUICulture value.
    ''' </summary>
    Public ResMgr As New ResourceManager(RootNamespace & ".MultiLang", Assembly.GetExecutingAssembly())

    ''' <summary>
    ''' Explicitly set language by using the appropriate definition 
    ''' (also known as Culture Code, Globalization Code, ...). See 
    ''' 
    '''    http://msdn.microsoft.com/en-us/library/windows/desktop/dd318693.aspx
    ''' 
    ''' for complete list of language / country codes.
    ''' </summary>
    Public Sub ml_UseCulture(ByVal ci As CultureInfo)
        ' Affects only the current thread and does not raise LanguageChanged.
        Thread.CurrentThread.CurrentUICulture = ci
    End Sub

    ''' <summary>
    ''' Lookup specified string resource based on current thread's
    ''' CurrentUICulture.
    ''' </summary>
    Public Function ml_string(ByVal StringID As Integer, _
                              Optional ByVal Text As String = "") As String
        ' Try to look up string ID based upon current culture
        ml_string = ResMgr.GetString("_" & StringID.ToString)
    End Function

    ''' <summary>
    ''' Lookup specified string resource based on current thread's
    ''' CurrentUICulture.
    ''' </summary>
    Public Function ml_resource(ByVal StringID As Integer) As String
        ' Key is an underscore plus the number, e.g. 42 looks up "_42"; a missing key yields
        ' Nothing.
        ml_resource = ResMgr.GetString("_" & StringID.ToString)
    End Function

End Module
