' Stand-in for the Zebra RFID printer, written for this project. One ClientSession per
' connection: a byte-at-a-time state machine, so requests may arrive split or joined across reads.
Imports System.Net.Sockets
Imports System.Text

Friend Class ClientSession
    Private Enum Mode
        TopLevel
        Json    ' inside the object after "!JSON"
        Label   ' between ^XA and ^XZ
    End Enum

    Private ReadOnly server As PrinterServer
    Private ReadOnly stream As NetworkStream
    Private state As Mode = Mode.TopLevel
    Private ReadOnly pending As New StringBuilder   ' tail of the current top-level line
    Private ReadOnly body As New StringBuilder      ' JSON object or label being collected
    Private lineHasContent As Boolean
    Private lastWasCR As Boolean
    Private depth As Integer, inString As Boolean, escaped As Boolean

    Public Sub New(server As PrinterServer, stream As NetworkStream)
        Me.server = server
        Me.stream = stream
    End Sub

    Public Sub Feed(c As Char)
        Select Case state
            Case Mode.Label
                body.Append(c)
                If EndsWith(body, "^XZ") Then
                    state = Mode.TopLevel
                    server.Label(body.ToString(), Me)
                End If
                Return
            Case Mode.Json
                body.Append(c)
                If escaped Then
                    escaped = False
                ElseIf inString Then
                    escaped = (c = "\"c) : inString = (c <> """"c)
                ElseIf c = """"c Then
                    inString = True
                ElseIf c = "{"c OrElse c = "}"c Then
                    depth += If(c = "{"c, 1, -1)
                    If depth = 0 Then state = Mode.TopLevel : server.JsonSgd(body.ToString(), Me)
                End If
                Return
        End Select

        ' Top level: CR, LF or CR LF ends a line; a line with nothing on it asks for the config.
        If c = vbCr OrElse c = vbLf Then
            If c = vbLf AndAlso lastWasCR Then
                lastWasCR = False
                Return
            End If
            lastWasCR = (c = vbCr)
            If Not lineHasContent Then server.Config(Me)
            lineHasContent = False
            pending.Clear()
            Return
        End If
        lastWasCR = False
        lineHasContent = True
        pending.Append(c)
        If pending.Length > 16 Then pending.Remove(0, pending.Length - 16)
        If EndsWith(pending, PrinterServer.ESC & "HE") Then
            pending.Clear()
            server.HostId(Me)
        ElseIf EndsWith(pending, PrinterServer.ESC & "$+") Then
            pending.Clear()
            server.HostStatus(Me)
        ElseIf EndsWith(pending, "!JSON{") Then
            pending.Clear()
            body.Clear().Append("{"c)
            depth = 1 : inString = False : escaped = False
            state = Mode.Json
        ElseIf EndsWith(pending, "^XA") Then
            pending.Clear()
            body.Clear().Append("^XA")
            state = Mode.Label
        End If
    End Sub

    Private Shared Function EndsWith(sb As StringBuilder, tail As String) As Boolean
        If sb.Length < tail.Length Then Return False
        For i = 0 To tail.Length - 1
            If Char.ToUpperInvariant(sb(sb.Length - tail.Length + i)) <> tail(i) Then Return False
        Next
        Return True
    End Function

    ' Each text goes out as its own STX..ETX frame.
    Public Sub Send(ParamArray texts As String())
        For Each item In texts
            Dim frame = PrinterServer.Wire.GetBytes(PrinterServer.STX & item & PrinterServer.ETX)
            SyncLock stream
                stream.Write(frame, 0, frame.Length)
            End SyncLock
            PrinterServer.Log("  answer {0}", PrinterServer.STX & item & PrinterServer.ETX)
        Next
    End Sub
End Class
