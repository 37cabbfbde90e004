''' <summary>
''' Where the printer is, from the PrinterSettings text: "host:port" for Ethernet (port 9100 when left out), or
''' "COMx" or "COMx:baud" for a serial port (9600 baud when left out).
''' </summary>
Public Class ZebraConfig
    Public ReadOnly IsSerial As Boolean
    Public ReadOnly Host As String
    ''' <summary>The TCP port, or the number x of the serial port COMx.</summary>
    Public Port As Integer
    Public ReadOnly BaudRate As Integer = 9600
    ''' <summary>True logs every label sent.</summary>
    Public ReadOnly LogTraffic As Boolean

    Public Sub New(PrinterSettings As String, LogTraffic As Boolean)
        Dim Parts As String() = If(PrinterSettings, "").Trim().Split(":"c)
        IsSerial = Parts(0).StartsWith("COM", StringComparison.OrdinalIgnoreCase)
        If IsSerial Then
            Port = CInt(Parts(0).Substring(3))
            If Parts.Length > 1 Then BaudRate = CInt(Parts(1))
        Else
            Host = Parts(0)
            Port = If(Parts.Length > 1, CInt(Parts(1)), 9100)
        End If
        Me.LogTraffic = LogTraffic
    End Sub

    Public ReadOnly Property ComPort As String
        Get
            Return "COM" & Port
        End Get
    End Property
End Class
