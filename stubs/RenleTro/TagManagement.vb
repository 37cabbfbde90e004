' Stand-in for the maker's print log (RenleTro.GalaxyTRACK.AIM.TagManagement), written for this project from its
' callers: the log is kept in memory for the life of the program.
Namespace RenleTro.GalaxyTRACK.AIM.TagManagement

    Public Enum RFIDPrintLogStatus
        [New]
        Printed
    End Enum

    Public Class RFIDPrintLogRecord
        Public Property RFIDStatus As String
        Public Property Data As String
    End Class

    Public Class RFIDPrintLog
        Private ReadOnly Records As New Dictionary(Of String, RFIDPrintLogRecord)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Records a tag sent to the printer, with status New.</summary>
        Public Sub Add(Epc As String)
            SyncLock Records
                Records(Epc) = New RFIDPrintLogRecord With {.Data = Epc, .RFIDStatus = RFIDPrintLogStatus.[New].ToString()}
            End SyncLock
        End Sub

        Public Function ByEPC(Epc As String) As RFIDPrintLogRecord
            Dim Record As RFIDPrintLogRecord = Nothing
            SyncLock Records
                Records.TryGetValue(Epc, Record)
            End SyncLock
            Return Record
        End Function
    End Class

    Public NotInheritable Class dbLog
        Public Shared ReadOnly Property PrintLog As New RFIDPrintLog
    End Class

End Namespace
