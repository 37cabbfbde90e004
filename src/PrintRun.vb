''' <summary>
''' Tracks one part's print job, counting printed labels up from zero against the requested
''' quantity; IsDone turns true once the count reaches or passes it.
''' </summary>
Public Class PrintRun
    Public PartNumber As String
    Public Description As String
    Public PrintQuantity As Integer
    Public PrintedQty As Integer
    Public Sub New(PartNumber As String, Description As String, Qty As Integer)
        Me.PartNumber = PartNumber
        Me.Description = Description
        Me.PrintQuantity = Qty
        Me.PrintedQty = 0
    End Sub

    Public Function IsDone() As Boolean
        Return PrintedQty >= PrintQuantity
    End Function
End Class
