' Handles the part-and-printer side of the main form. Scanner reads are routed into the part
' number and quantity boxes. ValidateAIMPartNumber looks up the part on the host, stores it in
' CurrentPart and passes its details to the tag manager. OnPrintClick builds a print run from that
' part, so validation must succeed before printing starts. The field _currentLevel tracks Idle,
' Printing and Paused and is shared by the print, pause, cancel and printer-unavailable handlers.
' Printer callbacks are moved onto the UI thread before they update the form's status labels.
Imports NorthernApex
Imports NorthernApex.Logger
Imports NorthernApex.Windows.Forms
Imports NA = RenleTro.GalaxyTRACK.AIM

Imports ZebraScanEng = RenleTro.Zebra.BarcodeEngine.BarcodeEngine
Imports ZBCData = RenleTro.Zebra.BarcodeEngine.BarcodeScanData
Imports ZBCType = RenleTro.Zebra.BarcodeEngine.BarcodeDataType

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Routes a scan by its trimmed text: "VI." goes to the part number box and "http" to the
	''' quantity box. An unknown barcode type, or any other text, is logged and shown in a
	''' warning instead.
	''' </summary>
	Protected Sub HandleBarcodeRead(ByVal Barcode As ZBCData)

		' Routing and the message box use the trimmed text, while both log lines record the raw
		' BarcodeData.
		Dim BarcodeData As String = Barcode.BarcodeData.Trim()
		Dim BarcodeType As ZBCType = Barcode.BarcodeDataType

		' Only UnknownBarcodeType is handled by type. Every other type falls through to the prefix
		' checks, so the text prefix alone decides where the scan goes.
		Select Case BarcodeType

			Case ZBCType.UnknownBarcodeType

				Log.Message(Logger.LogLevel.WARNING, _
					"Unknown barcode type - data = '{0}' - type = '{1}' - parsed as '{2}'", _
					Barcode.BarcodeData, _
					Barcode.BarcodeDataType, _
					ActiveControl.Name)

				MessageBox.Show( _
					String.Format( _
						"The barcode you just scanned {0} could not be processed." & vbCrLf & vbCrLf & _
						"If this is in fact your barcode, it will need to be entered manually." & vbCrLf & vbCrLf & _
						"Would you like to attempt to Create a part with the barcode data?", _
						BarcodeData _
				), _
				"Unable to Process Barcode", _
				 MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, _
				 MessageBoxOptions.DefaultDesktopOnly)

				Exit Sub

		End Select

		' StartsWith is case-sensitive here, so "vi.123" falls through to the warning at the end.
		If (BarcodeData.StartsWith("VI.")) Then

			txtPartNumber.Text = BarcodeData
			Exit Sub

		End If

		' The text is stored as it was scanned and is not checked as a number here. OnPrintClick
		' converts it later with CInt.
		If (BarcodeData.StartsWith("http")) Then

			txtQty.Text = BarcodeData
			Exit Sub

		End If

		Log.Message(Logger.LogLevel.WARNING, _
			"unknown barcode type - data = '{0}' - type = '{1}' - parsed as '{2}'", _
			Barcode.BarcodeData, _
			Barcode.BarcodeDataType, _
			ActiveControl.Name)

		MessageBox.Show( _
			String.Format( _
				"The barcode you just scanned {0} could not be processed." & vbCrLf & vbCrLf & _
				"If this is in fact your barcode, it will need to be entered manually." & vbCrLf & vbCrLf & _
				"Would you like to attempt to Create a part with the barcode data?", _
				BarcodeData _
		), _
		"Unable to Process Barcode", _
		MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, _
		MessageBoxOptions.DefaultDesktopOnly)

	End Sub


	Protected Function ValidateAIMPartNumber(ByVal Ctrl As Control) As Boolean

		' Clearing CurrentPart and both description labels first means every failed return leaves
		' no part or description from an earlier entry.
		CurrentPart = Nothing

		AssignLabel(lblPrintItemDescription, CStr(Nothing))
		AssignLabel(lblPartDescription, CStr(Nothing))

		' This check runs on the untrimmed control text, before PN is derived.
		If (NA.HostControl.IsKnownTypeBarcode(Ctrl.Text)) Then

			Return False

		End If

		Dim PN As String = Ctrl.Text.Trim()

		If (PN.StartsWith("VI.")) Then

			' CurrentPart is passed to the lookup and then read on success, so the description and
			' tag values come from this lookup.
			If (_hostControl.GetAIMPartDetailFromPart(PN, CurrentPart)) Then

				AssignLabel(lblPrintItemDescription, CurrentPart.Description)
				_tagManager.PartNumber = CurrentPart.ToPart
				' Narrowing to Byte only succeeds for process codes from 0 to 255.
				_tagManager.ProcessCode = CType(CurrentPart.ProcessCode, Byte)
				Return True

			Else

				Return False

			End If

		End If

		' Text without the "VI." prefix never validates, so the Start button stays governed by a
		' failed control.
		Return False

	End Function


	Private ReadOnly Property IsPrinterConnected As Boolean
		Get

			' A printer control that was never created counts as disconnected.
			If (_printerControl Is Nothing) Then

				Return False

			End If

			Return _printerControl.IsConnected

		End Get
	End Property


	Private Sub OnConnectionStatusChanged(ByVal Ctrl As PrinterControl, ByVal IsConnected As Boolean)

		' Printer events may arrive off the UI thread. BeginInvoke reposts this handler with the
		' same arguments without blocking the caller, and the second pass takes the Else branch.
		If InvokeRequired Then

			BeginInvoke(
				New PrinterControl.ConnectionStatusChangedDelegate(AddressOf OnConnectionStatusChanged),
			 New Object() {Ctrl, IsConnected}
			)

		Else

			UpdatePrinterStatus()

		End If

	End Sub


	Private Sub OnLabelPrinted(ByVal Ctrl As PrinterControl, ByVal Printed As Boolean, ByVal ZPL As String)

		If InvokeRequired Then

			BeginInvoke(
				New PrinterControl.LabelPrintedDelegate(AddressOf OnLabelPrinted),
					 New Object() {Ctrl, Printed, ZPL}
			)

		Else

			HandleLabelPrinted(Printed, ZPL)

		End If

	End Sub


	Private Sub OnPrinterStateChanged(ByVal Ctrl As PrinterControl, ByVal State As PrinterControl.CtrlState)
	End Sub


	Private Sub OnPrintClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintStart.Click

		' Run values come from the validated part and the quantity box.
		CurrentRun = New PrintRun(CurrentPart.ToPart,
						 CurrentPart.Description, CInt(txtQty.Text))

		ResetPanel()

		btnPrintStart.Enabled = False

		btnPrintPause.Text = "Pause"
		btnPrintPause.Enabled = True
		pnlPrintStatus.Enabled = True
		btnPrintCancel.Enabled = True

		ProgressBarControl1.Position = 0
		' The bar's maximum equals the run size, so for a quantity of 25 it runs from 0 to 25.
		ProgressBarControl1.Properties.Maximum = CurrentRun.PrintQuantity

		AssignLabel(lblPrintingLabels, String.Format("Quantity to print: {0}", CurrentRun.PrintQuantity))
		AssignLabel(lblLastTagPrinted, CStr(Nothing))

		' The level is set before SendToPrinter, so the pause and resume logic sees Printing from
		' the first label.
		_currentLevel = PrintingLevel.Printing
		SendToPrinter()

	End Sub


	''' <summary>
	''' Toggles between Printing and Paused, and resuming sends to the printer again. Nothing
	''' happens at other levels.
	''' </summary>
	Private Sub OnPauseClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPause.Click

		Select Case _currentLevel

			Case PrintingLevel.Printing

				_currentLevel = PrintingLevel.Paused
				btnPrintPause.Text = "Resume"

			Case PrintingLevel.Paused

				_currentLevel = PrintingLevel.Printing
				SendToPrinter()
				btnPrintPause.Text = "Pause"

		End Select

	End Sub


	Private Sub OnCancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintCancel.Click

		StopPrinting(True)

	End Sub


	''' <summary>
	''' When ClearInputs is True, as on Cancel, the inputs are emptied and the Start button is left
	''' as it is. When it is False, Start is re-enabled from the validator. Either way, focus
	''' returns to the part number box for the next entry.
	''' </summary>
	Private Sub StopPrinting(ByVal ClearInputs As Boolean)

		_currentLevel = PrintingLevel.Idle

		btnPrintCancel.Enabled = False

		If (ClearInputs) Then

			txtPartNumber.Text = Nothing
			AssignLabel(lblPrintItemDescription, CStr(Nothing))
			txtQty.Text = Nothing

		Else

			btnPrintStart.Enabled = _formValidator.IsValid

		End If

		txtPartNumber.Focus()

	End Sub


	Private Sub UpdateHostStatus()

		Dim IsConnected As Boolean = False
		Dim PendingCount As Integer = 0

		If (_hostControl IsNot Nothing) Then

			IsConnected = _hostControl.IsConnected
			PendingCount = _hostControl.PendingMessageCount

		End If

		' For example, a connected host with 3 pending messages shows "Host connection: Connected
		' (3 pending)". A count of zero omits the suffix.
		Dim StatusText As String = String.Format("Host connection: {0}", If(IsConnected, "Connected", "Disconnected"))

		If (PendingCount > 0) Then

			StatusText = StatusText & String.Format(" ({0} pending)", PendingCount)

		End If

		AssignLabel(lblCoreStatus, StatusText)
		' This calls the Color overload of AssignLabel, which sets BackColor instead of Text.
		AssignLabel(lblCoreStatus, If(IsConnected, ConnectedColor, DisconnectedColor))

	End Sub


	Private Sub UpdatePrinterStatus()

		Dim IsConnected As Boolean = False

		If (_printerControl IsNot Nothing) Then

			IsConnected = _printerControl.IsConnected

		End If

		Dim StatusText As String = String.Format("Printer connection: {0}", If(IsConnected, "Connected", "Disconnected"))

		AssignLabel(lblPrinterStatus, StatusText)
		AssignLabel(lblPrinterStatus, If(IsConnected, ConnectedColor, DisconnectedColor))

	End Sub


	Private Sub UpdateScannerStatus()

		Dim IsConnected As Boolean = False

		If (_barcodeEngine IsNot Nothing) Then

			' The engine counts as connected while at least one scanner is active.
			IsConnected = _barcodeEngine.ActiveScanners > 0

		End If

		Dim StatusText As String = String.Format("Scanning engine connection: {0}", If(IsConnected, "Connected", "Disconnected"))

		AssignLabel(lblBarcodeStatus, StatusText)
		AssignLabel(lblBarcodeStatus, If(IsConnected, ConnectedColor, DisconnectedColor))

	End Sub

	Private Sub AssignLabel(ByVal Ctrl As Control, ByVal Text As String)

		Ctrl.Text = Text

	End Sub


	Private Sub AssignLabel(ByVal Ctrl As Control, ByVal BackColor As Color)

		Ctrl.BackColor = BackColor

	End Sub


	Private Sub FormValidator_ControlValidated(ByVal Ctrl As Control, ByVal IsValid As Boolean)

		' Overall validity is recomputed on every control validation, whichever control raised it.
		btnPrintStart.Enabled = _formValidator.IsValid

	End Sub


	''' <summary>
	''' The printer was not ready after a print request, so the queued label was dropped: the run pauses until the
	''' operator resumes it.
	''' </summary>
	Private Sub OnPrinterUnavailable(ByVal Ctrl As PrinterControl)

		If InvokeRequired Then

			BeginInvoke(New PrinterControl.PrintQueueEmptyDelegate(AddressOf OnPrinterUnavailable), New Object() {Ctrl})

		Else

			' Setting Paused makes the next Pause click take the Paused branch, which sets
			' Printing again and calls SendToPrinter.
			_currentLevel = PrintingLevel.Paused
			btnPrintPause.Text = "Resume"
			UpdatePrinterStatus()

		End If

	End Sub

End Class
