Imports System.IO
Imports System.Reflection

Public Class RowPro2DConfigTests
    Private Shared Function RunConfig(folder As String, ParamArray answers() As String) As List(Of String)
        Dim old = Environment.CurrentDirectory
        Environment.CurrentDirectory = folder
        Try
            Using answerer As New DialogAnswerer(answers)
                Dim main = Assembly.Load("RowPro2DConfig").GetType("RowPro2DConfig.Main", True)
                main.GetMethod("Main", BindingFlags.Public Or BindingFlags.Static).Invoke(Nothing, Nothing)
                Return answerer.Texts
            End Using
        Finally
            Environment.CurrentDirectory = old
        End Try
    End Function

    Private Shared Function NewFolder(withConfig As Boolean) As String
        Dim folder = Path.Combine(Path.GetTempPath(), "rp2d" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        If withConfig Then File.WriteAllText(Path.Combine(folder, "RowPro.config"), "<General><Resolution>3</Resolution></General>")
        Return folder
    End Function

    <Fact>
    Public Sub YesSetsResolutionTo2D()
        Dim folder = NewFolder(True)
        Dim texts = RunConfig(folder, "Yes", "OK")
        Assert.Contains("<Resolution>7</Resolution>", File.ReadAllText(Path.Combine(folder, "RowPro.config")))
        Assert.StartsWith("RowPro Configuration Changed", texts(1))
    End Sub

    <Fact>
    Public Sub MissingConfigIsReportedAndNothingWritten()
        Dim folder = NewFolder(False)
        Dim texts = RunConfig(folder, "Yes", "OK")
        Assert.StartsWith("Issue Encountered", texts(1))
        Assert.False(File.Exists(Path.Combine(folder, "RowPro.config")))
    End Sub

    <Fact>
    Public Sub NoChangesNothing()
        Dim folder = NewFolder(True)
        Dim texts = RunConfig(folder, "No")
        Assert.Single(texts)
        Assert.Contains("<Resolution>3</Resolution>", File.ReadAllText(Path.Combine(folder, "RowPro.config")))
    End Sub
End Class
