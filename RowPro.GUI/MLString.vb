' Looks up localized strings by integer ID in a resource set named after the executing assembly,
' with spaces turned into underscores and ".MultiLang" appended. Each key is "_" plus the ID, so
' 1104 reads "_1104"; ml_string falls back to the given text when the key is absent.
Imports System.Reflection
Imports System.Resources

Friend Module MLString


    Public ResMgr As New ResourceManager(ml_resource_name(), Assembly.GetExecutingAssembly())
    Private Function ml_resource_name() As String
        Dim ResAssembly As Assembly
        ResAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim assemblyName As String = ResAssembly.GetName().Name
        Dim ResourceName As String = assemblyName.Replace(" "c, "_"c)
        Return ResourceName & ".MultiLang"
    End Function

    Public Function ml_string(ByVal StringID As Integer, Optional ByVal Text As String = "") As String
        If IsNothing(ResMgr.GetString("_" & StringID.ToString())) Then
            Return Text
        Else
            Return ResMgr.GetString("_" & StringID.ToString())
        End If
    End Function

    Public Function ml_resource(ByVal StringID As Integer) As String
        ' Unlike ml_string, there is no fallback here, so a missing key returns Nothing.
        Return ResMgr.GetString("_" & StringID.ToString())
    End Function


End Module
