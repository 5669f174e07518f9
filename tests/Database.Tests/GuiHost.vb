Imports System.Reflection
Imports System.Windows.Forms
Imports RowPro.GUI

''' <summary>
''' The program's globals (modInit) as its start sets them, over a fresh copy of the blank
''' database in the test's folder, and reflection helpers to reach the forms' controls.
''' </summary>
Friend Module GuiHost
    Private ready As Boolean

    Public Sub Fresh()
        If Not ready Then
            ' The program's folder ends with a separator when it runs; the GUI appends file names to it.
            Dim appBase As String = AppDomain.CurrentDomain.BaseDirectory
            If Not appBase.EndsWith(Path.DirectorySeparatorChar) Then
                Dim setup As AppDomainSetup = CType(GetType(AppDomain).GetProperty("SetupInformationNoCopy", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(AppDomain.CurrentDomain, Nothing), AppDomainSetup)
                setup.ApplicationBase = appBase & Path.DirectorySeparatorChar
            End If
            ready = True
        End If
        Dim db As clsDatabase = GuiHost.Db()
        File.Delete(db.GetFullDBPath & "Rowing.mdb")
        db.GetFullDBName()
        If Globals("Config") Is Nothing Then SetGlobal("Config", New clsConfig)
        If Globals("clsUser") Is Nothing Then SetGlobal("clsUser", New User) Else CurrentUser().LogOutCurrentUser()
        SetGlobal("clsRowingLogFilter", New RowingLogFilter)
        ' The start sequence's display mediator, which stops and restarts ergometer discovery.
        SetGlobal("frmDisplayMediator", Rowpro.Realtime.Interop.DisplayMediatorM.Instance())
    End Sub

    Public Function Db() As clsDatabase
        Return CType(Globals("db"), clsDatabase)
    End Function

    Public Function CurrentUser() As User
        Return CType(Globals("clsUser"), User)
    End Function

    Public Function Globals(ByVal name As String) As Object
        Return GlobalField(name).GetValue(Nothing)
    End Function

    Public Sub SetGlobal(ByVal name As String, ByVal value As Object)
        ' A WithEvents global is a property over its field.
        Dim p As PropertyInfo = GetType(frmMain).Assembly.GetType("RowPro.GUI.modGlobal").GetProperty(name, BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
        If p IsNot Nothing Then p.SetValue(Nothing, value, Nothing) Else GlobalField(name).SetValue(Nothing, value)
    End Sub

    Private Function GlobalField(ByVal name As String) As FieldInfo
        For Each moduleName As String In {"RowPro.GUI.modInit", "RowPro.GUI.modGlobal"}
            Dim f As FieldInfo = GetType(frmMain).Assembly.GetType(moduleName).GetField(name, BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
            If f IsNot Nothing Then Return f
        Next
        Throw New MissingFieldException(name)
    End Function

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>A control or field of a form by its name.</summary>
    Public Function Field(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim p As PropertyInfo = owner.GetType().GetProperty(name, Flags)
        If p IsNot Nothing Then Return CType(p.GetValue(owner, Nothing), T)
        ' Private fields of a base class are found on that class.
        Dim declaring As Type = owner.GetType()
        Do Until declaring.GetField(name, Flags) IsNot Nothing
            declaring = declaring.BaseType
        Loop
        Return CType(declaring.GetField(name, Flags).GetValue(owner), T)
    End Function

    Public Sub SetField(ByVal owner As Object, ByVal name As String, ByVal value As Object)
        owner.GetType().GetField(name, Flags).SetValue(owner, value)
    End Sub

    ''' <summary>Runs a method of a form (a click handler, a private step) by its name.</summary>
    Public Function Invoke(ByVal owner As Object, ByVal name As String, ParamArray args() As Object) As Object
        For Each m As MethodInfo In owner.GetType().GetMethods(Flags)
            If m.Name = name AndAlso m.GetParameters().Length = args.Length Then Return m.Invoke(owner, args)
        Next
        Throw New MissingMethodException(owner.GetType().Name, name)
    End Function

    Public Sub Click(ByVal owner As Object, ByVal button As String)
        Field(Of Button)(owner, button).PerformClick()
    End Sub
End Module
