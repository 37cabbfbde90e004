' Form startup for this partial class of the main form: it wires up logging, the host link, the
' label printer, barcode scanners and input validation, and routes their events back to the UI.
' OnLoad builds each service, attaches its event handlers, then connects it, and finally sets the
' run mode to Idle. Events from the scanner engine and the host control may arrive on other
' threads, so each handler re-posts itself with BeginInvoke and does its UI work only on the
' form's thread.
Imports System.Text.RegularExpressions
Imports App.Singletons
Imports RenleTro.Logger
Imports RenleTro.Windows.Forms
Imports RenleTro.Zebra.BarcodeEngine

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Member Variables"

#End Region

#Region "Form Overrides"

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        Me.Text = String.Format("{0} v{1}", My.Application.Info.Title, My.Application.Info.Version.ToString())
        lblVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString())
        lblPrintStatus.Text = Nothing

        ' Log targets are added here, before any service is started, so the messages logged while
        ' connecting below reach the file and LogHerder targets.
        Log.StartNewLogSection()

        Log.AddTarget(New FileLogTarget(LogLevel.Trace))
        Log.AddTarget(New LogHerderTarget(LogLevel.Info))

        UpdatePrinterStatus()
        UpdateHostStatus()
        UpdateScannerStatus()
        ConnectScanners()

        _hostControl = New RenleTro.GalaxyTRACK.AIM.HostControl(
            App.Configuration.ServerSettings,
            App.Configuration.ClientSettings,
            ConnectionStrings.GetConnectionString())

        ' Handlers are attached before Connect so that status events raised during the connection
        ' attempt are not missed; the printer control below follows the same order.
        AddHandler _hostControl.ConnectionStatusChanged, AddressOf OnHostConnectionStatusChanged
        AddHandler _hostControl.TagObservationSent, AddressOf OnTagObservationSent
        AddHandler _hostControl.TagObservationStored, AddressOf OnTagObservationStored

        _hostControl.Connect()

        _hostControl.SetOptions(True, True, True)

        Log.Info("Starting printer control.")

        Dim zebraConfig As ZebraConfig =
                New ZebraConfig(App.Configuration.PrinterSettings, False)

        _printerControl = New PrinterControl(zebraConfig)

        AddHandler _printerControl.ConnectionStatusChanged, AddressOf OnConnectionStatusChanged
        AddHandler _printerControl.LabelPrinted, AddressOf OnLabelPrinted
        AddHandler _printerControl.PrintQueueEmpty, AddressOf OnPrinterUnavailable
        AddHandler _printerControl.StatusChange, AddressOf OnPrinterStateChanged

        _printerControl.Connect()

        ProgressBarControl1.Position = 0
        ProgressBarControl1.Properties.Maximum = 100

        ' The label was cleared at the start of OnLoad and is set to Ready only once the printer
        ' control has been created and asked to connect.
        lblPrintStatus.Text = "Ready"

        _tagManager = New TagManager()

        _formValidator = New FormValidator()

        ' Subscribed before the controls are registered, so validation results raised while adding
        ' them also reach the handler.
        AddHandler _formValidator.ControlValidated, AddressOf FormValidator_ControlValidated

        _formValidator.AddControl(
            txtPartNumber,
            Nothing,
            New FormValidator.CustomValidator(AddressOf ValidateAIMPartNumber),
            True
        )

        _formValidator.AddControl(
            txtQty,
            1,
            1,
            9999,
            True,
            True
        )

        _runMode = RunModes.Idle

    End Sub

#End Region

