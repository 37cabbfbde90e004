' Stand-in for the Zebra RFID printer, written for this project.
' Usage: ZebraPrinter.exe [port (default 9100)] [output file (default labels.zpl)]
' Runs until a line "quit" is typed; with standard input at end of file it runs until killed.
Imports System.Threading

Module Program
    Sub Main(args As String())
        Dim port As Integer = 9100
        If args.Length > 0 AndAlso Not Integer.TryParse(args(0), port) Then
            Console.Error.WriteLine("usage: ZebraPrinter.exe [port] [output file]")
            Environment.Exit(2)
        End If
        Dim output = Path.GetFullPath(If(args.Length > 1, args(1), "labels.zpl"))
        Dim server As New PrinterServer(port, output)
        server.Start()
        Console.WriteLine("Zebra printer stand-in listening on 127.0.0.1:{0}; labels go to {1}", server.Port, output)
        Do
            Dim line = Console.ReadLine()
            If line Is Nothing Then Thread.Sleep(Timeout.Infinite)
            If String.Equals(line.Trim(), "quit", StringComparison.OrdinalIgnoreCase) Then Exit Do
        Loop
        server.Stop()
    End Sub
End Module
