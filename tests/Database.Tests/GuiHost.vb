Imports System.Reflection
Imports System.Windows.Forms
Imports RowPro.GUI

''' <summary>
''' The program's globals (modInit) as its start sets them, over a fresh copy of the blank
''' database in the test's folder (ProgramGlobals reaches the globals and the forms' controls).
''' </summary>
Friend Module GuiHost
    Private ready As Boolean

    Public Sub Fresh()
        If Not ready Then
            EndProgramFolderWithSeparator()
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

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Public Sub SetField(ByVal owner As Object, ByVal name As String, ByVal value As Object)
        owner.GetType().GetField(name, Flags).SetValue(owner, value)
    End Sub
End Module
