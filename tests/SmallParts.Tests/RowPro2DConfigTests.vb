Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' These tests change Environment.CurrentDirectory for the whole process, so the assembly-wide
''' setting that turns off parallel tests keeps them from clashing.
''' </summary>
Public Class RowPro2DConfigTests
    ''' <summary>
    ''' Runs the config program's Main in the given folder, while the answerer clicks the given
    ''' buttons in order, and returns the dialog texts in the order they were answered.
    ''' </summary>
    Private Shared Function RunConfig(folder As String, ParamArray answers() As String) As List(Of String)
        Dim old = Environment.CurrentDirectory
        Environment.CurrentDirectory = folder
        Try
            Using answerer As New DialogAnswerer(answers)
                ' The type is loaded by name, and throwOnError makes a missing type fail the test
                ' instead of giving Nothing.
                Dim main = Assembly.Load("RowPro2DConfig").GetType("RowPro2DConfig.Main", True)
                main.GetMethod("Main", BindingFlags.Public Or BindingFlags.Static).Invoke(Nothing, Nothing)
                Return answerer.Texts
            End Using
        Finally
            ' The old directory is restored even when Main or an assertion throws.
            Environment.CurrentDirectory = old
        End Try
    End Function

    Private Shared Function NewFolder(withConfig As Boolean) As String
        ' A GUID in "N" format gives each test its own empty folder, so no test sees another
        ' test's file.
        Dim folder = Path.Combine(Path.GetTempPath(), "rp2d" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        If withConfig Then File.WriteAllText(Path.Combine(folder, "RowPro.config"), "<General><Resolution>3</Resolution></General>")
        Return folder
    End Function

    ''' <summary>
    ''' The file a new user has once RowPro has started: the shipped RowPro.config as the program's
    ''' clsConfig writes it back. Yes sets 2D there, and the program's next start reads it.
    ''' </summary>
    <Fact>
    Public Sub YesSetsTheProgramsResolutionTo2D()
        Dim folder = NewFolder(False)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RowPro.config"), Path.Combine(folder, "RowPro.config"))
        EndProgramFolderWithSeparator()
        SetGlobal("dirAppPath", folder & Path.DirectorySeparatorChar)
        ' This is constructed before the program runs, so the copied file is in the form clsConfig
        ' leaves it.
        Dim firstStart As New RowPro.GUI.clsConfig

        Dim texts = RunConfig(folder, "Yes", "OK")

        ' texts(0) is the question answered with Yes, and texts(1) is the message answered with
        ' OK.
        Assert.StartsWith("RowPro Configuration Changed", texts(1))
        Dim nextStart As New RowPro.GUI.clsConfig
        Assert.Equal(RowPro.GUI.clsConfig.ResolutionLevelType.Res2D, nextStart.ResolutionLevel)
        ' The race server is checked to show that the rewrite keeps settings other than the
        ' resolution.
        Assert.Equal("127.0.0.1:8732", nextStart.RaceServer)
    End Sub

    <Fact>
    Public Sub MissingConfigIsReportedAndNothingWritten()
        Dim folder = NewFolder(False)
        Dim texts = RunConfig(folder, "Yes", "OK")
        ' With no file in the folder, the second dialog reports the issue and no file is created.
        Assert.StartsWith("Issue Encountered", texts(1))
        Assert.False(File.Exists(Path.Combine(folder, "RowPro.config")))
    End Sub

    <Fact>
    Public Sub NoChangesNothing()
        Dim folder = NewFolder(True)
        Dim texts = RunConfig(folder, "No")
        ' The only dialog is the question answered with No, and the file keeps its Resolution of
        ' 3.
        Assert.Single(texts)
        Assert.Contains("<Resolution>3</Resolution>", File.ReadAllText(Path.Combine(folder, "RowPro.config")))
    End Sub
End Class
