''' <summary>Settings read by group, e.g. Settings.RFID.PrintRequestEPCLength; each reads App.Configuration.</summary>
Public NotInheritable Class Settings

    Public NotInheritable Class RFID
        Public Shared ReadOnly Property PrintRequestEPCLength As Integer
            Get
                Return App.Configuration.PrintRequestEPCLength
            End Get
        End Property
    End Class

End Class
