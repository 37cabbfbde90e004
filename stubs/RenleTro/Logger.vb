' Stand-in for the maker's logging library (RenleTro.Logger), written for this project from its callers.
Namespace RenleTro.Logger

    Public Enum LogLevel
        Trace
        Debug
        Info
        Warning
        [Error]
        StatusUpdate
        DetailedError
        CommDataSent
        DumpString
        DumpStringASCII
    End Enum

    Public MustInherit Class LogTarget
        Public ReadOnly MinimumLevel As LogLevel
        Protected Sub New(MinimumLevel As LogLevel)
            Me.MinimumLevel = MinimumLevel
        End Sub
        Public MustOverride Sub Write(Line As String)
    End Class

    ''' <summary>Appends log lines to Logs/LabelPrinter-yyyy-MM-dd.log under the working folder.</summary>
    Public Class FileLogTarget
        Inherits LogTarget
        Public Sub New(MinimumLevel As LogLevel)
            MyBase.New(MinimumLevel)
        End Sub
        Public Overrides Sub Write(Line As String)
            Directory.CreateDirectory("Logs")
            File.AppendAllText(Path.Combine("Logs", "LabelPrinter-" & Date.Now.ToString("yyyy-MM-dd") & ".log"), Line & Environment.NewLine)
        End Sub
    End Class

    ''' <summary>Stand-in for the log collector: writes the lines to standard output.</summary>
    Public Class LogHerderTarget
        Inherits LogTarget
        Public Sub New(MinimumLevel As LogLevel)
            MyBase.New(MinimumLevel)
        End Sub
        Public Overrides Sub Write(Line As String)
            Console.WriteLine(Line)
        End Sub
    End Class

    Public NotInheritable Class Log
        Private Shared ReadOnly Targets As New List(Of LogTarget)
        Private Shared SectionStart As Date = Date.Now

        ''' <summary>Starts a new section: targets added from now on begin with a section header.</summary>
        Public Shared Sub StartNewLogSection()
            SectionStart = Date.Now
        End Sub

        Public Shared Sub AddTarget(Target As LogTarget)
            SyncLock Targets
                Targets.Add(Target)
                Target.Write(String.Format("==== Log section started {0:yyyy-MM-dd HH:mm:ss} ====", SectionStart))
            End SyncLock
        End Sub

        Public Shared Sub Info(Text As String)
            Message(LogLevel.Info, "{0}", Text)
        End Sub

        Public Shared Sub Message(Level As LogLevel, Format As String, ParamArray Args() As Object)
            Dim Text As String = If(Args Is Nothing OrElse Args.Length = 0, Format, String.Format(Format, Args))
            Dim Line As String = String.Format("{0:yyyy-MM-dd HH:mm:ss.fff} [{1}] {2}", Date.Now, Level, Text)
            SyncLock Targets
                For Each Target In Targets
                    If Level >= Target.MinimumLevel Then Target.Write(Line)
                Next
            End SyncLock
        End Sub
    End Class

End Namespace
