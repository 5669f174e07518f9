Imports System.Reflection
Imports System.Windows.Forms
Imports RowPro.GUI

''' <summary>
''' The program's globals (modInit) as its start sets them, over an app folder of the test's own
''' under the temp folder: a copy of the blank database that the build makes and empty Media
''' folders. A user is made and signed in through the new-user form. Reflection reaches the
''' globals and the forms' controls; the folder is deleted when the test ends.
''' </summary>
Friend Class TestApp
    Implements IDisposable

    Public ReadOnly Folder As String

    ''' <summary>
    ''' The program's folder ends with a separator when it runs (the GUI appends file names to it);
    ''' under the test runner it does not.
    ''' </summary>
    Shared Sub New()
        Dim appBase As String = AppDomain.CurrentDomain.BaseDirectory
        If Not appBase.EndsWith(Path.DirectorySeparatorChar) Then
            Dim setup As AppDomainSetup = CType(GetType(AppDomain).GetProperty("SetupInformationNoCopy", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(AppDomain.CurrentDomain, Nothing), AppDomainSetup)
            setup.ApplicationBase = appBase & Path.DirectorySeparatorChar
        End If
    End Sub

    Public Sub New()
        Folder = Path.Combine(Path.GetTempPath(), "rp-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        For Each d As String In {"Backups", "Media/masks", "Media/hires", "Media/oar emblems"}
            Directory.CreateDirectory(Folder & d)
        Next
        File.Copy(AppDomain.CurrentDomain.BaseDirectory & "Backups/Blank.rpb", Folder & "Backups/Blank.rpb")
        SetGlobal("db", New RowPro.Database.clsDatabase(Folder, "", False))
        SetGlobal("dirMedia", Folder & "Media")
        SetGlobal("Config", New clsConfig)
        SetGlobal("clsRowingLogFilter", New RowingLogFilter)
        SetGlobal("clsUser", New User)
        SetGlobal("clsSession", New clsSessionA)
        ' The start's forms, made on this test's thread: a form's messages go to the thread that made it.
        SetGlobal("frmLoading", New frmLoading)
        SetGlobal("ReportViewer", New frmReportViewer)
    End Sub

    Public ReadOnly Property CurrentUser() As User
        Get
            Return CType(GetGlobal("clsUser"), User)
        End Get
    End Property

    Public ReadOnly Property Db() As RowPro.Database.clsDatabase
        Get
            Return CType(GetGlobal("db"), RowPro.Database.clsDatabase)
        End Get
    End Property

    ''' <summary>A new RowPro user, made the current one as the new-user form does.</summary>
    Public Function NewUser(ByVal firstNames As String, ByVal surname As String) As User
        Using frm As New frmNewUser
            frm.Show()
            Field(Of RadioButton)(frm, "rdbNewRowProUser").Checked = True
            Field(Of TextBox)(frm, "txtFirstNames").Text = firstNames
            Field(Of TextBox)(frm, "txtSurname").Text = surname
            frm.CreateUser()
        End Using
        Return CurrentUser
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        CType(GetGlobal("frmLoading"), Form).Dispose()
        CType(GetGlobal("ReportViewer"), Form).Dispose()
        Try
            Directory.Delete(Folder, True)
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Function GetGlobal(ByVal name As String) As Object
        Return GlobalField(name).GetValue(Nothing)
    End Function

    Public Shared Sub SetGlobal(ByVal name As String, ByVal value As Object)
        GlobalField(name).SetValue(Nothing, value)
    End Sub

    Private Shared Function GlobalField(ByVal name As String) As FieldInfo
        For Each moduleName As String In {"RowPro.GUI.modInit", "RowPro.GUI.modGlobal"}
            Dim f As FieldInfo = GetType(frmMain).Assembly.GetType(moduleName).GetField(name, BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
            If f IsNot Nothing Then Return f
        Next
        Throw New MissingFieldException(name)
    End Function

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>A control or field of a form by its name.</summary>
    Public Shared Function Field(Of T)(ByVal owner As Object, ByVal name As String) As T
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
    Public Shared Function Invoke(ByVal owner As Object, ByVal name As String, ParamArray args() As Object) As Object
        For Each m As MethodInfo In owner.GetType().GetMethods(Flags)
            If m.Name = name AndAlso m.GetParameters().Length = args.Length Then Return m.Invoke(owner, args)
        Next
        Throw New MissingMethodException(owner.GetType().Name, name)
    End Function

    ''' <summary>
    ''' Runs open, which shows a form of type T modally; once that form is up, look is run on it
    ''' and the form is closed, so that open returns.
    ''' </summary>
    Public Shared Sub WhileShown(Of T As Form)(ByVal open As Action, ByVal look As Action(Of T))
        Dim shown As Boolean = False
        Dim failure As Exception = Nothing
        Dim ticker As New Timer With {.Interval = 50}
        Dim started As DateTime = Now
        AddHandler ticker.Tick,
            Sub()
                Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Modal AndAlso x.Visible)
                If f Is Nothing Then
                    ' Something else is in the way (an error message): close it and say what it was.
                    If (Now - started).TotalSeconds > 30 Then
                        ticker.Stop()
                        Dim others As List(Of Form) = Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                        failure = New TimeoutException("Instead: " & String.Join(" / ", others.Select(Function(x) x.Text & ": " & String.Join(" ", x.Controls.Cast(Of Control).Select(Function(c) c.Text)))))
                        others.ForEach(Sub(x) x.Close())
                    End If
                    Return
                End If
                ' A form's Load may pump messages (DoEvents); wait until it has finished.
                If New Diagnostics.StackTrace().GetFrames().Any(Function(fr) fr.GetMethod().Name = "OnLoad") Then Return
                ticker.Stop()
                shown = True
                Try
                    look(f)
                Catch ex As Exception
                    failure = ex
                End Try
                If f.DialogResult = DialogResult.None Then f.Close()
            End Sub
        ticker.Start()
        Try
            open()
        Finally
            ticker.Stop()
            ticker.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception(GetType(T).Name & ": " & failure.Message, failure)
        Assert.True(shown, GetType(T).Name & " was not shown")
    End Sub

End Class
