' Supplies the desktop data folder path and a SQL Server connection string. GetConnectionString
' reads server, database, security mode and credentials from the label printer configuration and
' hands them to BuildConnectionString, which fills a SqlConnectionStringBuilder.
Imports GalaxyTrack.AIM.LabelPrinter
Namespace Global.App.Singletons
Friend Module ConnectionStrings
    Public Function GetDataPath() As String
        ' Static keeps the value between calls, so the path is built only on the first call and
        ' later calls return the cached string.
        Static DataPath As String = Nothing
        If DataPath Is Nothing Then
            DataPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            ' The trailing backslashes make the result end in a separator, such as
            ' Desktop\Company\Product\.
            DataPath = IO.Path.Combine(DataPath, My.Application.Info.CompanyName & "\")
            DataPath = IO.Path.Combine(DataPath, My.Application.Info.ProductName & "\")
        End If
        Return DataPath
    End Function

    Friend Function GetConnectionString() As String
        Return BuildConnectionString(
            GalaxyTrack.AIM.LabelPrinter.App.Configuration.SqlServer,
            GalaxyTrack.AIM.LabelPrinter.App.Configuration.SqlDatabase,
            GalaxyTrack.AIM.LabelPrinter.App.Configuration.SqlUseIntegratedSecurity,
            GalaxyTrack.AIM.LabelPrinter.App.Configuration.SqlUsername,
            GalaxyTrack.AIM.LabelPrinter.App.Configuration.SqlPassword
        )
    End Function

    Friend Function BuildConnectionString(SqlServer As String, SqlDatabase As String, IntegratedSecurity As Boolean, SqlUsername As String, SqlPassword As String) As String
        Dim Builder As New Data.SqlClient.SqlConnectionStringBuilder
        Builder.ApplicationName = My.Application.Info.ProductName
        Builder.DataSource = SqlServer
        Builder.InitialCatalog = SqlDatabase
        ' With integrated security, the user name and password are not placed in the string.
        If IntegratedSecurity Then
            Builder.IntegratedSecurity = True
        Else
            Builder.IntegratedSecurity = False
            Builder.UserID = SqlUsername
            Builder.Password = SqlPassword
        End If
        Return Builder.ConnectionString
    End Function
End Module
End Namespace
