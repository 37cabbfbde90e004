Imports DevExpress.XtraEditors
Imports Newtonsoft.Json
Imports RenleTro.GalaxyTRACK.AIM
Imports RenleTro.GalaxyTRACK.AIM.TagObservation
Imports RenleTro.Utility.IniFile
Imports Westwind.Utilities


Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Enumerations "
	''' <summary>
	''' Held in _runMode. OnLoad sets it to Idle.
	''' </summary>
	Protected Enum RunModes As Int32


		Idle = 0
		LabelPrinting = 1

	End Enum
	Public Enum PrintingLevel As Int32


		''' <summary>
		''' When our application is in an idle state.. not printing or encoding.
		''' </summary>
		Idle = 0

		''' <summary>
		''' When we are actively printing a label.
		''' </summary>
		Printing = 1

		''' <summary>
		''' We are not printing any labels yet, but the printer was not ready after a label print request.
		''' </summary>
		Paused = 2

		EncodingFailed = 3
		PrinterFailed = 4
		PrintComplete = 5
		Unknown = 6
	End Enum
#End Region

	''' <summary>
	''' Lists the results in the order the buttons appear. Any value not listed is treated as OK
	''' alone.
	''' </summary>
	Private Shared Function ResultsForButtons(ByVal buttons As MessageBoxButtons) As List(Of DialogResult)
		Dim results = New List(Of DialogResult)()
		Select Case buttons
			Case MessageBoxButtons.AbortRetryIgnore
				results.Add(DialogResult.Abort)
				results.Add(DialogResult.Retry)
				results.Add(DialogResult.Ignore)
			Case MessageBoxButtons.OK
				results.Add(DialogResult.OK)
			Case MessageBoxButtons.OKCancel
				results.Add(DialogResult.OK)
				results.Add(DialogResult.Cancel)
			Case MessageBoxButtons.RetryCancel
				results.Add(DialogResult.Retry)
				results.Add(DialogResult.Cancel)
			Case MessageBoxButtons.YesNo
				results.Add(DialogResult.Yes)
				results.Add(DialogResult.No)
			Case MessageBoxButtons.YesNoCancel
				results.Add(DialogResult.Yes)
				results.Add(DialogResult.No)
				results.Add(DialogResult.Cancel)
			Case Else
				results.Add(DialogResult.OK)
		End Select
		Return results
	End Function

	''' <summary>
	''' The argument is compared with the enum's values, and anything else gives 0. The index
	''' selects from the ResultsForButtons list; for example, Button2 with YesNo gives index 1,
	''' which is No.
	''' </summary>
	Private Shared Function DefaultButtonIndex(ByVal defaultButton As Integer) As Integer
		Select Case defaultButton
			Case MessageBoxDefaultButton.Button1
				Return 0
			Case MessageBoxDefaultButton.Button2
				Return 1
			Case MessageBoxDefaultButton.Button3
				Return 2
			Case Else
				Return 0
		End Select
	End Function

	''' <summary>
	''' DialogResult.None and any value not listed both give "None".
	''' </summary>
	Private Shared Function DialogResultToText(ByVal result As DialogResult) As String
		Select Case result
			Case DialogResult.Abort
				Return "Abort"
			Case DialogResult.Cancel
				Return "Cancel"
			Case DialogResult.Ignore
				Return "Ignore"
			Case DialogResult.No
				Return "No"
			Case DialogResult.None
				Return "None"
			Case DialogResult.OK
				Return "OK"
			Case DialogResult.Retry
				Return "Retry"
			Case DialogResult.Yes
				Return "Yes"
			Case Else
				Return "None"
		End Select
	End Function

	Private Shared Function ToContentAlignment(ByVal options As MessageBoxOptions) As ContentAlignment
		' Only the RightAlign bit is tested, so RightAlign Or RtlReading still gives MiddleRight.
		If (options And MessageBoxOptions.RightAlign) <> 0 Then
			Return ContentAlignment.MiddleRight
		Else
			Return ContentAlignment.MiddleLeft
		End If
	End Function

	''' <summary>
	''' Station name, reader and antenna are fixed as empty or 0, and the timestamp is local time.
	''' The observation is only buffered in the host control, not sent here.
	''' </summary>
	Private Sub RecordObservation(ByVal aimData As AIM128, ByVal observationType As ObservationType)

		Dim observation As TagObservation = New TagObservation()

		observation.Timestamp = Date.Now
		observation.StationName = ""
		observation.ObsType = observationType
		observation.ReaderId = 0
		observation.Antenna = 0
		observation.SetAimData(aimData)

		_hostControl.AddToAimDirectBuffer(observation)

	End Sub

	Private Sub ShowMenuAtButton(ByVal sender As Object, ByVal e As EventArgs) Handles btnMenu.Click
		' (0, Height) is the button's bottom-left corner, turned into screen coordinates so that
		' the menu opens just below the button.
		cmsMenu.Show(btnMenu.PointToScreen(New Point(0, btnMenu.Height)), ToolStripDropDownDirection.BelowRight)
	End Sub

	Private Sub OnMainFormShown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
		Me.Activate()
	End Sub

	Private Sub OnExitClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
		Close()
	End Sub

	Private Sub ShowOptionsDialog(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOptions.Click

		Dim cancelled As Boolean = False
		' A wrong password is not a cancel: the options dialog still opens, with isAdmin False.
		Dim isAdmin = CheckPasswordEntry(App.Configuration.AdminPassword, cancelled)

		If cancelled Then Return

		Using optionsDialog = New frmOptions(isAdmin)
			' These values are copied before the dialog opens, so changes can be found once it
			' closes.
			Dim cacheBarcodePort = App.Configuration.BarcodePort
			Dim cacheFieldByte = App.Configuration.FieldByte
			Dim cacheCardByte = App.Configuration.CardByte
			Dim cacheCardRestartTimeoutSeconds = App.Configuration.CardRestartTimeoutSeconds

			optionsDialog.ShowDialog()

			' The new port goes into the printer's shared config, and EnableComms reconnects with
			' it. The result of DisableComms is not checked.
			If App.Configuration.BarcodePort <> cacheBarcodePort Then
				_printerControl.DisableComms(0)
				_printerControl.CommsPort = App.Configuration.BarcodePort
				_printerControl.EnableComms()
			End If

			If App.Configuration.FieldByte <> cacheFieldByte OrElse App.Configuration.CardByte <> cacheCardByte OrElse App.Configuration.CardRestartTimeoutSeconds <> cacheCardRestartTimeoutSeconds Then
				' A change to any of the three card settings replaces the tag manager.
				_tagManager = New TagManager()
			End If

		End Using

	End Sub

	Protected Function CheckPasswordEntry(ByVal EncryptedValidPassword As String, Optional ByRef Cancelled As Boolean = False) As Boolean
		Dim isValid = False

		Using passwordForm = New frmEnterPassword()
			If passwordForm.ShowDialog() = DialogResult.OK Then
				' Compares encrypted text with the stored encrypted text, so this works only if
				' Aes256.Encrypt gives the same output for the same input every time.
				If Aes256.Encrypt(passwordForm.txtPassword.Text) = EncryptedValidPassword Then
					isValid = True
				Else
					Call MessageBox.Show("Invalid password.", "Administrator", MessageBoxButtons.OK, MessageBoxIcon.Error)
				End If
			Else
				' Only ever set to True and never reset, so the caller's variable must start as
				' False.
				Cancelled = True
			End If
		End Using

		' False both on cancel and on a wrong password; the Cancelled argument tells the two
		' apart.
		Return isValid
	End Function

End Class
