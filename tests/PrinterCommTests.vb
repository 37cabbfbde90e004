Imports RenleTro.Communications

<Collection("App")>
Public Class PrinterCommTests
    Private ReadOnly Fixture As AppFixture

    Public Sub New(Fixture As AppFixture)
        Me.Fixture = Fixture
    End Sub

    ''' <summary>A link for ZebraComm whose device answers each write with the next scripted bytes.</summary>
    Private Class ScriptedLink
        Inherits ByteStreamIO
        ''' <summary>
        ''' Each write to the link takes the next queued answer and delivers it as received data. A
        ''' write made while the queue is empty gets no answer.
        ''' </summary>
        Public ReadOnly Answers As New Queue(Of String)
        ''' <summary>
        ''' Open is the only connection state. Connect and Disconnect just set or clear it.
        ''' </summary>
        Private Open As Boolean

        Public Overrides ReadOnly Property IsConnected As Boolean
            Get
                Return Open
            End Get
        End Property
        Public Overrides Function Connect() As Boolean
            Open = True
            Return True
        End Function
        Public Overrides Sub Disconnect()
            Open = False
        End Sub
        Public Overrides Sub Write(Data() As Byte)
            If Answers.Count > 0 Then Push(Answers.Dequeue())
        End Sub
        Public Sub Push(Text As String)
            ' Each character becomes one byte, its code point. CByte throws OverflowException
            ' above U+00FF, so scripted text must stay within Latin-1.
            Dim Bytes As Byte() = Text.Select(Function(c) CByte(AscW(c))).ToArray()
            ' OnDataRx hands the bytes to ZebraComm as if the device had sent them.
            OnDataRx(Bytes, Bytes.Length)
        End Sub
    End Class

    <Fact>
    Public Sub PublicCalls_GetTheirAnswersFromThePrinter()
        Dim Comm As New ZebraComm()
        Assert.True(Comm.ConnectEthernet("127.0.0.1", Fixture.Printer.Port))
        Try
            Dim HostId As String = Nothing, Status As String = Nothing
            Assert.True(Comm.GetHostId(HostId))
            Assert.NotEmpty(HostId)
            Assert.True(Comm.GetHostStatus(Status))
            ' The host status reply is expected to hold three non-empty lines separated by CRLF.
            Assert.Equal(3, Status.Split({vbCrLf}, StringSplitOptions.None).Count(Function(l) l.Length > 0))
            Assert.NotEmpty(Comm.GetDeviceUniqueId())
            Assert.True(Comm.RFIDLogEnable())
            ' The configuration text must include the host ID read earlier.
            Assert.Contains(HostId, Comm.GetConfig())
        Finally
            Comm.Disconnect()
        End Try
    End Sub

    <Fact>
    Public Sub Replies_FramedBySTXAndETX_OrByESCAndEOTWhileJsonIsAwaited()
        Dim STX As Char = Chr(2), ETX As Char = Chr(3), ESC As Char = Chr(27), EOT As Char = Chr(4)
        Dim Link As New ScriptedLink()
        ' This answer is queued before Connect, so the first write ZebraComm makes is answered
        ' with an STX/ETX frame.
        Link.Answers.Enqueue(STX & "PRINTER-1" & ETX)
        Dim Comm As New ZebraComm()
        Comm.Connect(Link)
        Assert.True(Comm.IsConnected)

        ' Bytes before the first STX are dropped, and a new STX ends the open frame. CRLF inside a
        ' frame is kept, and when no frame arrives within 100 ms the result is Nothing.
        Link.Push("noise" & STX & "first" & STX & "second" & vbCrLf & "line" & ETX)
        Assert.Equal("first", Comm.GetReply(100))
        Assert.Equal("second" & vbCrLf & "line", Comm.GetReply(100))
        Assert.Null(Comm.GetReply(100))
        ' An ESC EOT pair that arrives while no JSON is awaited is skipped, and the frame after it
        ' still comes through.
        Link.Push(ESC & EOT & STX & "third" & ETX)
        Assert.Equal("third", Comm.GetReply(100))

        Link.Answers.Enqueue(ESC & "{""rfid.log.enabled"":""T""}" & EOT & STX & "next" & ETX)
        ' While SendJSONSGD waits, the ESC…EOT block is returned with both markers. The STX frame
        ' that follows stays queued for GetReply.
        Assert.Equal(ESC & "{""rfid.log.enabled"":""T""}" & EOT, Comm.SendJSONSGD("{""rfid.log.enabled"":null}"))
        Assert.Equal("next", Comm.GetReply(100))
        Link.Answers.Enqueue(vbLf & ESC & "{}" & EOT & EOT & STX & "last" & ETX)
        ' A line feed before ESC and a second EOT after the JSON are both left out of the JSON
        ' reply.
        Assert.Equal(ESC & "{}" & EOT, Comm.SendJSONSGD("{}"))
        Assert.Equal("last", Comm.GetReply(100))
    End Sub

End Class
