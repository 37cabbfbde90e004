Imports DevExpress.XtraEditors
Imports RenleTro
Imports RenleTro.Logger
Imports RenleTro.GalaxyTRACK.AIM
Imports RenleTro.GalaxyTRACK.AIM.TagManagement
Imports RenleTro.GalaxyTRACK.AIM.TagObservation
Imports RenleTro.Labels.Printing
Imports RenleTro.RFID.EPCglobal
Imports RenleTro.Zebra
Imports RenleTro.Zebra.Barcode
Imports RenleTro.Zebra.Barcode.Data
Imports Westwind.Utilities


Partial Public Class frmMain
	Inherits Form

#Region " Print Process "

    Private Sub HandleLabelPrinted(printed As Boolean, epc As String)
        ' VB And does not short-circuit, so epc.Length is read even when printed is False and
        ' epc must never be Nothing. Only EPCs of the configured length are looked up; anything
        ' else takes the final Else branch.
        If (printed) And (epc.Length = Settings.RFID.PrintRequestEPCLength) Then
            ' Check the database to see if a record already exists.
            Dim pl As RFIDPrintLogRecord = dbLog.PrintLog.ByEPC(epc)
            If pl Is Nothing Then
                Log.Message(LogLevel.Warning, "The print log for EPC '{0}' returned null", epc)
                ' A missing record becomes an empty one, so the logging and status check below
                ' never meet Nothing.
                pl = New RFIDPrintLogRecord()
            End If

            'Write a log entry.
            Log.Message(LogLevel.Info, "The print log for EPC '{0}' returned {1}.", epc, Newtonsoft.Json.JsonConvert.SerializeObject(pl))

            ' If the database contained the specified EPC and it's status is new, process the printing.
            If (pl IsNot Nothing) And (pl.RFIDStatus = RFIDPrintLogStatus.[New].ToString) Then
                ' Increment the Printed Quantity for the current run.
                CurrentRun.PrintedQty += 1

                ' Update the user interface with the current count.
                ProgressBarControl1.Position = CurrentRun.PrintedQty

                ' Restores black after an earlier red error message.
                lblPrintStatus.ForeColor = Color.Black

                'Send tag id to the broker and check for item and material.
                Dim t As AIM128 = GalaxyTrackWcfClient.ServiceInstance.ObservationSubmit(pl.Data)

                ' When the broker returns Nothing, the last observation keeps its earlier value
                ' and nothing is recorded.
                If t IsNot Nothing Then
                    ' Update the last label observation so it can be revised in the UI.
                    GalaxyTrackWcfClient.LastLabelObservation.Value = t

                    'Log the observation of the tag encoded on the printed label.
                    RecordObservation(t, TagObservation.ObservationType.PrintLabel)
                End If

                ' If the run is complete, we're done with processing.
                If CurrentRun.IsDone() Then

                    ' Change the printing level to indicate that between prints, the operator must hit
                    ' the print button.
                    _currentLevel = PrintingLevel.PrintComplete

                    lblPrintStatus.ForeColor = Color.Black

                    ' Allow editing and printing.
                    Panel2.Enabled = True
                    btnPrintStart.Enabled = True

                    ' At level PrintComplete, any panel button hides the panel and turns printing mode
                    ' off.
                    ConfigureMessage("Pause Or Press [Continue] To Resume",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information,
                                    MessageBoxDefaultButton.Button1,
                                    MessageBoxOptions.ServiceNotification)
                    ' Return here so no further label is sent once the run is complete.
                    Return

                End If

                ' Show the number of the next label.
                lblPrintingLabels.Text = String.Format("Printing Label {0} Of {1}", CurrentRun.PrintedQty + 1, CurrentRun.PrintQuantity)

                ' In continuous printing, send the next label right away.
                If _currentLevel = PrintingLevel.Printing Then
                    SendToPrinter()
                    Return
                End If
            Else

                'Set the printing level to look for RFID input.
                _currentLevel = PrintingLevel.EncodingFailed

                ' A record that is missing or not New ends up here.
                lblPrintStatus.ForeColor = Color.Red

                ' Only OK is shown, and at level EncodingFailed it switches to Printing and sends the
                ' next label as the retry.
                ConfigureMessage($"Error...New RFID Not In Database...Try [Retry]",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error,
                                MessageBoxDefaultButton.Button1,
                                MessageBoxOptions.ServiceNotification)
                Return
            End If
        Else

            'Set the printing level to look for RFID input.
            _currentLevel = PrintingLevel.EncodingFailed

            lblPrintStatus.ForeColor = Color.Red

            ' Disable editing and printing.
            Panel2.Enabled = False
            btnPrintStart.Enabled = False

            ' Reached when printed is False or the EPC length differs from the setting.
            ConfigureMessage($"Next Label Requires RFID Input",
                           MessageBoxButtons.OK,
                           MessageBoxIcon.Error,
                           MessageBoxDefaultButton.Button1,
                           MessageBoxOptions.ServiceNotification)
        End If
    End Sub

	''' <summary>
	''' Sends the next label to the printer.
	''' </summary>
	Private Sub SendToPrinter()

		Dim template As String = PartLabel.LabelFormat
		' Line endings are normalised and tabs stripped before field substitution. The debug log
		' shows this template, and the info log shows the filled ZPL.
		template = template.Replace(vbCrLf, vbLf)
		template = template.Replace(vbTab, "")
		Dim tagId As String = _tagManager.GetNextTag().ToString()
		dbLog.PrintLog.Add(tagId)
		Dim zpl As String = PartLabel.BuildLabelFormatAsString(tagId, CurrentRun)
		Log.Message(LogLevel.Debug, $"ZPL:{vbCrLf}{template}")
		Log.Message(LogLevel.Info, $"Sending ZPL to printer: {zpl}")

		_printerControl.SendZplObject(zpl)

	End Sub

#End Region

#Region " Message Panel "

	''' <summary>
	''' Stores the message settings and shows the message panel.
	''' </summary>
	Private Sub ConfigureMessage(message As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton, options As MessageBoxOptions)
		_messageText = message
		_messageButtons = buttons
		_messageIcon = icon
		_messageDefaultButton = defaultButton
		_messageOptions = options
		' LoadPanel reads the fields, so they must be set first.
		LoadPanel()
		pnlPrintStatusNotification.BringToFront()
		pnlPrintStatusNotification.Visible = True
	End Sub

	''' <summary>
	''' Hides the message panel.
	''' </summary>
	Private Sub ResetPanel()
		pnlPrintStatusNotification.Visible = False
	End Sub

	''' <summary>
	''' Fills the message panel from the stored message settings.
	''' </summary>
	Protected Sub LoadPanel()
		lblIcon.ImageIndex = GetIconCode(_messageIcon)
		lblPrintStatus.Text = _messageText
		lblPrintStatus.TextAlign = ToContentAlignment(_messageOptions)
		ArrangeButtons(_messageButtons, _messageDefaultButton)
	End Sub

	Private Sub OnActionButtonClick(sender As Object, e As EventArgs) Handles btnPrintStatusOK.Click, btnPrintStatusCancel.Click, btnPrintStatusResume.Click
		' The sender must be a SimpleButton whose DialogResult was set by ArrangeButtons.
		Dim result As DialogResult = DirectCast(sender, SimpleButton).DialogResult
		Select Case _currentLevel
			Case PrintingLevel.EncodingFailed
				If result = DialogResult.Cancel Then
					StopPrinting(False)
					ResetPanel()
				ElseIf result = DialogResult.OK Then
					_currentLevel = PrintingLevel.Printing
					Panel2.Enabled = False
					btnPrintStart.Enabled = False
					SendToPrinter()
					ResetPanel()
				End If
			' Behaves exactly like EncodingFailed: OK continues printing, Cancel leaves printing mode.
			Case PrintingLevel.Printing
				If result = DialogResult.Cancel Then
					StopPrinting(False)
					ResetPanel()
				ElseIf result = DialogResult.OK Then
					_currentLevel = PrintingLevel.Printing
					Panel2.Enabled = False
					btnPrintStart.Enabled = False
					SendToPrinter()
					ResetPanel()
				End If
			Case PrintingLevel.PrintComplete
				ResetPanel()
				StopPrinting(False)
		End Select
	End Sub

	''' <summary>
	''' Shows one action button per result of the message buttons and focuses the default one.
	''' </summary>
	Private Sub ArrangeButtons(buttons As MessageBoxButtons, defaultButton As MessageBoxDefaultButton)
		Dim allButtons As SimpleButton() = {btnPrintStatusOK, btnPrintStatusCancel, btnPrintStatusResume}
		Dim results As List(Of DialogResult)
		Dim defaultIndex, offset As Integer
		For Each button As SimpleButton In allButtons
			button.Visible = False
		Next
		' This reads the stored fields rather than the parameters. ConfigureMessage always sets
		' them from the same values.
		results = ResultsForButtons(_messageButtons)
		' defaultIndex is a position within results, not within allButtons.
		defaultIndex = DefaultButtonIndex(CInt(_messageDefaultButton))
		' Buttons are filled from the right end. Two results give offset 1, so btnPrintStatusCancel
		' and btnPrintStatusResume are used. More than three results would make offset negative.
		offset = allButtons.Length - results.Count
		For index As Integer = 0 To results.Count - 1
			Dim button As SimpleButton = allButtons(offset + index)
			button.Text = DialogResultToText(results(index))
			button.DialogResult = results(index)
			button.Visible = True
			If index = defaultIndex Then
				button.Select()
			End If
		Next
	End Sub

	''' <summary>
	''' Gets the image index of a message icon.
	''' </summary>
	Private Shared Function GetIconCode(icon As MessageBoxIcon) As Integer
		Dim code As Integer
		Select Case icon
			Case MessageBoxIcon.Information
				code = 0
			Case MessageBoxIcon.Error
				code = 1
			Case MessageBoxIcon.Warning
				code = 2
			Case MessageBoxIcon.None
				' -1 shows no image. The other codes are positions in the label's image list.
				code = -1
			Case MessageBoxIcon.Question
				code = 3
			Case Else
				code = -1
		End Select
		Return code
	End Function

#End Region

End Class
