' Stand-in for the maker's GalaxyTRACK AIM library (RenleTro.GalaxyTRACK.AIM), written for this project from its
' callers. HostControl and GalaxyTrackWcfClient stand in for the GalaxyTRACK host and its broker: the part catalogue
' and the observation buffer are plain files.
Imports System.Runtime.CompilerServices
Imports System.Security.Cryptography
Imports System.Text

Namespace RenleTro.GalaxyTRACK.AIM

    Public Enum FilterValues As Byte
        AllOthers = 0
        Item = 1
        Container = 2
        Pallet = 3
    End Enum

    ''' <summary>
    ''' A 128-bit AIM tag ID, 16 bytes: filter, process code, version, plant, station, manufacture date (days since
    ''' 2000-01-01, 2 bytes), serial number (2 bytes), then 7 bytes of the SHA-1 of the part number.
    ''' </summary>
    Public Class AIM128
        Private Shared ReadOnly Epoch As New Date(2000, 1, 1)
        Private ReadOnly Bytes(15) As Byte

        Public Sub New(Filter As FilterValues, ProcessCode As Byte, Version As Byte, PartNumber As String, PlantCode As Byte, StationId As Byte, MfrDate As Date, SerialNumber As UShort)
            If Not IsValidProcessCode(ProcessCode) Then Throw New ArgumentOutOfRangeException(NameOf(ProcessCode))
            Dim Days As Integer = CInt((MfrDate.Date - Epoch).TotalDays)
            Dim PartKey As Byte() = SHA1.Create().ComputeHash(Encoding.UTF8.GetBytes(If(PartNumber, "")))
            Bytes(0) = Filter
            Bytes(1) = ProcessCode
            Bytes(2) = Version
            Bytes(3) = PlantCode
            Bytes(4) = StationId
            Bytes(5) = CByte(Days >> 8) : Bytes(6) = CByte(Days And &HFF)
            Bytes(7) = CByte(SerialNumber >> 8) : Bytes(8) = CByte(SerialNumber And &HFF)
            Array.Copy(PartKey, 0, Bytes, 9, 7)
        End Sub

        Private Sub New(Data As Byte())
            Bytes = Data
        End Sub

        Public ReadOnly Property MfrDate As Date
            Get
                Return Epoch.AddDays((CInt(Bytes(5)) << 8) Or Bytes(6))
            End Get
        End Property

        Public ReadOnly Property SerialNumber As UShort
            Get
                Return CUShort((CInt(Bytes(7)) << 8) Or Bytes(8))
            End Get
        End Property

        ''' <summary>Process codes run from 1 to 99.</summary>
        Public Shared Function IsValidProcessCode(Code As Integer) As Boolean
            Return Code >= 1 AndAlso Code <= 99
        End Function

        ''' <summary>Reads a tag ID back from its 32 hex digits; Nothing when the text is not one.</summary>
        Public Shared Function Parse(Hex As String) As AIM128
            Hex = If(Hex, "").Trim()
            If Hex.Length <> 32 OrElse Not Hex.All(AddressOf Uri.IsHexDigit) Then Return Nothing
            Dim Data(15) As Byte
            For i As Integer = 0 To 15
                Data(i) = Convert.ToByte(Hex.Substring(i * 2, 2), 16)
            Next
            If Not IsValidProcessCode(Data(1)) Then Return Nothing
            Return New AIM128(Data)
        End Function

        ''' <summary>The tag's EPC: 32 upper-case hex digits.</summary>
        Public Overrides Function ToString() As String
            Return BitConverter.ToString(Bytes).Replace("-", "")
        End Function
    End Class

    Public Class PartDetailRecord
        Public Property PartNumber As String
        Public Property Description As String
        Public Property ToPart As String
        Public Property ProcessCode As Integer
    End Class

    Public Class TagObservation
        Public Enum ObservationType
            PrintLabel
            ReadTag
        End Enum

        Public Property Timestamp As Date
        Public Property StationName As String
        Public Property ObsType As ObservationType
        Public Property ReaderId As Integer
        Public Property Antenna As Integer
        Public Property Epc As String

        Public Sub SetAimData(Aim As AIM128)
            Epc = Aim.ToString()
        End Sub

        Public Overrides Function ToString() As String
            Return String.Join(vbTab, Timestamp.ToString("o"), StationName, ObsType, ReaderId, Antenna, Epc)
        End Function
    End Class

    ''' <summary>
    ''' Stand-in for the GalaxyTRACK host. ServerSettings names the part catalogue, a text file with one part a line:
    ''' part number, description, AIM part number, process code (commas between; the description may hold commas).
    ''' ClientSettings names the file the observations are buffered to. Connected means the catalogue is there.
    ''' </summary>
    Public Class HostControl
        Public Delegate Sub ConnectionStatusChangedDelegate(sender As Object, isConnected As Boolean)
        Public Delegate Sub TagObservationSentDelegate(sender As Object, configurationId As Integer)
        Public Delegate Sub TagObservationStoredDelegate(sender As Object, configurationId As Integer)

        Public Event ConnectionStatusChanged As ConnectionStatusChangedDelegate
        Public Event TagObservationSent As TagObservationSentDelegate
        Public Event TagObservationStored As TagObservationStoredDelegate

        Private ReadOnly CatalogueFile As String
        Private ReadOnly BufferFile As String
        Private ReadOnly ConnectionString As String
        Private mIsConnected As Boolean
        Private mPending As Integer
        Private mStored As Integer
        Private StoreObservations As Boolean = True
        Private SendObservations As Boolean = True
        Private RaiseStatusEvents As Boolean = True

        Public Sub New(ServerSettings As String, ClientSettings As String, ConnectionString As String)
            CatalogueFile = ServerSettings
            BufferFile = ClientSettings
            Me.ConnectionString = ConnectionString
        End Sub

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return mIsConnected
            End Get
        End Property

        Public ReadOnly Property PendingMessageCount As Integer
            Get
                Return mPending
            End Get
        End Property

        Public Sub Connect()
            SetConnected(File.Exists(CatalogueFile))
        End Sub

        Public Sub SetOptions(StoreObservations As Boolean, SendObservations As Boolean, RaiseStatusEvents As Boolean)
            Me.StoreObservations = StoreObservations
            Me.SendObservations = SendObservations
            Me.RaiseStatusEvents = RaiseStatusEvents
        End Sub

        Private Sub SetConnected(Value As Boolean)
            If Value = mIsConnected Then Return
            mIsConnected = Value
            If RaiseStatusEvents Then RaiseEvent ConnectionStatusChanged(Me, Value)
        End Sub

        Public Function GetAIMPartDetailFromPart(PartNumber As String, ByRef Detail As PartDetailRecord) As Boolean
            Detail = Nothing
            SetConnected(File.Exists(CatalogueFile))
            If Not mIsConnected Then Return False
            For Each Line As String In File.ReadAllLines(CatalogueFile)
                Dim Fields As String() = Line.Split(","c)
                If Line.TrimStart().StartsWith("#") OrElse Fields.Length < 4 Then Continue For
                Dim Code As Integer
                If Fields(0).Trim() <> PartNumber.Trim() OrElse Not Integer.TryParse(Fields(Fields.Length - 1).Trim(), Code) Then Continue For
                Detail = New PartDetailRecord With {
                    .PartNumber = Fields(0).Trim(),
                    .Description = String.Join(",", Fields, 1, Fields.Length - 3).Trim(),
                    .ToPart = Fields(Fields.Length - 2).Trim(),
                    .ProcessCode = Code}
                Return True
            Next
            Return False
        End Function

        ''' <summary>Appends the observation to the buffer file, then reports it stored and sent.</summary>
        Public Function AddToAimDirectBuffer(Observation As TagObservation) As Boolean
            If Not StoreObservations Then Return False
            mPending += 1
            Dim Folder As String = Path.GetDirectoryName(Path.GetFullPath(BufferFile))
            Directory.CreateDirectory(Folder)
            File.AppendAllText(BufferFile, Observation.ToString() & Environment.NewLine)
            mStored += 1
            RaiseEvent TagObservationStored(Me, mStored)
            If SendObservations Then
                mPending -= 1
                RaiseEvent TagObservationSent(Me, mStored)
            End If
            Return True
        End Function

        ''' <summary>True for text that is an AIM tag ID rather than a part number.</summary>
        Public Shared Function IsKnownTypeBarcode(Text As String) As Boolean
            Return AIM128.Parse(Text) IsNot Nothing
        End Function
    End Class

    ''' <summary>Stand-in for the GalaxyTRACK broker: a submitted observation is checked by reading its tag ID.</summary>
    Public Class GalaxyTrackWcfClient
        Public Shared ReadOnly Property ServiceInstance As New GalaxyTrackWcfClient
        Public Shared ReadOnly Property LastLabelObservation As New StrongBox(Of AIM128)

        Public Function ObservationSubmit(Data As String) As AIM128
            Return AIM128.Parse(Data)
        End Function
    End Class

End Namespace
