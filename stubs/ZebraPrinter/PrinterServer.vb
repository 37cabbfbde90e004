' Stand-in for the Zebra RFID printer, written for this project. It speaks just enough of the
' printer's TCP protocol for ZebraComm: ESC HE (host id), ESC $+ (three status lines), !JSON SGD
' requests, ^XA..^XZ labels (answering the ^RFW data) and an empty line (configuration).
' Every answer is STX + text + ETX. It listens on 127.0.0.1 only.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class PrinterServer
    Friend Const STX As Char = ChrW(2), ETX As Char = ChrW(3), ESC As Char = ChrW(27)
    Friend Shared ReadOnly Wire As Encoding = Encoding.GetEncoding("iso-8859-1")

    Private ReadOnly requestedPort As Integer
    Private ReadOnly outputFile As String
    Private ReadOnly clients As New List(Of TcpClient)
    Private ReadOnly stateLock As New Object
    Private listener As TcpListener
    Private boundPort As Integer
    Private stopping As Boolean
    Private labelCount As Integer
    Private rfidLogEnabled As String = """F"""
    Private hostIdText As String
    Private uniqueIdText As String

    Public Sub New(port As Integer, outputFile As String)
        requestedPort = port
        Me.outputFile = outputFile
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return If(listener Is Nothing, requestedPort, boundPort)
        End Get
    End Property

    Public ReadOnly Property LabelsPrinted As Integer
        Get
            Return Thread.VolatileRead(labelCount)
        End Get
    End Property

    Public Sub Start()
        listener = New TcpListener(IPAddress.Loopback, requestedPort)
        listener.Start()
        boundPort = CType(listener.LocalEndpoint, IPEndPoint).Port
        ' The host ID is built from this computer's name and the bound port rather than reported
        ' by a real printer, so it stays the same for a run and differs between ports.
        hostIdText = "ZEBRA-STANDIN-" & Environment.MachineName.ToUpperInvariant() & "-" & boundPort
        ' FNV-1a of the host id: the same for the whole process, different per port.
        Dim hash As UInteger = 2166136261UI
        For Each ch In hostIdText
            hash = CUInt(((hash Xor CUInt(AscW(ch) And &HFF)) * 16777619UL) And &HFFFFFFFFUL)
        Next
        uniqueIdText = "ZSI" & hash.ToString("X8") & boundPort.ToString("D5")
        Dim t As New Thread(AddressOf AcceptLoop) With {.IsBackground = True, .Name = "ZebraAccept"}
        t.Start()
    End Sub

    Public Sub [Stop]()
        stopping = True
        If listener IsNot Nothing Then listener.Stop()
        Dim open As TcpClient()
        SyncLock clients
            open = clients.ToArray()
            clients.Clear()
        End SyncLock
        For Each c In open
            CloseClient(c)
        Next
        Log("stopped; {0} client(s) dropped", open.Length)
    End Sub

    Private Shared Sub CloseClient(c As TcpClient)
        Try : c.Client.Shutdown(SocketShutdown.Both) : Catch : End Try
        Try : c.Close() : Catch : End Try
    End Sub

    Private Sub AcceptLoop()
        Do While Not stopping
            Dim client As TcpClient
            Try
                client = listener.AcceptTcpClient()
            Catch ex As Exception
                If Not stopping Then Log("accept failed: {0}", ex.Message)
                Exit Do
            End Try
            SyncLock clients
                If stopping Then CloseClient(client) : Exit Do
                clients.Add(client)
            End SyncLock
            Log("client connected from {0}", client.Client.RemoteEndPoint)
            Dim t As New Thread(AddressOf ServeClient) With {.IsBackground = True, .Name = "ZebraClient"}
            t.Start(client)
        Loop
    End Sub

    Private Sub ServeClient(state As Object)
        Dim client = DirectCast(state, TcpClient)
        Try
            Dim stream = client.GetStream()
            Dim session As New ClientSession(Me, stream)
            Dim buffer(4095) As Byte
            Do
                Dim n = stream.Read(buffer, 0, buffer.Length)
                If n <= 0 Then Exit Do
                For i = 0 To n - 1
                    session.Feed(ChrW(buffer(i)))
                Next
            Loop
        Catch ex As Exception
            If Not stopping Then Log("client error: {0}", ex.Message)
        Finally
            SyncLock clients
                clients.Remove(client)
            End SyncLock
            CloseClient(client)
            Log("client disconnected")
        End Try
    End Sub

    ' ---- Commands; each one is called by ClientSession once the request is complete. ----

    Friend Sub HostId(s As ClientSession)
        Log("request ESC HE")
        s.Send(hostIdText)
    End Sub

    Friend Sub HostStatus(s As ClientSession)
        Log("request ESC $+")
        SyncLock stateLock
            s.Send("STATUS=" & If(stopping, "STOPPING", "READY") & ",HOST=" & hostIdText,
                   "LABELS PRINTED=" & labelCount,
                   "RFID LOG ENABLED=" & rfidLogEnabled)
        End SyncLock
    End Sub

    Friend Sub Config(s As ClientSession)
        Log("request <empty line>")
        SyncLock stateLock
            s.Send(String.Join(vbCrLf, {"HOST ID: " & hostIdText, "UNIQUE ID: " & uniqueIdText,
                                        "LABELS PRINTED: " & labelCount, "RFID LOG ENABLED: " & rfidLogEnabled}))
        End SyncLock
    End Sub

    Friend Sub JsonSgd(json As String, s As ClientSession)
        Log("request !JSON{0}", json)
        Dim request As JObject
        Try
            request = JObject.Parse(json)
        Catch ex As Exception
            Log("  not a JSON object, ignored: {0}", ex.Message)
            Return
        End Try
        Dim answer As New JObject
        SyncLock stateLock
            For Each prop In request.Properties()
                If prop.Value.Type <> JTokenType.Null AndAlso prop.Name = "rfid.log.enabled" Then
                    rfidLogEnabled = If(prop.Value.Type = JTokenType.String, prop.Value.Value(Of String)(),
                                        prop.Value.ToString(Formatting.None))
                End If
                Select Case prop.Name
                    Case "device.unique_id" : answer(prop.Name) = New JValue(uniqueIdText)
                    Case "rfid.log.enabled" : answer(prop.Name) = New JValue(rfidLogEnabled)
                    ' Only the two settings above are known here, and any other name is answered
                    ' with null, even one a real printer would report a value for.
                    Case Else : answer(prop.Name) = JValue.CreateNull()
                End Select
            Next
        End SyncLock
        s.Send(JsonConvert.SerializeObject(answer, New JsonSerializerSettings With {
                                               .StringEscapeHandling = StringEscapeHandling.EscapeNonAscii}))
    End Sub

    Friend Sub Label(text As String, s As ClientSession)
        Dim number As Integer
        SyncLock stateLock
            ' A real printer prints the label, but here its text is only appended to the output
            ' file with a line feed and counted.
            File.AppendAllText(outputFile, text & vbLf, Wire)
            labelCount += 1
            number = labelCount
        End SyncLock
        Log("request label #{0} ({1} chars) written to {2}", number, text.Length, outputFile)
        Dim upper = text.ToUpperInvariant()
        Dim rfw = upper.IndexOf("^RFW", StringComparison.Ordinal)
        Dim fd = If(rfw < 0, -1, upper.IndexOf("^FD", rfw + 4, StringComparison.Ordinal))
        Dim fs = If(fd < 0, -1, upper.IndexOf("^FS", fd + 3, StringComparison.Ordinal))
        If fs < 0 Then
            Log("  no ^RFW field, no answer")
        Else
            s.Send(text.Substring(fd + 3, fs - fd - 3).Trim())
        End If
    End Sub

    Friend Shared Sub Log(format As String, ParamArray args As Object())
        Dim text = Visible(String.Format(format, args))
        Console.WriteLine(Date.Now.ToString("HH:mm:ss.fff") & " " & text)
    End Sub

    ' Control characters are shown by name so the log stays on one line.
    Friend Shared Function Visible(text As String) As String
        Return text.Replace(STX, "<STX>").Replace(ETX, "<ETX>").Replace(ESC, "<ESC>").Replace(vbCr, "<CR>").Replace(vbLf, "<LF>")
    End Function
End Class
