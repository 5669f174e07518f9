Imports System.Drawing.Imaging

''' <summary>
''' The input pictures the tests make (solid areas, saved as the JPEG files the program reads) and
''' the colour checks on the pictures the program makes.
''' </summary>
Friend Module Pictures

    ''' <summary>A width x height JPEG of background colour with the given rectangles filled.</summary>
    Public Sub WriteJpeg(ByVal file As String, ByVal width As Integer, ByVal height As Integer, ByVal background As Color, ParamArray areas() As Tuple(Of Rectangle, Color))
        Using bmp As New Bitmap(width, height, PixelFormat.Format24bppRgb)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(background)
                For Each a As Tuple(Of Rectangle, Color) In areas
                    Using b As New SolidBrush(a.Item2)
                        g.FillRectangle(b, a.Item1)
                    End Using
                Next
            End Using
            Dim codec As ImageCodecInfo = ImageCodecInfo.GetImageEncoders().First(Function(c) c.FormatID = ImageFormat.Jpeg.Guid)
            Using p As New EncoderParameters(1)
                p.Param(0) = New EncoderParameter(Encoder.Quality, 100L)
                bmp.Save(file, codec, p)
            End Using
        End Using
    End Sub

    Public Function Area(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal c As Color) As Tuple(Of Rectangle, Color)
        Return Tuple.Create(New Rectangle(x, y, w, h), c)
    End Function

    ''' <summary>A picture file read into memory, so that the file is not held open.</summary>
    Public Function ReadPicture(ByVal file As String) As Bitmap
        Using s As New MemoryStream(IO.File.ReadAllBytes(file)), b As New Bitmap(s)
            Return New Bitmap(b)
        End Using
    End Function

    ''' <summary>Passes when each of R, G and B is within tolerance of the expected colour.</summary>
    Public Sub AssertColour(ByVal expected As Color, ByVal actual As Color, Optional ByVal tolerance As Integer = 12, Optional ByVal where As String = "")
        Dim near As Boolean = Math.Abs(CInt(expected.R) - actual.R) <= tolerance AndAlso Math.Abs(CInt(expected.G) - actual.G) <= tolerance AndAlso Math.Abs(CInt(expected.B) - actual.B) <= tolerance
        Assert.True(near, String.Format("{0}: expected {1},{2},{3}, got {4},{5},{6}", where, expected.R, expected.G, expected.B, actual.R, actual.G, actual.B))
    End Sub

End Module
