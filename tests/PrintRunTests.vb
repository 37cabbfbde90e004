Imports System.IO
Imports RenleTro.GalaxyTRACK.AIM

''' <summary>
''' This class shares the "App" collection and fixture, so its print runs never overlap with other
''' tests that use the printer.
''' </summary>
<Collection("App")>
Public Class PrintRunTests
    Private ReadOnly Fixture As AppFixture

    Public Sub New(Fixture As AppFixture)
        Me.Fixture = Fixture
    End Sub

    Private Shared Sub StartRun(Form As frmMain, Quantity As Integer)
        Form.txtPartNumber.Text = "VI.1001"
        Form.txtQty.Text = CStr(Quantity)
        ' Start must already be enabled. If the catalogue lookup fails, the test fails here
        ' instead of timing out later.
        Assert.True(Form.btnPrintStart.Enabled)
        Form.btnPrintStart.PerformClick()
    End Sub

    ''' <summary>Starts a run and pauses it at once, so it stops after the label in flight.</summary>
    Private Shared Sub StartPausedRun(Form As frmMain, Quantity As Integer)
        StartRun(Form, Quantity)
        ' The pause comes straight after Start. The first label is already on its way and still
        ' completes, so the run stops with exactly one printed.
        Form.btnPrintPause.PerformClick()
        WaitFor(Function() Printed(Form) = 1, "the label in flight")
    End Sub

    Private Shared Function Printed(Form As frmMain) As Integer
        ' PrintedQty is read from the private CurrentRun field.
        Return CType(Field(Form, "CurrentRun"), PrintRun).PrintedQty
    End Function

    <Fact>
    Public Sub Run_PrintsQuantityWithSuccessiveTags_RecordsThemAndCompletes()
        ' The label and observation counts taken before the run let the test compare only what
        ' this run adds.
        Dim Before As Integer = Fixture.PrintedTags().Count
        Dim Observations As Integer = If(File.Exists(App.Configuration.ClientSettings), File.ReadAllLines(App.Configuration.ClientSettings).Length, 0)
        Using Form = OpenForm()
            StartRun(Form, 3)
            WaitFor(Function() Level(Form) = "PrintComplete", "the run to complete")
            Assert.Equal(3, Form.ProgressBarControl1.Position)
            Assert.True(Form.pnlPrintStatusNotification.Visible)

            Dim Tags = Fixture.PrintedTags().Skip(Before).Select(AddressOf AIM128.Parse).ToList()
            Assert.Equal(3, Tags.Count)
            ' Serial numbers must be consecutive. For example, a first tag of 42 must be followed
            ' by 43 and 44.
            Assert.Equal({Tags(0).SerialNumber + 1, Tags(0).SerialNumber + 2}, Tags.Skip(1).Select(Function(t) CInt(t.SerialNumber)))
            ' The saved last serial number equals the serial of the third, and last, tag.
            Assert.Equal(Tags(2).SerialNumber, App.Configuration.LastSerialNumber)
            Dim Recorded = File.ReadAllLines(App.Configuration.ClientSettings).Skip(Observations).ToList()
            ' Each new line of the client settings file holds one tag text as its last
            ' tab-separated field, in print order.
            Assert.Equal(Tags.Select(Function(t) t.ToString()), Recorded.Select(Function(l) l.Split(vbTab(0)).Last()))

            ' Resume on the completion panel hides the panel and returns to Idle. Start is enabled
            ' again because the part number and quantity are still filled in.
            Form.btnPrintStatusResume.PerformClick()
            Assert.False(Form.pnlPrintStatusNotification.Visible)
            Assert.Equal("Idle", Level(Form))
            Assert.True(Form.btnPrintStart.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Pause_StopsAfterTheLabelInFlight_ResumeContinues()
        Using Form = OpenForm()
            StartPausedRun(Form, 3)
            Assert.Equal("Resume", Form.btnPrintPause.Text)
            ' Pumping for 300 ms gives a second label time to print if the pause had not held.
            Pump(300)
            Assert.Equal(1, Printed(Form))
            ' The same button now reads Resume and continues the run to all three labels.
            Form.btnPrintPause.PerformClick()
            WaitFor(Function() Level(Form) = "PrintComplete", "the run to complete")
            Assert.Equal(3, Printed(Form))
        End Using
    End Sub

    <Fact>
    Public Sub Cancel_EndsTheRunAndClearsTheInput()
        Using Form = OpenForm()
            StartRun(Form, 3)
            ' Cancel comes right after Start, yet the label already in flight still completes.
            Form.btnPrintCancel.PerformClick()
            WaitFor(Function() Printed(Form) = 1, "the label in flight")
            Pump(300)
            Assert.Equal(1, Printed(Form))
            Assert.Equal("Idle", Level(Form))
            ' Cancel clears the part number, which is what disables Start.
            Assert.Equal("", Form.txtPartNumber.Text)
            Assert.False(Form.btnPrintStart.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub PrinterStopped_RunPauses_ResumesAfterRestart()
        Using Form = OpenForm()
            StartPausedRun(Form, 2)
            ' The port is kept so the printer can restart at the same address the form is already
            ' pointed at.
            Dim Port As Integer = Fixture.Printer.Port
            Fixture.Printer.Stop()
            Try
                WaitFor(Function() Form.lblPrinterStatus.Text = "Printer connection: Disconnected", "the printer to drop")
                ' Resuming while the printer is down is expected to put the run back to Paused,
                ' with the button showing Resume again.
                Form.btnPrintPause.PerformClick()
                WaitFor(Function() Form.btnPrintPause.Text = "Resume", "the run to pause")
                Assert.Equal("Paused", Level(Form))
            Finally
                ' The printer restarts in Finally, so that later tests still have one even if an
                ' assert above fails.
                Fixture.StartPrinter(Port)
            End Try
            WaitFor(Function() Form.lblPrinterStatus.Text = "Printer connection: Connected", "the printer to come back")
            ' Once the printer is reconnected, resuming prints the one label that remains.
            Form.btnPrintPause.PerformClick()
            WaitFor(Function() Level(Form) = "PrintComplete", "the run to complete")
            Assert.Equal(2, Printed(Form))
        End Using
    End Sub

    <Fact>
    Public Sub FailedAnswers_ShowTheErrorPanel_OkRetries()
        Using Form = OpenForm()
            StartPausedRun(Form, 2)
            ' The form's private printer control is used as the sender of the simulated print
            ' results.
            Dim Printer As PrinterControl = CType(Field(Form, "_printerControl"), PrinterControl)

            ' A failed print with no tag asks for RFID input and disables Panel2.
            CallPrivate(Form, "OnLabelPrinted", Printer, False, "")
            Assert.Equal("Next Label Requires RFID Input", Form.lblPrintStatus.Text)
            Assert.False(Form.Panel2.Enabled)

            ' A tag that was only peeked at was never issued, so reporting it as printed is
            ' treated as not in the database.
            Dim Unknown As String = CType(Field(Form, "_tagManager"), TagManager).PeekNextTag().ToString()
            CallPrivate(Form, "OnLabelPrinted", Printer, True, Unknown)
            Assert.Equal("Error...New RFID Not In Database...Try [Retry]", Form.lblPrintStatus.Text)
            Assert.Equal("EncodingFailed", Level(Form))
            ' The rejected label does not count, so the total stays at one.
            Assert.Equal(1, Printed(Form))

            Assert.Equal("OK", Form.btnPrintStatusResume.Text)
            ' OK on the error panel retries, and the run then completes both labels.
            Form.btnPrintStatusResume.PerformClick()
            WaitFor(Function() Level(Form) = "PrintComplete", "the retry to complete the run")
            Assert.Equal(2, Printed(Form))
        End Using
    End Sub

End Class
