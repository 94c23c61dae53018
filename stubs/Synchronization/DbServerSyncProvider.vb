' Stand-in for the synchronization framework's server side: the sync adapters' commands run on the
' provider's connection, one transaction a sync group.
Namespace Microsoft.Synchronization.Data.Server

    Public Class SyncAdapter
        Public Property TableName As String
        Public Property InsertCommand As IDbCommand
        Public Property UpdateCommand As IDbCommand
        Public Property DeleteCommand As IDbCommand
        Public Property SelectConflictDeletedRowsCommand As IDbCommand
        Public Property SelectConflictUpdatedRowsCommand As IDbCommand
        Public Property SelectIncrementalInsertsCommand As IDbCommand
        Public Property SelectIncrementalUpdatesCommand As IDbCommand
        Public Property SelectIncrementalDeletesCommand As IDbCommand
    End Class

    Public Class DbServerSyncProvider
        Inherits SyncProvider

        Public Property Connection As IDbConnection
        Public Property SelectNewAnchorCommand As IDbCommand
        Public ReadOnly Property SyncAdapters As New List(Of SyncAdapter)

        Public Event ApplyChangeFailed As EventHandler(Of ApplyChangeFailedEventArgs)

        ''' <summary>
        ''' In one transaction: takes the new anchor, applies the client's changes and selects the
        ''' server's changes in the window (last anchor, new anchor]. Returns the new anchor.
        ''' </summary>
        Friend Function Synchronize(ByVal changes As List(Of TableChanges)) As Object
            Dim opened As Boolean = Connection.State <> ConnectionState.Open
            If opened Then Connection.Open()
            Try
                Using transaction As IDbTransaction = Connection.BeginTransaction()
                    Bind(SelectNewAnchorCommand, transaction, Nothing, Nothing, Nothing, False)
                    SelectNewAnchorCommand.ExecuteNonQuery()
                    Dim newAnchor As Object = FindParameter(SelectNewAnchorCommand, "sync_new_received_anchor").Value
                    For Each change As TableChanges In changes
                        Upload(change.Adapter.InsertCommand, change.UploadedInserts, change, transaction, newAnchor)
                        Upload(change.Adapter.UpdateCommand, change.UploadedUpdates, change, transaction, newAnchor)
                        Upload(change.Adapter.DeleteCommand, change.UploadedDeletes, change, transaction, newAnchor)
                        change.DownloadedInserts = Query(change.Adapter.SelectIncrementalInsertsCommand, change, transaction, newAnchor)
                        change.DownloadedUpdates = Query(change.Adapter.SelectIncrementalUpdatesCommand, change, transaction, newAnchor)
                        change.DownloadedDeletes = Query(change.Adapter.SelectIncrementalDeletesCommand, change, transaction, newAnchor)
                    Next
                    transaction.Commit()
                    Return newAnchor
                End Using
            Finally
                If opened Then Connection.Close()
            End Try
        End Function

        ' A change whose @sync_row_count is 0 raises ApplyChangeFailed; RetryWithForceWrite runs it
        ' once more with @sync_force_write set to 1.
        Private Sub Upload(ByVal command As IDbCommand, ByVal rows As DataTable, ByVal change As TableChanges, ByVal transaction As IDbTransaction, ByVal newAnchor As Object)
            If rows Is Nothing Then Return
            For Each row As DataRow In rows.Rows
                Dim forceWrite As Boolean = False
                Do
                    Bind(command, transaction, change, row, newAnchor, forceWrite)
                    Dim count As Integer = command.ExecuteNonQuery()
                    Dim rowCount As IDataParameter = FindParameter(command, "sync_row_count")
                    If rowCount IsNot Nothing Then count = If(IsDBNull(rowCount.Value), 0, CInt(rowCount.Value))
                    If count > 0 Then Exit Do
                    ' These arguments are new and carry no conflict or row. The real provider runs
                    ' SelectConflictUpdatedRowsCommand and SelectConflictDeletedRowsCommand to
                    ' describe the conflict, and neither command runs anywhere in this stub.
                    Dim e As New ApplyChangeFailedEventArgs()
                    RaiseEvent ApplyChangeFailed(Me, e)
                    If forceWrite OrElse e.Action <> ApplyAction.RetryWithForceWrite Then Exit Do
                    forceWrite = True
                Loop
            Next
        End Sub

        Private Shared Function Query(ByVal command As IDbCommand, ByVal change As TableChanges, ByVal transaction As IDbTransaction, ByVal newAnchor As Object) As DataTable
            Bind(command, transaction, change, Nothing, newAnchor, False)
            Dim table As New DataTable(change.Table.TableName)
            Using reader As IDataReader = command.ExecuteReader()
                table.Load(reader)
            End Using
            Return table
        End Function

        ' @sync_* parameters take the session's values, the others the row's column of their name.
        Private Shared Sub Bind(ByVal command As IDbCommand, ByVal transaction As IDbTransaction, ByVal change As TableChanges, ByVal row As DataRow, ByVal newAnchor As Object, ByVal forceWrite As Boolean)
            command.Connection = transaction.Connection
            command.Transaction = transaction
            For Each parameter As IDataParameter In command.Parameters
                If parameter.Direction = ParameterDirection.Output Then Continue For
                Dim name As String = parameter.ParameterName.TrimStart("@"c)
                Select Case name.ToLowerInvariant()
                    Case "sync_last_received_anchor"
                        ' Before the first sync the last anchor lies below every server date.
                        parameter.Value = If(change.Initialized, change.LastAnchor, SqlTypes.SqlDateTime.MinValue.Value)
                    Case "sync_new_received_anchor"
                        parameter.Value = newAnchor
                    Case "sync_initialized"
                        parameter.Value = change.Initialized
                    Case "sync_force_write"
                        parameter.Value = forceWrite
                    ' Session variables other than the four above, such as @sync_client_id or
                    ' @sync_table_name, get the row's column of that name or DBNull here, while
                    ' the real provider fills them from the session.
                    Case Else
                        parameter.Value = If(row IsNot Nothing AndAlso row.Table.Columns.Contains(name), row(name), DBNull.Value)
                End Select
            Next
        End Sub

        Private Shared Function FindParameter(ByVal command As IDbCommand, ByVal name As String) As IDataParameter
            Return command.Parameters.Cast(Of IDataParameter)().FirstOrDefault(Function(p) String.Equals(p.ParameterName.TrimStart("@"c), name, StringComparison.OrdinalIgnoreCase))
        End Function

    End Class

End Namespace
