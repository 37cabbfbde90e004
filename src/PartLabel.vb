' Fills a label template with a tag ID, part number and description, replacing ^ and ~ in each
' value with spaces so they cannot start printer commands; if building fails, the exception is
' appended to a log file and Nothing is returned.
Imports System.IO
Imports App.Singletons
Imports NorthernApex.GalaxyTRACK.AIM
Imports NorthernApex.GalaxyTRACK.AIM.AIM128

Public Class PartLabel
	''' <summary>
	''' Placeholder {0} is written to the tag by ^RFW, {1} is the part number and {2} is the
	''' description.
	''' </summary>
	Public Const DEFAULT_TEMPLATE As String = "^XA
      ^PW812
      ^RS8,,206,1,,,,3
      ^RFW,H,1,14,1^FD{0}^FS

      ^FT20,120^FB440,1,,L^A0N,60,60^FD{1}^FS
      ^FT460,135^FB360,3,,L^A0N,25,25^FD{2}^FS
      ^HL
      ^XZ"
#If DEBUG Then
	Public Shared Property LabelFormat As String = DEFAULT_TEMPLATE
#Else
	Public Shared Property LabelFormat As String = DEFAULT_TEMPLATE
#End If


	'	
	' Format a single tag label using JSON stream and AIM 12-8 Encoded Tag ID
	'
	Public Shared Function BuildLabelFormatAsString(ByVal TagID As String, LblInfo As PrintRun) As String
		Try
			Return String.Format(LabelFormat, TagID.Replace("^"c, " "c).Replace("~"c, " "c), LblInfo.PartNumber.Replace("^"c, " "c).Replace("~"c, " "c), LblInfo.Description.Replace("^"c, " "c).Replace("~"c, " "c))
		Catch ex As Exception
			Dim swLog As StreamWriter = File.AppendText(Path.Combine(ConnectionStrings.GetDataPath(), "LabelPrinter.log"))
			With swLog
				.WriteLine(String.Format("{0}: {1}", Date.UtcNow.ToString(), ex.ToString()))
			End With
			swLog.Flush()
			swLog.Close()
		End Try
		' Reached only after the Try block threw, for example on a null value.
		Return Nothing
	End Function


End Class
