Imports NorthernApex.GalaxyTRACK.AIM
Imports NorthernApex.GalaxyTRACK.AIM.AIM128

Public Class TagManager
	Protected mFilterValue As FilterValues = App.Configuration.FilterValue
	Protected mProcCode As Byte = 19
	Protected mPartNumber As String = "**15-336-12 666-420DB-1"
	Protected mPlantCode As Byte = App.Configuration.PlantCode
	Protected mStationId As Byte = App.Configuration.StationId
	Protected mLastMfrDate As Date = App.Configuration.LastMfrDate
	Protected mLastSerialNumber As UShort = App.Configuration.LastSerialNumber

	'	Public Properties
	Public Property PartNumber As String
		Get
			Return mPartNumber
		End Get
		Set(value As String)
			mPartNumber = value
		End Set
	End Property

	Public Property ProcessCode As Byte
		Get
			Return mProcCode
		End Get
		Set(value As Byte)
			If AIM128.IsValidProcessCode(value) Then
				mProcCode = value
			End If
		End Set
	End Property

	Public ReadOnly Property SerialNumberLimitReached As Boolean
		Get
			' Serials are UShort and start at 1, so one manufacture date yields at most 65535
			' tags.
			Return (mLastSerialNumber = UShort.MaxValue)
		End Get
	End Property


	' Public Functions

	' Returns the next TagID that will be returned by GetNextTag
	Public Function PeekNextTag() As AIM128
		Return GetNextTagId(Advance:=False)
	End Function

	' Returns the next TagID and increments the mLastSerialNumber
	Public Function GetNextTag() As AIM128
		Return GetNextTagId(Advance:=True)
	End Function


	' Protected Functions

	Protected Function GetNextTagId(ByVal Advance As Boolean) As AIM128
		Try
			' Build returns the date and serial through these ByRef copies and leaves the
			' fields unchanged, so a peek never uses up a serial.
			Dim dtCurMfrDate As Date = mLastMfrDate
			Dim iCurSerialNumber As UShort = mLastSerialNumber
			Dim objTagId As AIM128 = Build(dtCurMfrDate, iCurSerialNumber)
			If (Advance) Then
				If (objTagId Is Nothing) Then
					'
					' If tag build fails, there really is nothing else that we can do. Changing the Mfr Date could lead
					' to duplicate tags in GalaxyTRACK tag pool if Mfr Date was incremented while Tags were not filled
					'
				Else
					' State is stored and saved only after a tag was built, so a restart
					' continues after the last issued serial.
					mLastMfrDate = dtCurMfrDate
					App.Configuration.LastMfrDate = mLastMfrDate

					mLastSerialNumber = iCurSerialNumber
					App.Configuration.LastSerialNumber = mLastSerialNumber

					App.Configuration.Save()
				End If
			End If
			Return objTagId
		Catch ex As Exception
			Throw ex
		End Try
	End Function

	Protected Function Build(ByRef CurMfrDate As Date, ByRef CurSerialNumber As UInt16) As AIM128
		CurMfrDate = mLastMfrDate
		CurSerialNumber = mLastSerialNumber

		' On a later UTC day the serial restarts at 0, so that day's first tag gets 1.
		If (IsPastCurrentMfrDate(Date.UtcNow, CurMfrDate)) Then
			CurMfrDate = Date.UtcNow.Date
			CurSerialNumber = 0
		End If

		If (CurSerialNumber = UShort.MaxValue) Then
			Throw New Exception("Tag Pool Depleted. Cannot create any more Tags with given settings")
		End If

		' Example: a last serial of 41 gives a tag serial of 42.
		CurSerialNumber += 1
		Return New AIM128(mFilterValue, mProcCode, 0, mPartNumber, mPlantCode, mStationId, CurMfrDate.Date, CurSerialNumber)

	End Function

	Protected Function IsPastCurrentMfrDate(ByVal CheckDateTime As Date, ByVal CurMfrDateTime As Date) As Boolean
		' A clock earlier than the saved date throws instead of issuing, since going back to
		' an older date could repeat IDs.
		If (CheckDateTime.Date.CompareTo(CurMfrDateTime.Date) < 0) Then
			Throw New Exception(String.Format("Attempt to use expired Manufacture Date Time ({0} vs. the mfr date date (utc) {1} ({2})", CheckDateTime, CurMfrDateTime, CurMfrDateTime.AddDays(1)))
		End If
		Return (CheckDateTime.Date.CompareTo(CurMfrDateTime.Date) > 0)
	End Function

End Class