#Region "Zebra Barcode Factory"

    Private Sub ConnectScanners()

        Try

            ' Any exception from the engine, including a failed instance lookup, is caught below
            ' and only logged, so form loading goes on without scanners.
            _barcodeEngine = BarcodeEngine.GetInstance()

            Dim barcodeReadersCount As Integer = _barcodeEngine.Count()

            AddHandler _barcodeEngine.ScannerConnectionChange, AddressOf OnScannerConnectionChanged
            AddHandler _barcodeEngine.BarcodeRead, AddressOf OnBarcodeRead

            ' Scanners are only enumerated when StartProcessingScans returns a positive value;
            ' with zero or less, _activeScanner is left as it was.
            If _barcodeEngine.StartProcessingScans() > 0 Then

                For Each currentScanner As scanner In _barcodeEngine.Scanners

                    ' Each pass overwrites the field, so after the loop _activeScanner holds the
                    ' last scanner enumerated. With three scanners, only the third stays active.
                    _activeScanner = currentScanner

                Next

                UpdateScannerStatus()

            End If

        Catch exception As Exception

            Log.Message(LogLevel.Error, "{0}.{1}: {2}", Me.Name, "ConnectScanners", exception.Message)

        End Try

    End Sub

    Private Sub DisconnectScanners()

        Try

            ' Removes the same delegates that ConnectScanners attached, before Cleanup, so no
            ' further reads or connection changes reach this form.
            RemoveHandler _barcodeEngine.ScannerConnectionChange, AddressOf OnScannerConnectionChanged

            RemoveHandler _barcodeEngine.BarcodeRead, AddressOf OnBarcodeRead

            _barcodeEngine.Cleanup()

        Catch exception As Exception

            Log.Message(LogLevel.Error, "{0}.{1}: {2}", Me.Name, "DisconnectScanners", exception.Message)

        End Try

    End Sub

    Private Sub OnBarcodeRead(barcodeScanner As scanner, scanData As BarcodeScanData)

        If InvokeRequired Then

            ' Off the UI thread, the method posts itself back with the same two arguments;
            ' Object(1) is a two-element array, indices 0 and 1, matching the delegate's
            ' parameters. On that second call InvokeRequired is False, so the read is handled on
            ' the UI thread.
            BeginInvoke(New BarcodeEngine.BarcodeReadDelegate(AddressOf OnBarcodeRead),
                New Object(1) {barcodeScanner, scanData})

        Else

            HandleBarcodeRead(scanData)

        End If

    End Sub

    Private Sub OnScannerConnectionChanged(barcodeScanner As scanner, isConnected As Boolean)

        If InvokeRequired Then

            BeginInvoke(New BarcodeEngine.ScannerConnectionChangeDelegate(AddressOf OnScannerConnectionChanged),
                        New Object(1) {
                            barcodeScanner,
                            isConnected
                        })

        Else

            ' Connection changes are only logged at Trace level; IIf turns the flag into Connected
            ' or Disconnected for the message.
            Log.Message(LogLevel.Trace,
                "Scanner Name : {0}, Model Number : {1}, UserFriendlyName : {2}, Scanner Connected : {3}.",
                barcodeScanner.GetName(),
                barcodeScanner.GetModelNumber(),
                barcodeScanner.GetUserFriendlyName(),
                IIf(isConnected, "Connected", "Disconnected"))

        End If

    End Sub

#End Region

#Region "Tag Observation"

    Private Sub OnHostConnectionStatusChanged(sender As Object, isConnected As Boolean)

        Try

            ' The Try covers both paths: on the marshalled second call, exceptions from
            ' UpdateHostStatus are caught and logged instead of reaching the message loop.
            If InvokeRequired Then

                BeginInvoke(New RenleTro.GalaxyTRACK.AIM.HostControl.ConnectionStatusChangedDelegate(AddressOf OnHostConnectionStatusChanged), sender, isConnected)

            Else

                UpdateHostStatus()

            End If

        Catch exception As Exception

            Log.Message(LogLevel.Error, "Host connection status change failed: {0}", exception)

        End Try

    End Sub

    ''' <summary>
    ''' Sent and stored notifications take the same path as connection changes; configurationId is
    ''' passed through but only UpdateHostStatus runs.
    ''' </summary>
    Private Sub OnTagObservationSent(sender As Object, configurationId As Integer)

        Try

            If InvokeRequired Then

                BeginInvoke(New RenleTro.GalaxyTRACK.AIM.HostControl.TagObservationSentDelegate(AddressOf OnTagObservationSent), sender, configurationId)

            Else

                UpdateHostStatus()

            End If

        Catch exception As Exception

            Log.Message(LogLevel.Error, "Tag observation sent handling failed: {0}", exception)

        End Try

    End Sub

    Private Sub OnTagObservationStored(sender As Object, configurationId As Integer)

        Try

            If InvokeRequired Then

                BeginInvoke(New RenleTro.GalaxyTRACK.AIM.HostControl.TagObservationStoredDelegate(AddressOf OnTagObservationStored), sender, configurationId)

            Else

                UpdateHostStatus()

            End If

        Catch exception As Exception

            Log.Message(LogLevel.Error, "Tag observation stored handling failed: {0}", exception)

        End Try

    End Sub

#End Region

#Region "Change Callbacks"

    ''' <summary>
    ''' Returns a boxed Boolean: True only when value has at least one character and no whitespace.
    ''' "ABC123" gives True; "AB 12" and an empty string give False. A Nothing value makes
    ''' Regex.IsMatch throw. ByRef is unused, as value is never reassigned.
    ''' </summary>
    Private Function LookupSetting(ByRef value As String) As Object

        Return Regex.IsMatch(value, "^\S+$")

    End Function

#End Region

End Class
