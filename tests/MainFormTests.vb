Imports System.IO
Imports System.Reflection
Imports RenleTro.Zebra.BarcodeEngine

<Collection("App")>
Public Class MainFormTests
    Private ReadOnly Fixture As AppFixture

    Public Sub New(Fixture As AppFixture)
        Me.Fixture = Fixture
    End Sub

    <Fact>
    Public Sub Load_ShowsTitleVersionAndReady()
        Dim Main As Assembly = GetType(frmMain).Assembly
        Dim Title As String = Main.GetCustomAttribute(Of AssemblyTitleAttribute)().Title
        Using Form = OpenForm()
            ' The caption is expected as "<assembly title> v<assembly version>", both read from
            ' the assembly that holds frmMain.
            Assert.Equal(String.Format("{0} v{1}", Title, Main.GetName().Version), Form.Text)
            Assert.Equal("Ready", Form.lblPrintStatus.Text)
            ' Start stays disabled on load because no part number has been entered yet.
            Assert.False(Form.btnPrintStart.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub MenuExit_ClosesTheForm_UnlessAClosingHandlerCancels()
        Dim Form = OpenForm()
        ' While this handler is attached it cancels every close. The first Exit click must leave
        ' the form working, and the label run that follows shows it still is.
        Dim Keep As FormClosingEventHandler = Sub(s, e) e.Cancel = True
        AddHandler Form.FormClosing, Keep
        Form.mnuExit.PerformClick()
        Form.txtPartNumber.Text = "VI.1001"
        Form.txtQty.Text = "1"
        Form.btnPrintStart.PerformClick()
        WaitFor(Function() Level(Form) = "PrintComplete", "a label after the cancelled close")
        RemoveHandler Form.FormClosing, Keep
        Form.mnuExit.PerformClick()
        ' With the handler gone, Exit closes the form. Closing a form shown with Show disposes it,
        ' so no Using block is needed here.
        Assert.True(Form.IsDisposed)
    End Sub

    <Fact>
    Public Sub PrinterStatus_ConnectedWithPrinter_DisconnectedWithout()
        Using Form = OpenForm()
            Assert.Equal("Printer connection: Connected", Form.lblPrinterStatus.Text)
        End Using
        Dim Saved As String = App.Configuration.PrinterSettings
        ' Binding to port 0 lets the OS pick a free port. Stopping the listener at once leaves
        ' nothing listening there, so the form's printer connection must fail.
        Dim Free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Free.Start()
        App.Configuration.PrinterSettings = "127.0.0.1:" & CType(Free.LocalEndpoint, Net.IPEndPoint).Port
        Free.Stop()
        Try
            Using Form = OpenForm()
                Assert.Equal("Printer connection: Disconnected", Form.lblPrinterStatus.Text)
            End Using
        Finally
            App.Configuration.PrinterSettings = Saved
        End Try
    End Sub

    <Fact>
    Public Sub HostStatus_ConnectedOnceTheCatalogueIsFound()
        Dim Catalogue As String = App.Configuration.ServerSettings
        ' ServerSettings is the path of the catalogue file. Moving it aside means the form finds
        ' no catalogue when it opens.
        File.Move(Catalogue, Catalogue & ".away")
        Try
            Using Form = OpenForm()
                Assert.Equal("Host connection: Disconnected", Form.lblCoreStatus.Text)
                File.Move(Catalogue & ".away", Catalogue)
                ' Typing a part number is expected to check for the catalogue again, so the host
                ' status turns Connected once the file is back.
                Form.txtPartNumber.Text = "VI.1001"
                Assert.Equal("Host connection: Connected", Form.lblCoreStatus.Text)
            End Using
        Finally
            ' The file is still moved aside only if an assert failed before it was put back.
            If File.Exists(Catalogue & ".away") Then File.Move(Catalogue & ".away", Catalogue)
        End Try
    End Sub

    <Fact>
    Public Sub PartNumber_KnownIsAccepted_UnknownOtherAndEpcTextRefused()
        Using Form = OpenForm()
            ' The private _tagManager field is read by reflection to check what the form handed to
            ' it.
            Dim Tags As TagManager = CType(Field(Form, "_tagManager"), TagManager)
            Form.txtPartNumber.Text = "VI.1001"
            Assert.Equal("Bracket, left hand", Form.lblPrintItemDescription.Text)
            ' The fixture's catalogue line is "VI.1001,Bracket, left hand,AIM-1001,19". The
            ' expected values show that the comma inside the description does not split it.
            Assert.Equal("AIM-1001", Tags.PartNumber)
            Assert.Equal(19, Tags.ProcessCode)
            Assert.True(Form.btnPrintStart.Enabled)

            ' Three inputs are refused: an unknown part, a number without its prefix, and the text
            ' of the next tag. PeekNextTag gives that tag without using up a serial.
            For Each Refused In {"VI.9999", "1001", Tags.PeekNextTag().ToString()}
                Form.txtPartNumber.Text = Refused
                Assert.Equal("", Form.lblPrintItemDescription.Text)
                ' The refused text is passed as the assertion message, so a failure names the case
                ' that caused it.
                Assert.False(Form.btnPrintStart.Enabled, Refused)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Scan_PartToPartBox_LinkToQuantityBox_OtherShowsWarning()
        Using Form = OpenForm()
            Dim Scanner As New scanner()
            ' The private OnBarcodeRead handler is called directly, with a new scanner as the
            ' sender, instead of using real scanner hardware.
            Dim Scan = Sub(Data As String, Kind As BarcodeDataType) CallPrivate(Form, "OnBarcodeRead", Scanner, New BarcodeScanData With {.BarcodeData = Data, .BarcodeDataType = Kind})
            ' The spaces around the part number are trimmed before it goes into the box.
            Scan(" VI.1001 ", BarcodeDataType.Code128)
            Assert.Equal("VI.1001", Form.txtPartNumber.Text)
            ' A QR code goes to the quantity box as it is, even though the text is not a number.
            Scan("http://parts/7", BarcodeDataType.QRCode)
            Assert.Equal("http://parts/7", Form.txtQty.Text)

            Dim Close As Action(Of Form) = Sub(Box) Box.Close()
            ' A Code128 code that is not a part number gets a warning box, which the answer
            ' closes.
            Assert.Equal({"Unable to Process Barcode"}, AnswerDialogs(Sub() Scan("ABC-42", BarcodeDataType.Code128), Answer("Unable to Process Barcode", Close)))
            ' An unknown symbology is refused even when its text is a valid part number.
            Assert.Equal({"Unable to Process Barcode"}, AnswerDialogs(Sub() Scan("VI.1001", BarcodeDataType.UnknownBarcodeType), Answer("Unable to Process Barcode", Close)))
            ' The two refused scans leave both boxes as they were.
            Assert.Equal("VI.1001", Form.txtPartNumber.Text)
            Assert.Equal("http://parts/7", Form.txtQty.Text)
        End Using
    End Sub

End Class
