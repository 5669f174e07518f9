Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms
Imports RowPro.GUI

''' <summary>
''' How the GUI's tests reach the program: its folder as it sees it, its globals (modInit,
''' modGlobal), the controls and private steps of its forms by name, a new user, and a free port
''' for a stand-in server. Linked into each GUI test project.
''' </summary>
Friend Module ProgramGlobals

    ''' <summary>
    ''' The program's folder ends with a separator when it runs, and the GUI appends file names to
    ''' it; under the test runner it does not.
    ''' </summary>
    Public Sub EndProgramFolderWithSeparator()
        Dim appBase As String = AppDomain.CurrentDomain.BaseDirectory
        If appBase.EndsWith(Path.DirectorySeparatorChar) Then Return
        Dim setup As AppDomainSetup = CType(GetType(AppDomain).GetProperty("SetupInformationNoCopy", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(AppDomain.CurrentDomain, Nothing), AppDomainSetup)
        setup.ApplicationBase = appBase & Path.DirectorySeparatorChar
    End Sub

    ''' <summary>A global of the program's modules; a WithEvents global is a property.</summary>
    Public Function Globals(ByVal name As String) As Object
        Dim m As MemberInfo = GlobalMember(name)
        Return If(TypeOf m Is PropertyInfo, CType(m, PropertyInfo).GetValue(Nothing, Nothing), CType(m, FieldInfo).GetValue(Nothing))
    End Function

    Public Sub SetGlobal(ByVal name As String, ByVal value As Object)
        Dim m As MemberInfo = GlobalMember(name)
        If TypeOf m Is PropertyInfo Then CType(m, PropertyInfo).SetValue(Nothing, value, Nothing) Else CType(m, FieldInfo).SetValue(Nothing, value)
    End Sub

    Private Function GlobalMember(ByVal name As String) As MemberInfo
        For Each moduleName As String In {"RowPro.GUI.modInit", "RowPro.GUI.modGlobal"}
            Dim m As MemberInfo = GetType(frmMain).Assembly.GetType(moduleName).GetMember(name, MemberTypes.Field Or MemberTypes.Property, BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).FirstOrDefault()
            If m IsNot Nothing Then Return m
        Next
        Throw New MissingMemberException(name)
    End Function

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>A control or field of a form or object by its name, also one a base class declares.</summary>
    Public Function Field(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim type As Type = owner.GetType()
        Do
            Dim p As PropertyInfo = type.GetProperty(name, Flags Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return CType(p.GetValue(owner, Nothing), T)
            Dim f As FieldInfo = type.GetField(name, Flags Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return CType(f.GetValue(owner), T)
            type = type.BaseType
        Loop While type IsNot Nothing
        Throw New MissingMemberException(owner.GetType().Name, name)
    End Function

    ''' <summary>Runs a method of an object (a handler, a private step) by its name.</summary>
    Public Function Invoke(ByVal owner As Object, ByVal name As String, ParamArray args() As Object) As Object
        For Each m As MethodInfo In owner.GetType().GetMethods(Flags)
            If m.Name = name AndAlso m.GetParameters().Length = args.Length Then Return m.Invoke(owner, args)
        Next
        Throw New MissingMethodException(owner.GetType().Name, name)
    End Function

    Public Sub Click(ByVal owner As Object, ByVal button As String)
        Field(Of Button)(owner, button).PerformClick()
    End Sub

    ''' <summary>A new RowPro user, made as the new-user form makes one; it becomes the current user.</summary>
    Public Function NewUser(ByVal firstNames As String, ByVal surname As String) As RowPro.GUI.User
        Using frm As New frmNewUser
            frm.Show()
            Field(Of RadioButton)(frm, "rdbNewRowProUser").Checked = True
            Field(Of TextBox)(frm, "txtFirstNames").Text = firstNames
            Field(Of TextBox)(frm, "txtSurname").Text = surname
            frm.CreateUser()
        End Using
        Return CType(Globals("clsUser"), RowPro.GUI.User)
    End Function

    ''' <summary>A free port of this machine, for a stand-in server.</summary>
    Public Function FreePort() As Integer
        Dim l As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, System.Net.IPEndPoint).Port
        l.Stop()
        Return port
    End Function

End Module
