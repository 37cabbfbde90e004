' Talks to a printer over an Ethernet or serial byte stream by sending text commands and reading
' the replies from a queue. Incoming bytes arrive through the connector's DataRx event and are
' parsed in ProcessData. Text framed by STX/ETX becomes a reply, and so does text framed by
' ESC/EOT while a JSON request is pending; Enqueue adds each reply to ReplyQueue. Unframed
' printable lines go to CheckOverrideReceived instead. A caller sends with SendData and then
' blocks in GetReply until a reply arrives or a timer expires, and several query methods clear the
' queue first so a stale reply is not taken as the answer.
Imports RenleTro.Communications
Imports RenleTro.Logger
Imports RenleTro.Zebra.BarcodeEngine
Imports System.Text
Imports System.Threading

Public Class ZebraComm

    Public Event ConnectionStatusChanged As ConnectionStatusChangedDelegate
    ''' <summary>
    ''' Default TCP port used by ConnectEthernet when the caller passes no port.
    ''' </summary>
    Private Const ETHERNET_PORT As Integer = 9100
    Private Const SERIAL_BAUDRATE As Integer = 9600
    Private Conn As ByteStreamIO

    ''' <summary>
    ''' Text of the framed reply being collected; Nothing means no frame is open, so printable bytes
    ''' go to ReplyOverride instead.
    ''' </summary>
    Private ReplyHold As StringBuilder = Nothing
    ''' <summary>
    ''' Collects printable bytes received outside any frame until CR or LF closes the line.
    ''' </summary>
    Private ReplyOverride As StringBuilder = Nothing
    ''' <summary>
    ''' Completed replies waiting for GetReply; Enqueue keeps it at 100 entries at most by dropping
    ''' the oldest.
    ''' </summary>
    Private ReplyQueue As New Queue(Of String)(100)

    Private ReplyOverrideString As String = Nothing
    Private isConnected_mv As Boolean = False 'Default UNTIL CONNECT is called
    Private RxHistory As New RxHistoryLogger
    ''' <summary>
    ''' True only while SendJSONSGD waits for its reply, so that ESC opens a reply and EOT closes
    ''' one.
    ''' </summary>
    Private CaptureRfidTagBlockData As Boolean = False

    ''' <summary>
    ''' True only when a connector exists, the transport reports connected, and the last host-id
    ''' probe in IsConnectedLink got an answer.
    ''' </summary>
    Public ReadOnly Property IsConnected() As Boolean
        Get
            If Conn IsNot Nothing Then
                If Conn.IsConnected Then
                    Return isConnected_mv
                End If
            End If
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Probes the link by asking for the host id. A transport that is open but gets no reply within
    ''' GetReply's timeout is disconnected and counts as not connected.
    ''' </summary>
    Private Function IsConnectedLink() As Boolean
        Dim HostId As String = Nothing
        If Conn IsNot Nothing Then
            If Conn.IsConnected Then

                isConnected_mv = GetHostId(HostId)
                If isConnected_mv = False Then
                    'DISCONNECT is only called when the printer does not answer
                    Conn.Disconnect()
                End If
            Else
                isConnected_mv = False
            End If
        Else
            isConnected_mv = False
        End If
        Return isConnected_mv
    End Function

    ''' <summary>
    ''' The handlers are attached before the transport is opened so that status changes during
    ''' Connect are seen. A direct call does not detach a previous connector, whereas
    ''' ConnectEthernet and ConnectSerial call Disconnect first.
    ''' </summary>
    Public Sub Connect(Connector As ByteStreamIO)

        Conn = Connector
        AddHandler Conn.ConnectionStatusChanged, AddressOf c_ConnectionStatusChanged
        AddHandler Conn.DataRx, AddressOf c_DataRx

        If Not Connector.IsConnected Then
            Connector.Connect()
        End If

        ' Sets isConnected_mv, which the IsConnected property depends on.
        IsConnectedLink()
    End Sub

    Public Function ConnectEthernet(IPAddress As String, Optional Port As Integer = ETHERNET_PORT) As Boolean
        Disconnect()
        Dim ConnEthernet As New EthernetConnection(IPAddress, Port)
        Connect(ConnEthernet)
        Return IsConnected
    End Function

    Public Function ConnectSerial(ComPort As String, BaudRate As Integer, Optional Parity As System.IO.Ports.Parity = IO.Ports.Parity.None, Optional DataBits As Integer = 8, Optional StopBits As System.IO.Ports.StopBits = IO.Ports.StopBits.One) As Boolean
        Disconnect()
        Dim ConnSerial As New SerialConnection(ComPort, BaudRate, Parity, DataBits, StopBits, IO.Ports.Handshake.None)
        Connect(ConnSerial)
        Return IsConnected
    End Function

    ''' <summary>
    ''' Detaches the handlers before closing, so the closing connector's events no longer reach this
    ''' object.
    ''' </summary>
    Public Sub Disconnect()
        If Conn IsNot Nothing Then
            RemoveHandler Conn.ConnectionStatusChanged, AddressOf c_ConnectionStatusChanged
            RemoveHandler Conn.DataRx, AddressOf c_DataRx
            Conn.Disconnect()
        End If
        Conn = Nothing
    End Sub

    ''' <summary>
    ''' Returns True only if a non-empty reply arrives before GetReply times out; HostId is Nothing
    ''' otherwise.
    ''' </summary>
    Public Function GetHostId(ByRef HostId As String) As Boolean

        Dim Response As Boolean = False
        HostId = Nothing

        ReplyQueue.Clear()

        If SendData(Chr(27) & "HE") Then

            HostId = GetReply()

            Response = (String.IsNullOrEmpty(HostId) = False)

        End If

        Return Response

    End Function
    Public Function GetDeviceUniqueId() As String
        ' The query is the object serialized with its value unset; the reply is parsed back into
        ' the same shape to read the id.
        Dim Reply As String = SendJSONSGD(Newtonsoft.Json.JsonConvert.SerializeObject(New DEVICE_UNIQUE_ID).Trim())
        If String.IsNullOrEmpty(Reply) Then
            GetDeviceUniqueId = Nothing
        Else
            GetDeviceUniqueId = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DEVICE_UNIQUE_ID)(Reply).device_unique_id
        End If

    End Function

    Public Function RFIDLogEnable() As Boolean

        Dim Reply As String = SendJSONSGD(Newtonsoft.Json.JsonConvert.SerializeObject(New RFID_LOG_ENABLED_FLAG(True)).Trim())
        If String.IsNullOrEmpty(Reply) Then
            RFIDLogEnable = False
        Else
            ' The flag was sent as the text "T" including its quotes, so the reply is compared
            ' against that quoted form, ignoring case.
            RFIDLogEnable = (String.Compare(Newtonsoft.Json.JsonConvert.DeserializeObject(Of RFID_LOG_ENABLED_FLAG)(Reply).rfid_log_enabled, """T""", True) = 0)
        End If
    End Function

    ''' <summary>
    ''' Prefixes the JSON with "!JSON" and raises the capture flag only for the wait. Returns
    ''' Nothing if no reply arrives before the timeout.
    ''' </summary>
    Public Function SendJSONSGD(cmd As String) As String
        Dim Request As String = "!JSON" & cmd
        CaptureRfidTagBlockData = True
        SendData(Request)
        SendJSONSGD = GetReply()
        CaptureRfidTagBlockData = False
    End Function

    ''' <summary>
    ''' Reads up to three replies, waiting for each one only if the previous one arrived. The result
    ''' is True whenever the first arrives; missing later parts join as empty text, e.g. "A" &amp;
    ''' CRLF &amp; "" &amp; CRLF &amp; "".
    ''' </summary>
    Public Function GetHostStatus(ByRef HostStatus As String) As Boolean
        HostStatus = Nothing

        GetHostStatus = False

        If Not IsConnected Then
            Return False
        End If

        Dim status1 As String = Nothing
        Dim status2 As String = Nothing
        Dim status3 As String = Nothing

        While ReplyQueue.Count > 0
            ReplyQueue.Dequeue()
        End While

        If SendData(Chr(27) & "$+") Then

            status1 = GetReply()

            If Not status1 Is Nothing Then
                status2 = GetReply()
            End If

            If Not status2 Is Nothing Then
                status3 = GetReply()
            End If

        End If

        If status1 IsNot Nothing Then
            HostStatus = status1 & vbCr & vbLf & status2 & vbCr & vbLf & status3
        End If

        Return (Not HostStatus Is Nothing)

    End Function

    ''' <summary>
    ''' Throws when not connected; otherwise returns the first reply, or Nothing on timeout.
    ''' </summary>
    Public Function GetConfig() As String

        GetConfig = Nothing

        If Not IsConnected Then
            Throw New Exception("Zebra CONNECT is DISCONNECTED")
        End If

        Try

            ReplyQueue.Clear()
            SendData("")
            GetConfig = GetReply()

        Catch ex As Exception
            Stop
        End Try

    End Function

    Public Function SendData(data As String) As Boolean
        Return ByteStreamHelpers.SafeWriteData(Conn, data)
    End Function

    ''' <summary>
    ''' Polls the queue every 10 ms until a reply appears or the one-shot timer signals the event
    ''' after millisecondsTimeout; with the default of 2000 that is about 200 polls. Returns Nothing
    ''' on timeout.
    ''' </summary>
    Public Function GetReply(Optional millisecondsTimeout As Integer = 2000) As String
        Dim TimeoutEvent As New AutoResetEvent(False)
        Dim TimeoutTimer As New System.Threading.Timer(AddressOf GetReplyTimeout, TimeoutEvent, millisecondsTimeout, Timeout.Infinite)
        While ReplyQueue.Count = 0
            If TimeoutEvent.WaitOne(10, False) Then
                TimeoutTimer.Dispose()
                Return Nothing
            End If
        End While
        TimeoutTimer.Dispose()
        Return ReplyQueue.Dequeue()
    End Function

    Private Sub GetReplyTimeout(state As Object)
        Dim TimeoutEvent = TryCast(state, AutoResetEvent)
        If TimeoutEvent IsNot Nothing Then
            TimeoutEvent.Set()
        End If
    End Sub

    ''' <summary>
    ''' Only transitions to disconnected are logged and forwarded as this class's event; connect
    ''' notifications are ignored.
    ''' </summary>
    Private Sub c_ConnectionStatusChanged(c As ByteStreamIO, IsConnected As Boolean)

        If Not IsConnected Then
            If TypeOf c Is SerialConnection Then
                Log.Message(LogLevel.StatusUpdate, "ZebraComm: {0} {1}", {DirectCast(c, SerialConnection).ToString(), If(IsConnected, "Connected", "Disconnected")})
            ElseIf TypeOf c Is EthernetConnection Then
                Log.Message(LogLevel.StatusUpdate, "ZebraComm: {0} {1}", {DirectCast(c, EthernetConnection).ToString(), If(IsConnected, "Connected", "Disconnected")})
            Else
                Log.Message(LogLevel.StatusUpdate, "ZebraComm: {0}", {If(IsConnected, "Connected", "Disconnected")})
            End If

            RaiseEvent ConnectionStatusChanged(Me, IsConnected)
        End If

    End Sub

    ''' <summary>
    ''' Parse errors are logged here so they do not propagate into the connector's receive path.
    ''' </summary>
    Private Sub c_DataRx(c As ByteStreamIO, data() As Byte, length As Integer)
        Try
            ProcessData(data, length)
        Catch ex As Exception
            Log.Message(LogLevel.DetailedError, "Processing {0}", {ByteStreamHelpers.Exception(ex)})
            Stop
        End Try
    End Sub

    ''' <summary>
    ''' pos is the count of valid bytes in data; only data(0) to data(pos - 1) are parsed. Every
    ''' byte goes into the history, and bytes not matched below (e.g. 0, 9 or above 126) are
    ''' otherwise dropped.
    ''' </summary>
    Private Sub ProcessData(data() As Byte, pos As Integer)

        For cnt = 0 To pos - 1
            Dim ThisByte As Byte = data(cnt)
            RxHistory.Store(ThisByte)
            Select Case ThisByte
                ' STX opens a new reply, and a reply still open is enqueued first rather than
                ' lost.
                Case 2
                    If ReplyHold IsNot Nothing Then
                        Enqueue(ReplyHold.ToString)
                    End If
                    ReplyHold = New StringBuilder
                Case 3
                    If ReplyHold IsNot Nothing Then
                        Enqueue(ReplyHold.ToString)
                    End If
                    ReplyHold = Nothing
                ' Inside a frame CR and LF are kept as text; outside one they end an unframed
                ' line, which is handed on if any printable bytes were collected.
                Case 13, 10
                    If ReplyHold IsNot Nothing Then
                        ReplyHold.Append(Chr(ThisByte))
                    ElseIf ReplyOverride IsNot Nothing Then
                        ReplyOverrideString = ReplyOverride.ToString
                        ReplyOverride = Nothing

                        CheckOverrideReceived(ReplyOverrideString)
                    End If
                Case 27
                    If CaptureRfidTagBlockData Then
                        ' An ESC first in a received chunk, or with no reply open, opens a new
                        ' reply.
                        If cnt = 0 OrElse ReplyHold Is Nothing Then
                            If ReplyHold IsNot Nothing Then
                                Enqueue(ReplyHold.ToString)
                            End If
                            ReplyHold = New StringBuilder
                        End If
                        ReplyHold.Append(Chr(ThisByte))
                    ElseIf ReplyHold IsNot Nothing Then
                        ReplyHold.Append(Chr(ThisByte))
                    End If
                Case 4
                    ' While a JSON reply is awaited, byte 4 closes the open reply and is enqueued
                    ' with it. With no reply open it is dropped.
                    If CaptureRfidTagBlockData AndAlso ReplyHold IsNot Nothing Then
                        ReplyHold.Append(Chr(ThisByte))
                        Enqueue(ReplyHold.ToString)
                        ReplyHold = Nothing
                    ElseIf ReplyHold IsNot Nothing Then
                        ReplyHold.Append(Chr(ThisByte))
                    End If
                ' Printable bytes outside a frame start or extend an unframed line.
                Case 32 To 126
                    If ReplyHold IsNot Nothing Then
                        ReplyHold.Append(Chr(ThisByte))
                    Else
                        If ReplyOverride Is Nothing Then
                            ReplyOverride = New StringBuilder
                        End If
                        ReplyOverride.Append(Chr(ThisByte))
                    End If
            End Select
        Next

    End Sub

    Private Sub Enqueue(replyText$)

        Log.Message(LogLevel.CommDataSent, "Received: {0}", {replyText})

        If ReplyQueue.Count >= 100 Then
            ReplyQueue.Dequeue()
        End If

        ReplyQueue.Enqueue(replyText)

    End Sub

    ''' <summary>
    ''' A line under 4 characters is logged and triggers a dump of the receive history to a file. A
    ''' line that starts with R510 (ignoring case) but has fewer than 10 characters is logged in its
    ''' own way.
    ''' </summary>
    Private Sub CheckOverrideReceived(newLine$)

        If newLine.Length < 4 Then
            Log.Message(LogLevel.DumpStringASCII, "TAG ReplyOverride (ASCII)={0}", {newLine.Trim()})
            RxHistory.WriteToFile()
            Return
        End If

        If String.Compare(newLine.Substring(0, 4), "R510", True) = 0 Then
            If newLine.Length < 10 Then
                Log.Message(LogLevel.DumpString, "TAG ReplyOverride (HEX)={0}", {newLine.Trim()})
                Return
            End If
            String.Compare(newLine.Substring(6, 4), "0001", True)
        End If

    End Sub

    ''' <summary>
    ''' Keeps a rolling window of received bytes for diagnostic dumps.
    ''' </summary>
    Public Class RxHistoryLogger

        Const bufferMark As Integer = 5000
        Private RxHistory As New Queue(Of Byte)

        Public Sub Store(b As Byte)
            ' Trimming happens before adding, so the window holds up to 5001 bytes: at a count of
            ' 5001 one byte is dropped, and the new byte brings it back to 5001.
            Do While RxHistory.Count > bufferMark
                RxHistory.Dequeue()
            Loop
            RxHistory.Enqueue(b)
        End Sub
        Public Sub WriteToFile()
            ' The snapshot is copied on the caller's thread so later Store calls cannot change
            ' what the background write sees; an empty history gives a zero-length array.
            Dim CopyRxHistoryToBuffer(RxHistory.Count - 1) As Byte
            RxHistory.CopyTo(CopyRxHistoryToBuffer, 0)
            System.Threading.ThreadPool.QueueUserWorkItem(AddressOf WriteToFileFromASeparateThread, CopyRxHistoryToBuffer)
        End Sub
        ''' <summary>
        ''' Formats a hex dump of 32 bytes per row, each row followed by an ASCII column where bytes
        ''' 0x21 to 0x7E appear as themselves and all others, including space, appear as a dot.
        ''' </summary>
        Private Sub WriteToFileFromASeparateThread(RxHistoryBuffer As Object)
            Dim buffer = TryCast(RxHistoryBuffer, Byte())
            If buffer IsNot Nothing Then
                Try
                    Dim FileDirectory$ = "Logs"
                    Dim FilePrefix$ = "RxHistory"
                    Dim MyDate = Date.Now
                    Dim FileName$ = FilePrefix$ & " " & MyDate.ToString("yyyy-MM-dd HH-mm-ss fff") & ".txt"
                    Dim stringOut$ = ""
                    Dim stringHEX$ = ""
                    Dim stringASCII$ = ""
                    stringOut$ = stringOut$ & "Rx history " & MyDate.ToString("yyyy-MM-dd HH:mm:ss.fff") & vbCrLf
                    For i% = 0 To buffer.Length - 1
                        ' A full row is flushed when the next row starts. For 40 bytes, row one
                        ' flushes at i = 32 and the remaining 8 bytes form the last row after the
                        ' loop.
                        If (i% Mod 32 = 0) And (i% > 0) Then
                            stringOut$ = stringOut$ & stringHEX$ & "  " & stringASCII$ & vbCrLf
                            stringHEX$ = ""
                            stringASCII$ = ""
                        End If
                        Dim x As Byte = buffer(i%)
                        stringHEX$ = stringHEX$ & x.ToString("X2") & " "
                        If (&H21 <= x And x <= &H7E) Then
                            stringASCII$ = stringASCII$ & Chr(x)
                        Else
                            stringASCII$ = stringASCII$ & "."
                        End If
                    Next

                    ' Pads the last row's hex part to 96 characters (32 × 3) so its ASCII column
                    ' lines up with the full rows above.
                    stringHEX$ = stringHEX$.PadRight(32 * 3, " "c)
                    stringOut$ = stringOut$ & stringHEX$ & "  " & stringASCII$ & vbCrLf

                    If Not FileDirectory$.EndsWith("\") Then
                        FileDirectory$ = FileDirectory$ & "\"
                    End If
                    If Not IO.Directory.Exists(FileDirectory$) Then
                        IO.Directory.CreateDirectory(FileDirectory$)
                    End If
                    ' A Static local in an instance method is per instance, so the lock serializes
                    ' file writes from the same logger.
                    Static FileLock As New Object
                    SyncLock FileLock
                        IO.File.WriteAllText(FileDirectory$ & FileName$, stringOut$)
                    End SyncLock
                Catch ex As Exception
                    Log.Message(LogLevel.DetailedError, "RxHistory file write failed: " & ByteStreamHelpers.Exception(ex), {})
                    Stop
                End Try

            End If
        End Sub

    End Class

    Private NotInheritable Class RFID_LOG_ENABLED_FLAG
        <Newtonsoft.Json.JsonProperty("rfid.log.enabled")>
        Public rfid_log_enabled As String

        Public Sub New()

        End Sub
        ''' <summary>
        ''' Stores the flag with its surrounding double quotes as part of the string value.
        ''' </summary>
        Public Sub New(TorF As Boolean)
            rfid_log_enabled = CStr(IIf(TorF, """T""", """F"""))

        End Sub

    End Class
    Private NotInheritable Class RFID_LOG_CLEAR_FLAG
        <Newtonsoft.Json.JsonProperty("rfid.log.clear")>
        Public Const rfid_log_clear As String = ""
    End Class
    ''' <summary>
    ''' Used both to build the query, where the id is still Nothing, and to read the id from the
    ''' reply.
    ''' </summary>
    Private NotInheritable Class DEVICE_UNIQUE_ID
        <Newtonsoft.Json.JsonProperty("device.unique_id")>
        Public device_unique_id As String
    End Class

    Public Delegate Sub ConnectionStatusChangedDelegate(sender As ZebraComm, IsConnected As Boolean)
End Class
