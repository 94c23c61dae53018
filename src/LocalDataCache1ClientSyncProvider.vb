' Points the SQL Server Compact client provider at the local database, using the connection string
' from application settings unless the caller passes one.
Imports Microsoft.Synchronization.Data

Public Class LocalDataCache1ClientSyncProvider
    Inherits Microsoft.Synchronization.Data.SqlServerCe.SqlCeClientSyncProvider
    
    Public Sub New()
        MyBase.New()
        Me.ConnectionString = My.MySettings.Default.ClientAdventureWorksConnectionString
        
    End Sub
    
    Public Sub New(ByVal connectionString As String)
        MyBase.New()
        Me.ConnectionString = connectionString
        
    End Sub
    
End Class
