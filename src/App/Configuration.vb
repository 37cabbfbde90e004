Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Xml.Linq

Namespace App

    ''' <summary>
    ''' The program's settings, kept as one element per setting in Settings.xml in the data folder
    ''' (ConnectionStrings.GetDataPath). Read at first use; Save writes them all back.
    ''' </summary>
    Public NotInheritable Class Configuration

        Public Shared SqlServer As String = "localhost"
        Public Shared SqlDatabase As String = "GalaxyTRACK"
        Public Shared SqlUseIntegratedSecurity As Boolean = True
        Public Shared SqlUsername As String = ""
        Public Shared SqlPassword As String = ""

        Public Shared FilterValue As FilterValues = FilterValues.Item
        Public Shared PlantCode As Byte = 1
        Public Shared StationId As Byte = 1
        Public Shared LastMfrDate As Date = Date.MinValue
        Public Shared LastSerialNumber As UShort = 0

        ''' <summary>The part catalogue the host reads.</summary>
        Public Shared ServerSettings As String = Path.Combine(Global.App.Singletons.ConnectionStrings.GetDataPath(), "parts.csv")
        ''' <summary>The file tag observations are buffered to.</summary>
        Public Shared ClientSettings As String = Path.Combine(Global.App.Singletons.ConnectionStrings.GetDataPath(), "observations.txt")
        ''' <summary>"host:port" for an Ethernet printer, "COMx" for a serial one.</summary>
        Public Shared PrinterSettings As String = "127.0.0.1:9100"
        ''' <summary>Aes256.Encrypt of the administrator password; empty until one is set.</summary>
        Public Shared AdminPassword As String = ""
        Public Shared BarcodePort As Integer = 9100
        Public Shared FieldByte As Byte = 0
        Public Shared CardByte As Byte = 0
        Public Shared CardRestartTimeoutSeconds As Integer = 30
        ''' <summary>Hex digits in an AIM128 tag ID.</summary>
        Public Shared PrintRequestEPCLength As Integer = 32

        Private Shared ReadOnly Property FileName As String
            Get
                Return Path.Combine(Global.App.Singletons.ConnectionStrings.GetDataPath(), "Settings.xml")
            End Get
        End Property

        Private Shared ReadOnly Property Settings As IEnumerable(Of FieldInfo)
            Get
                Return GetType(Configuration).GetFields(BindingFlags.Public Or BindingFlags.Static)
            End Get
        End Property

        Shared Sub New()
            Load()
        End Sub

        ''' <summary>Reads the settings file; settings it does not hold keep their values.</summary>
        Public Shared Sub Load()
            If Not File.Exists(FileName) Then Return
            Dim Root As XElement = XElement.Parse(File.ReadAllText(FileName))
            For Each Setting In Settings
                Dim Element As XElement = Root.Element(Setting.Name)
                If Element Is Nothing Then Continue For
                Dim Value As Object
                If Setting.FieldType.IsEnum Then
                    Value = [Enum].Parse(Setting.FieldType, Element.Value)
                ElseIf Setting.FieldType Is GetType(Date) Then
                    Value = Date.Parse(Element.Value, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)
                Else
                    Value = Convert.ChangeType(Element.Value, Setting.FieldType, CultureInfo.InvariantCulture)
                End If
                Setting.SetValue(Nothing, Value)
            Next
        End Sub

        Public Shared Function Save() As Boolean
            Try
                Dim Root As New XElement("Configuration")
                For Each Setting In Settings
                    Dim Value As Object = Setting.GetValue(Nothing)
                    Root.Add(New XElement(Setting.Name, If(TypeOf Value Is Date, CDate(Value).ToString("o", CultureInfo.InvariantCulture), Convert.ToString(Value, CultureInfo.InvariantCulture))))
                Next
                Directory.CreateDirectory(Path.GetDirectoryName(FileName))
                Root.Save(FileName)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

    End Class

End Namespace
