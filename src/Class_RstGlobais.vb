Public Class Class_RstGlobais
    ''' <summary>
    ''' The connection string to the SQL Server database, from the program's App.config.
    ''' </summary>
    Public Shared conecçao As String = ConfigurationManager.ConnectionStrings("RST2SAP").ConnectionString
End Class
