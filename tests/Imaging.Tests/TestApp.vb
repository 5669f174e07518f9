Imports System.Reflection
Imports System.Windows.Forms
Imports RowPro.GUI

''' <summary>
''' The program's globals (modInit) as its start sets them, over an app folder of the test's own
''' under the temp folder: a copy of the blank database that the build makes and empty Media
''' folders (ProgramGlobals reaches the globals and the forms' controls and makes a user); the
''' folder is deleted when the test ends.
''' </summary>
Friend Class TestApp
    Implements IDisposable

    Public ReadOnly Folder As String

    ''' <summary>The settings file beside the program as the build puts it there: each test starts from it.</summary>
    Private Shared ReadOnly Settings As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RowPro.config"))

    Shared Sub New()
        EndProgramFolderWithSeparator()
    End Sub

    Public Sub New()
        Folder = Path.Combine(Path.GetTempPath(), "rp-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        For Each d As String In {"Backups", "Media/masks", "Media/hires", "Media/oar emblems"}
            Directory.CreateDirectory(Folder & d)
        Next
        File.Copy(AppDomain.CurrentDomain.BaseDirectory & "Backups/Blank.rpb", Folder & "Backups/Blank.rpb")
        SetGlobal("db", New RowPro.Database.clsDatabase(Folder, "", False))
        SetGlobal("dirMedia", Folder & "Media")
        File.WriteAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RowPro.config"), Settings)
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
            Return CType(Globals("clsUser"), User)
        End Get
    End Property

    Public ReadOnly Property Db() As RowPro.Database.clsDatabase
        Get
            Return CType(Globals("db"), RowPro.Database.clsDatabase)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        CType(Globals("frmLoading"), Form).Dispose()
        CType(Globals("ReportViewer"), Form).Dispose()
        Try
            Directory.Delete(Folder, True)
        Catch ex As Exception
        End Try
    End Sub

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
