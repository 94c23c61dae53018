' Stand-in for the synchronization framework's agent: runs each group of sync tables through the
' server provider (upload, then download) and the client provider.
Namespace Microsoft.Synchronization

    Public MustInherit Class SyncProvider
    End Class

    Public Class SyncAgent

        Public ReadOnly Property Configuration As New Data.SyncConfiguration()
        Public Property RemoteProvider As SyncProvider
        Public Property LocalProvider As SyncProvider

        Public Function Synchronize() As Data.SyncStatistics
            Dim server As Data.Server.DbServerSyncProvider = CType(RemoteProvider, Data.Server.DbServerSyncProvider)
            Dim client As Data.SqlServerCe.SqlCeClientSyncProvider = CType(LocalProvider, Data.SqlServerCe.SqlCeClientSyncProvider)
            ' Tables that share a SyncGroup are synchronized together; a table with none is its own group.
            Dim groups As New List(Of List(Of Data.SyncTable))
            For Each table As Data.SyncTable In Configuration.SyncTables
                Dim group As List(Of Data.SyncTable) = groups.FirstOrDefault(Function(g) table.SyncGroup IsNot Nothing AndAlso g(0).SyncGroup Is table.SyncGroup)
                If group Is Nothing Then
                    group = New List(Of Data.SyncTable)
                    groups.Add(group)
                End If
                group.Add(table)
            Next
            For Each group As List(Of Data.SyncTable) In groups
                Dim changes As New List(Of Data.TableChanges)
                For Each table As Data.SyncTable In group
                    Dim adapter As Data.Server.SyncAdapter = server.SyncAdapters.FirstOrDefault(Function(a) String.Equals(a.TableName, table.TableName, StringComparison.OrdinalIgnoreCase))
                    If adapter Is Nothing Then Throw New InvalidOperationException("The server has no sync adapter for table " & table.TableName & ".")
                    Dim change As New Data.TableChanges(table, adapter)
                    client.SelectChanges(change)
                    changes.Add(change)
                Next
                Dim newAnchor As Object = server.Synchronize(changes)
                client.ApplyChanges(changes, newAnchor)
            Next
            ' Returns empty statistics in this stub, unlike the framework's agent, whose
            ' SyncStatistics report the changes uploaded and downloaded and the session's times.
            Return New Data.SyncStatistics()
        End Function

    End Class

End Namespace
