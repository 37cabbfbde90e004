' Stand-in for the maker's byte-stream library (RenleTro.Communications), written for this project from its callers.
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Namespace RenleTro.Communications

    ''' <summary>A two-way byte link: raises DataRx for what arrives and ConnectionStatusChanged when it opens or drops.</summary>
    Public MustInherit Class ByteStreamIO
        Public Event ConnectionStatusChanged(c As ByteStreamIO, IsConnected As Boolean)
        Public Event DataRx(c As ByteStreamIO, data() As Byte, length As Integer)

        Public MustOverride ReadOnly Property IsConnected As Boolean
        Public MustOverride Function Connect() As Boolean
        Public MustOverride Sub Disconnect()
        Public MustOverride Sub Write(Data() As Byte)

        Protected Sub OnConnectionStatusChanged(Connected As Boolean)
            RaiseEvent ConnectionStatusChanged(Me, Connected)
        End Sub

        Protected Sub OnDataRx(Data() As Byte, Length As Integer)
            RaiseEvent DataRx(Me, Data, Length)
        End Sub
    End Class

    ''' <summary>TCP client with a receive thread.</summary>
    Public Class EthernetConnection
        Inherits ByteStreamIO
        Private ReadOnly Host As String
        Private ReadOnly Port As Integer
        Private Client As TcpClient

        Public Sub New(IPAddress As String, Port As Integer)
            Host = IPAddress
            Me.Port = Port
        End Sub

        Public Overrides ReadOnly Property IsConnected As Boolean
            Get
                Dim c As TcpClient = Client
                Return c IsNot Nothing AndAlso c.Connected
            End Get
        End Property

        Public Overrides Function Connect() As Boolean
            Try
                Dim c As New TcpClient()
                If Not c.ConnectAsync(Host, Port).Wait(3000) Then
                    c.Close()
                    Return False
                End If
                Client = c
                Dim Receiver As New Thread(Sub() ReceiveLoop(c)) With {.IsBackground = True, .Name = "EthernetConnection " & ToString()}
                Receiver.Start()
                OnConnectionStatusChanged(True)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Sub ReceiveLoop(c As TcpClient)
            Dim Buffer(4095) As Byte
            Try
                Dim Stream As NetworkStream = c.GetStream()
                Do
                    Dim Count As Integer = Stream.Read(Buffer, 0, Buffer.Length)
                    If Count <= 0 Then Exit Do
                    OnDataRx(Buffer, Count)
                Loop
            Catch ex As Exception
            End Try
            c.Close()
            ' Only a link that is still current reports the drop; Disconnect clears it first.
            If Client Is c Then
                Client = Nothing
                OnConnectionStatusChanged(False)
            End If
        End Sub

        Public Overrides Sub Disconnect()
            Dim c As TcpClient = Client
            Client = Nothing
            If c IsNot Nothing Then c.Close()
        End Sub

        Public Overrides Sub Write(Data() As Byte)
            Client.GetStream().Write(Data, 0, Data.Length)
        End Sub

        Public Overrides Function ToString() As String
            Return Host & ":" & Port
        End Function
    End Class

    ''' <summary>Serial port link (System.IO.Ports).</summary>
    Public Class SerialConnection
        Inherits ByteStreamIO
        Private ReadOnly Port As SerialPort

        Public Sub New(ComPort As String, BaudRate As Integer, Parity As Parity, DataBits As Integer, StopBits As StopBits, Handshake As Handshake)
            Port = New SerialPort(ComPort, BaudRate, Parity, DataBits, StopBits) With {.Handshake = Handshake}
            AddHandler Port.DataReceived, AddressOf PortDataReceived
        End Sub

        Public Overrides ReadOnly Property IsConnected As Boolean
            Get
                Return Port.IsOpen
            End Get
        End Property

        Public Overrides Function Connect() As Boolean
            Try
                Port.Open()
                OnConnectionStatusChanged(True)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Sub PortDataReceived(sender As Object, e As SerialDataReceivedEventArgs)
            Dim Buffer(Math.Max(Port.BytesToRead, 1) - 1) As Byte
            Dim Count As Integer = Port.Read(Buffer, 0, Buffer.Length)
            If Count > 0 Then OnDataRx(Buffer, Count)
        End Sub

        Public Overrides Sub Disconnect()
            If Port.IsOpen Then
                Port.Close()
                OnConnectionStatusChanged(False)
            End If
        End Sub

        Public Overrides Sub Write(Data() As Byte)
            Port.Write(Data, 0, Data.Length)
        End Sub

        Public Overrides Function ToString() As String
            Return Port.PortName
        End Function
    End Class

    Public NotInheritable Class ByteStreamHelpers
        ''' <summary>Writes the text as one ASCII line (CR LF appended); False when the link is missing, closed or fails.</summary>
        Public Shared Function SafeWriteData(Conn As ByteStreamIO, Text As String) As Boolean
            If Conn Is Nothing OrElse Not Conn.IsConnected Then Return False
            Try
                Conn.Write(Encoding.ASCII.GetBytes(Text & vbCrLf))
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>One line for the log: the exception's type and message, with those of its inner exceptions.</summary>
        Public Shared Function Exception(ex As Exception) As String
            Dim Text As New StringBuilder
            While ex IsNot Nothing
                If Text.Length > 0 Then Text.Append(" -> ")
                Text.Append(ex.GetType().Name).Append(": ").Append(ex.Message)
                ex = ex.InnerException
            End While
            Return Text.ToString()
        End Function
    End Class

End Namespace
