' Stand-in for the synchronization framework's table configuration and session types.
Namespace Microsoft.Synchronization.Data

    Public Enum SyncDirection
        DownloadOnly = 0
        Bidirectional = 1
    End Enum

    Public Enum TableCreationOption
        UploadExistingOrCreateNewTable = 0
    End Enum

    Public Enum ApplyAction
        [Continue] = 0
        RetryWithForceWrite = 1
    End Enum

    Public Class SyncGroup
        Public Sub New(ByVal groupName As String)
            Me.GroupName = groupName
        End Sub

        Public Property GroupName As String
    End Class

    Public Class SyncTable
        Public Property TableName As String
        Public Property CreationOption As TableCreationOption
        Public Property SyncGroup As SyncGroup
        Public Property SyncDirection As SyncDirection = SyncDirection.DownloadOnly
    End Class

    Public Class SyncConfiguration
        Public ReadOnly Property SyncTables As New List(Of SyncTable)
    End Class

    Public Class SyncStatistics
    End Class

    Public Class ApplyChangeFailedEventArgs
        Inherits EventArgs

        Public Property Action As ApplyAction = ApplyAction.Continue
    End Class

    ''' <summary>
    ''' One table's part of a sync session: the client's changes to upload and the server's to
    ''' apply on the client, with the anchor that the client last received for it.
    ''' </summary>
    Friend Class TableChanges
        Friend ReadOnly Table As SyncTable
        Friend ReadOnly Adapter As Server.SyncAdapter
        Friend LastAnchor As Object = DBNull.Value
        Friend UploadedInserts, UploadedUpdates, UploadedDeletes As DataTable
        Friend DownloadedInserts, DownloadedUpdates, DownloadedDeletes As DataTable

        Friend Sub New(ByVal table As SyncTable, ByVal adapter As Server.SyncAdapter)
            Me.Table = table
            Me.Adapter = adapter
        End Sub

        Friend ReadOnly Property Initialized As Boolean
            Get
                Return LastAnchor IsNot DBNull.Value
            End Get
        End Property

        ' The key columns are the DeleteCommand's parameters that are not session values.
        Friend ReadOnly Property KeyColumns As String()
            Get
                Return (From p As IDataParameter In Adapter.DeleteCommand.Parameters
                        Select name = p.ParameterName.TrimStart("@"c)
                        Where Not name.StartsWith("sync_", StringComparison.OrdinalIgnoreCase)).ToArray()
            End Get
        End Property
    End Class

End Namespace
