Imports System.IO

''' <summary>
''' The "App" collection stops these tests from racing other tests over the saved serial number and
''' date.
''' </summary>
<Collection("App")>
Public Class TagManagerTests
    ''' <summary>
    ''' The day is taken in UTC because the tests expect tags to roll over to a new day at UTC
    ''' midnight.
    ''' </summary>
    Private Shared ReadOnly Today As Date = Date.UtcNow.Date

    ''' <summary>
    ''' The fixture is taken only so that the data folder exists before App.Configuration is used.
    ''' </summary>
    Public Sub New(Fixture As AppFixture)
    End Sub

    ''' <summary>
    ''' The last date and serial are seeded in the configuration before construction, so the new
    ''' TagManager starts from them.
    ''' </summary>
    Private Shared Function Manager(LastMfrDate As Date, LastSerialNumber As UShort) As TagManager
        App.Configuration.LastMfrDate = LastMfrDate
        App.Configuration.LastSerialNumber = LastSerialNumber
        Return New TagManager()
    End Function

    <Fact>
    Public Sub NextTag_PeekKeepsTheSerial_GetAddsOneAndSaves()
        ' Seeded with 41: Peek gives 42 without advancing, Get gives 42, then 43. The saved last
        ' serial then becomes 43.
        Dim Tags = Manager(Today, 41)
        Assert.Equal(42, Tags.PeekNextTag().SerialNumber)
        Assert.Equal(42, Tags.GetNextTag().SerialNumber)
        Dim Tag = Tags.GetNextTag()
        Assert.Equal(43, Tag.SerialNumber)
        Assert.Equal(Today, Tag.MfrDate)
        Assert.Equal(43US, App.Configuration.LastSerialNumber)
    End Sub

    <Fact>
    Public Sub NextTag_NewUtcDayRestartsAtOne()
        ' A saved date from yesterday restarts the serial at 1 and saves today's date.
        Dim Tag = Manager(Today.AddDays(-1), 500).GetNextTag()
        Assert.Equal(1, Tag.SerialNumber)
        Assert.Equal(Today, Tag.MfrDate)
        Assert.Equal(Today, App.Configuration.LastMfrDate)
        ' Even a day whose serials ran out completely restarts at 1 on the next UTC day.
        Dim AfterUsedUpDay = Manager(Today.AddDays(-1), UShort.MaxValue).GetNextTag()
        Assert.Equal(1, AfterUsedUpDay.SerialNumber)
        Assert.Equal(Today, AfterUsedUpDay.MfrDate)
    End Sub

    <Fact>
    Public Sub NextTag_RefusedWhenThePoolIsUsedUp_OrTheClockIsBeforeTheSavedDate()
        ' The last serial today is UShort.MaxValue, so the pool is reported empty and GetNextTag
        ' throws.
        Dim Depleted = Manager(Today, UShort.MaxValue)
        Assert.True(Depleted.SerialNumberLimitReached)
        Assert.StartsWith("Tag Pool Depleted", Assert.Throws(Of Exception)(Function() Depleted.GetNextTag()).Message)
        ' A saved date of tomorrow is refused, and the saved serial of 1 stays unchanged after the
        ' refusal.
        Assert.StartsWith("Attempt to use expired Manufacture Date", Assert.Throws(Of Exception)(Function() Manager(Today.AddDays(1), 1).GetNextTag()).Message)
        Assert.Equal(1US, App.Configuration.LastSerialNumber)
    End Sub

    <Fact>
    Public Sub LastSerialNumber_SurvivesARestart()
        ' Seeded with 7, the issued tag is 8. The in-memory values are then wiped, and Load must
        ' bring back the saved 8, so Peek gives 9.
        Dim Issued = Manager(Today, 7).GetNextTag()
        App.Configuration.LastSerialNumber = 0
        App.Configuration.LastMfrDate = Date.MinValue
        App.Configuration.Load()
        Assert.Equal(Issued.SerialNumber + 1, New TagManager().PeekNextTag().SerialNumber)
    End Sub

    <Fact>
    Public Sub Label_BlanksCaretAndTildeInEveryField_LogsAFailure()
        ' Every '^' and '~' in the label fields becomes a space. For example, "0A^1~" becomes "0A
        ' 1 " between ^FD and ^FS.
        Dim Zpl As String = PartLabel.BuildLabelFormatAsString("0A^1~", New PrintRun("VI^1~2", "Cap~nut^", 1))
        Assert.Contains("^FD0A 1 ^FS", Zpl)
        Assert.Contains("^FDVI 1 2^FS", Zpl)
        Assert.Contains("^FDCap nut ^FS", Zpl)

        Dim LogFile As String = Path.Combine(Global.App.Singletons.ConnectionStrings.GetDataPath(), "LabelPrinter.log")
        Dim Logged As Integer = If(File.Exists(LogFile), File.ReadAllLines(LogFile).Length, 0)
        ' Building a label without a print run returns Nothing and adds at least one line to
        ' LabelPrinter.log.
        Assert.Null(PartLabel.BuildLabelFormatAsString("0A", Nothing))
        Assert.True(File.ReadAllLines(LogFile).Length > Logged)
    End Sub

End Class
