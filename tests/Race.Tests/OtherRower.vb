Imports System.IO
Imports System.Net.Sockets
Imports System.Xml
Imports System.Xml.Serialization
Imports com_solvonixwww

''' <summary>
''' A second rower's computer in the tests: it speaks the race server stand-in's line format
''' (stubs/Race/RaceLine.cs) itself and keeps every line it is sent.
''' </summary>
Friend Class OtherRower
    Implements IDisposable

    ''' <summary>
    ''' The socket to the race server; Dispose closes it, and closing it is what ends the reader
    ''' thread started in the constructor.
    ''' </summary>
    Private ReadOnly tcp As TcpClient
    Private ReadOnly writer As StreamWriter
    ''' <summary>
    ''' Filled by the reader thread, one tab-split array per received line; WaitFor takes from it,
    ''' so lines are matched in the order they arrived.
    ''' </summary>
    Private ReadOnly lines As New Concurrent.BlockingCollection(Of String())
    ''' <summary>
    ''' Every line WaitFor has taken is appended here, whether it matched or was skipped.
    ''' </summary>
    Private ReadOnly seen As New List(Of String())

    Public Sub New(ByVal port As Integer, ByVal userID As Integer, ByVal name As String)
        tcp = New TcpClient("127.0.0.1", port)
        ' AutoFlush sends each Send at once without an explicit flush, and NewLine = vbLf ends
        ' every line with a single line feed.
        writer = New StreamWriter(tcp.GetStream()) With {.AutoFlush = True, .NewLine = vbLf}
        Dim reader As New StreamReader(tcp.GetStream())
        ' Reads until the server closes the stream, where ReadLine returns Nothing; IOException or
        ' ObjectDisposedException from the socket closing in Dispose also ends the loop quietly.
        ' IsBackground keeps the thread from holding the test process open.
        Dim t As New Threading.Thread(Sub()
                                          Try
                                              Dim line As String = reader.ReadLine()
                                              Do While line IsNot Nothing
                                                  lines.Add(line.Split(ControlChars.Tab))
                                                  line = reader.ReadLine()
                                              Loop
                                          Catch ex As IOException
                                          Catch ex As ObjectDisposedException
                                          End Try
                                      End Sub) With {.IsBackground = True}
        ' The reader runs before REGISTER goes out, so the REGISTERED answer is queued for
        ' WaitFor; the constructor returns only once the server has registered this rower.
        t.Start()
        Send("REGISTER", 0, userID, name)
        WaitFor("REGISTERED")
    End Sub

    Public Sub Send(ParamArray fields() As Object)
        ' Each field is converted with the invariant culture, so 240.5 is sent as "240.5" in any
        ' locale, then the fields are joined with tabs, the reverse of the reader's split;
        ' Send("RACE.FINISH", 140000, 500) writes "RACE.FINISH", tab, "140000", tab, "500".
        writer.WriteLine(String.Join(ControlChars.Tab, fields.Select(Function(f) Convert.ToString(f, Globalization.CultureInfo.InvariantCulture))))
    End Sub

    ''' <summary>The next line with this verb (and these first fields), skipping the others.</summary>
    Public Function WaitFor(ByVal verb As String, ParamArray fields() As String) As String()
        ' Each TryTake waits up to 20000 ms for the next line; if none comes, the TimeoutException
        ' names the verb and fields being waited for.
        Dim line As String() = Nothing
        ' Lines that do not match are dropped. A line matches when its first field is the verb and
        ' each given field equals the one after it in order, so WaitFor("QUICKSESSION", "0") needs
        ' line(1) = "0".
        Do
            If Not lines.TryTake(line, 20000) Then Throw New TimeoutException("No " & verb & " " & String.Join(" ", fields))
            seen.Add(line)
        Loop Until line(0) = verb AndAlso fields.Select(Function(f, i) line(i + 1) = f).All(Function(b) b)
        Return line
    End Function

    ''' <summary>Enters a boat of this rower in a session; its lane.</summary>
    Public Function EnterBoat(ByVal sessionID As Integer, ByVal name As String) As Integer
        ' One boat with a single rower, serialized as a one-element InternetBoat array, so
        ' XmlSerializer writes ArrayOfInternetBoat as the root.
        Dim boat As New InternetBoat With {.rowers = {New InternetRower With {.Name = name, .RowerVisual = New RowerVisual With {.oarEmblem = "GB"}}}}
        Dim text As New StringWriter()
        ' OmitXmlDeclaration leaves only the element, so the XML travels as one tab-separated
        ' field of the ENTER line.
        Using xml As XmlWriter = XmlWriter.Create(text, New XmlWriterSettings With {.OmitXmlDeclaration = True})
            Dim serializer As New XmlSerializer(GetType(InternetBoat()))
            serializer.Serialize(xml, New InternetBoat() {boat})
        End Using
        Send("ENTER", sessionID, text.ToString())
        ' BOATSENTERED's second field must be "0" for the entry to count, and its fourth field is
        ' read as the lane number.
        Dim answer As String() = WaitFor("BOATSENTERED")
        Assert.Equal("0", answer(1))
        Return CInt(answer(3))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing makes the reader thread's ReadLine fail or return Nothing, which ends that
        ' thread.
        tcp.Close()
    End Sub
End Class
