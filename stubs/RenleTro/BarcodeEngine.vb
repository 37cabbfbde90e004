' Stand-in for the Zebra scanner SDK (RenleTro.Zebra.BarcodeEngine), written for this project from its callers.
' Its one virtual scanner reads each line of the program's standard input as a scan.
Imports System.Threading

Namespace RenleTro.Zebra.BarcodeEngine

    Public Enum BarcodeDataType
        UnknownBarcodeType
        Code128
        QRCode
    End Enum

    Public Class BarcodeScanData
        Public Property BarcodeData As String
        Public Property BarcodeDataType As BarcodeDataType
    End Class

    Public Class scanner
        Public Function GetName() As String
            Return "stdin"
        End Function
        Public Function GetModelNumber() As String
            Return "VIRTUAL-1"
        End Function
        Public Function GetUserFriendlyName() As String
            Return "Virtual scanner (standard input)"
        End Function
    End Class

    Public Class BarcodeEngine
        Public Delegate Sub BarcodeReadDelegate(barcodeScanner As scanner, scanData As BarcodeScanData)
        Public Delegate Sub ScannerConnectionChangeDelegate(barcodeScanner As scanner, isConnected As Boolean)

        Public Event BarcodeRead As BarcodeReadDelegate
        Public Event ScannerConnectionChange As ScannerConnectionChangeDelegate

        Private Shared ReadOnly Engine As New BarcodeEngine
        Private ReadOnly VirtualScanner As New scanner
        Private Reader As Thread
        Private Processing As Boolean

        Public Shared Function GetInstance() As BarcodeEngine
            Return Engine
        End Function

        Public Function Count() As Integer
            Return 1
        End Function

        Public ReadOnly Property Scanners As List(Of scanner)
            Get
                Return New List(Of scanner) From {VirtualScanner}
            End Get
        End Property

        Public ReadOnly Property ActiveScanners As Integer
            Get
                Return If(Processing AndAlso Reader IsNot Nothing AndAlso Reader.IsAlive, 1, 0)
            End Get
        End Property

        ''' <summary>Starts reading scans; returns the number of scanners now active.</summary>
        Public Function StartProcessingScans() As Integer
            Processing = True
            If Reader Is Nothing OrElse Not Reader.IsAlive Then
                Reader = New Thread(AddressOf ReadScans) With {.IsBackground = True, .Name = "Virtual scanner"}
                Reader.Start()
            End If
            RaiseEvent ScannerConnectionChange(VirtualScanner, True)
            Return ActiveScanners
        End Function

        Public Sub Cleanup()
            Processing = False
        End Sub

        Private Sub ReadScans()
            Do
                Dim Line As String = Console.In.ReadLine()
                If Line Is Nothing Then Exit Do
                If Not Processing OrElse Line.Trim().Length = 0 Then Continue Do
                Dim Kind As BarcodeDataType = If(Line.Contains("://"), BarcodeDataType.QRCode, If(Line.All(Function(c) c >= " "c AndAlso c <= "~"c), BarcodeDataType.Code128, BarcodeDataType.UnknownBarcodeType))
                RaiseEvent BarcodeRead(VirtualScanner, New BarcodeScanData With {.BarcodeData = Line, .BarcodeDataType = Kind})
            Loop
            RaiseEvent ScannerConnectionChange(VirtualScanner, False)
        End Sub
    End Class

End Namespace
