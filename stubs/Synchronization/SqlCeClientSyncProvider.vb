' Stand-in for the synchronization framework's SQL Server Compact client: keeps each table's last
' received anchor and, for bidirectional tables, a copy of the rows as last synchronized, from which
' the local inserts, updates and deletes are found; applies the server's changes to both.
Imports System.Data.SqlServerCe

Namespace Microsoft.Synchronization.Data.SqlServerCe

    Public Class SqlCeClientSyncProvider
        Inherits SyncProvider

        Private Const AnchorTable As String = "__sync_anchors"

        Public Property ConnectionString As String

        Private Shared Function SnapshotTable(ByVal tableName As String) As String
            Return "__sync_" & tableName
        End Function

        Friend Sub SelectChanges(ByVal change As TableChanges)
            Dim tableName As String = change.Table.TableName
            Using connection As New SqlCeConnection(ConnectionString)
                connection.Open()
                If TableExists(connection, AnchorTable) Then
                    Dim anchor As DataTable = Query(connection, Nothing, "SELECT [ReceivedAnchor] FROM [" & AnchorTable & "] WHERE [TableName] = @p0", tableName)
                    If anchor.Rows.Count > 0 Then change.LastAnchor = anchor.Rows(0)(0)
                End If
                ' Local changes are looked for only in bidirectional tables, so an upload-only
                ' table sends nothing; the real client provider uploads the changes of upload-only
                ' tables too.
                If change.Table.SyncDirection <> SyncDirection.Bidirectional OrElse Not TableExists(connection, tableName) Then Return
                ' Local changes are found by comparing with a copy table in the same database,
                ' named __sync_ plus the table's name. SQL Server Compact's real client provider
                ' uses the database's own change tracking instead.
                Dim snapshot As String = SnapshotTable(tableName)
                Dim keys() As String = change.KeyColumns
                Dim columns As DataTable = Query(connection, Nothing, "SELECT * FROM [" & tableName & "] WHERE 1 = 0")
                ' An existing table without a copy has never been synchronized: all its rows go up.
                If Not TableExists(connection, snapshot) Then CreateTable(connection, Nothing, snapshot, columns, keys)
                Dim keyJoin As String = String.Join(" AND ", keys.Select(Function(k) "t.[" & k & "] = s.[" & k & "]"))
                Dim unchanged As String = String.Join(" AND ", columns.Columns.Cast(Of DataColumn)().Select(Function(c) "(t.[" & c.ColumnName & "] = s.[" & c.ColumnName & "] OR (t.[" & c.ColumnName & "] IS NULL AND s.[" & c.ColumnName & "] IS NULL))"))
                change.UploadedInserts = Query(connection, Nothing, "SELECT t.* FROM [" & tableName & "] t WHERE NOT EXISTS (SELECT 1 FROM [" & snapshot & "] s WHERE " & keyJoin & ")")
                change.UploadedUpdates = Query(connection, Nothing, "SELECT t.* FROM [" & tableName & "] t INNER JOIN [" & snapshot & "] s ON " & keyJoin & " WHERE NOT (" & unchanged & ")")
                change.UploadedDeletes = Query(connection, Nothing, "SELECT s.* FROM [" & snapshot & "] s WHERE NOT EXISTS (SELECT 1 FROM [" & tableName & "] t WHERE " & keyJoin & ")")
            End Using
        End Sub

        ''' <summary>
        ''' In one transaction: creates a missing table from the server's columns, takes the uploaded
        ''' changes as synchronized, applies the server's deletes, inserts and updates by key and keeps
        ''' the new anchor.
        ''' </summary>
        Friend Sub ApplyChanges(ByVal changes As List(Of TableChanges), ByVal newAnchor As Object)
            Using connection As New SqlCeConnection(ConnectionString)
                connection.Open()
                If Not TableExists(connection, AnchorTable) Then
                    Execute(connection, Nothing, "CREATE TABLE [" & AnchorTable & "] ([TableName] nvarchar(128) NOT NULL PRIMARY KEY, [ReceivedAnchor] datetime)")
                End If
                Using transaction As SqlCeTransaction = connection.BeginTransaction()
                    For Each change As TableChanges In changes
                        Dim tableName As String = change.Table.TableName
                        Dim keys() As String = change.KeyColumns
                        If Not TableExists(connection, tableName) Then CreateTable(connection, transaction, tableName, change.DownloadedInserts, keys)
                        Dim targets As New List(Of String) From {tableName}
                        If change.Table.SyncDirection = SyncDirection.Bidirectional Then
                            Dim snapshot As String = SnapshotTable(tableName)
                            If Not TableExists(connection, snapshot) Then
                                CreateTable(connection, transaction, snapshot, Query(connection, transaction, "SELECT * FROM [" & tableName & "] WHERE 1 = 0"), keys)
                            End If
                            Execute(connection, transaction, "DELETE FROM [" & snapshot & "]")
                            Execute(connection, transaction, "INSERT INTO [" & snapshot & "] SELECT * FROM [" & tableName & "]")
                            targets.Add(snapshot)
                        End If
                        Dim keyMatch As String = String.Join(" AND ", keys.Select(Function(k, i) "[" & k & "] = @p" & i))
                        For Each target As String In targets
                            ' Every downloaded row replaces the local row of its keys by a delete
                            ' and an insert, with no conflict check; the real client provider
                            ' detects client-side conflicts and raises its own ApplyChangeFailed
                            ' event.
                            For Each row As DataRow In change.DownloadedDeletes.Rows.Cast(Of DataRow)().Concat(change.DownloadedInserts.Rows.Cast(Of DataRow)()).Concat(change.DownloadedUpdates.Rows.Cast(Of DataRow)())
                                Execute(connection, transaction, "DELETE FROM [" & target & "] WHERE " & keyMatch, keys.Select(Function(k) row(k)).ToArray())
                                If row.Table Is change.DownloadedDeletes Then Continue For
                                Dim columns As DataColumn() = row.Table.Columns.Cast(Of DataColumn)().ToArray()
                                Execute(connection, transaction, "INSERT INTO [" & target & "] (" & String.Join(", ", columns.Select(Function(c) "[" & c.ColumnName & "]")) & ") VALUES (" & String.Join(", ", columns.Select(Function(c, i) "@p" & i)) & ")", row.ItemArray)
                            Next
                        Next
                        Execute(connection, transaction, "DELETE FROM [" & AnchorTable & "] WHERE [TableName] = @p0", tableName)
                        Execute(connection, transaction, "INSERT INTO [" & AnchorTable & "] ([TableName], [ReceivedAnchor]) VALUES (@p0, @p1)", tableName, newAnchor)
                    Next
                    transaction.Commit()
                End Using
            End Using
        End Sub

        Private Shared Function TableExists(ByVal connection As SqlCeConnection, ByVal tableName As String) As Boolean
            Return connection.GetSchema("Tables").Rows.Cast(Of DataRow)().Any(Function(r) String.Equals(CStr(r("TABLE_NAME")), tableName, StringComparison.OrdinalIgnoreCase))
        End Function

        ' A table with the given columns, in SQL Server Compact's types, keyed by the key columns.
        Private Shared Sub CreateTable(ByVal connection As SqlCeConnection, ByVal transaction As SqlCeTransaction, ByVal tableName As String, ByVal columns As DataTable, ByVal keys() As String)
            ' Column types come from the .NET types of the given columns through this fixed map,
            ' so decimal becomes money and string becomes nvarchar(4000). Any other type, such as
            ' Byte(), throws KeyNotFoundException. The real client builds its tables from the
            ' schema the server sends.
            Dim types As New Dictionary(Of Type, String) From {
                {GetType(Integer), "int"}, {GetType(Long), "bigint"}, {GetType(Short), "smallint"}, {GetType(Byte), "tinyint"},
                {GetType(Boolean), "bit"}, {GetType(DateTime), "datetime"}, {GetType(Guid), "uniqueidentifier"},
                {GetType(Decimal), "money"}, {GetType(Double), "float"}, {GetType(String), "nvarchar(4000)"}}
            Dim definitions As IEnumerable(Of String) = columns.Columns.Cast(Of DataColumn)().Select(Function(c) "[" & c.ColumnName & "] " & types(c.DataType) & If(keys.Contains(c.ColumnName, StringComparer.OrdinalIgnoreCase), " NOT NULL", ""))
            Execute(connection, transaction, "CREATE TABLE [" & tableName & "] (" & String.Join(", ", definitions) & ", PRIMARY KEY (" & String.Join(", ", keys.Select(Function(k) "[" & k & "]")) & "))")
        End Sub

        Private Shared Function CreateCommand(ByVal connection As SqlCeConnection, ByVal transaction As SqlCeTransaction, ByVal sql As String, ByVal values() As Object) As SqlCeCommand
            Dim command As New SqlCeCommand() With {.Connection = connection, .Transaction = transaction, .CommandText = sql}
            For i As Integer = 0 To values.Length - 1
                command.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p" & i, .Value = values(i)})
            Next
            Return command
        End Function

        Private Shared Sub Execute(ByVal connection As SqlCeConnection, ByVal transaction As SqlCeTransaction, ByVal sql As String, ByVal ParamArray values() As Object)
            Using command As SqlCeCommand = CreateCommand(connection, transaction, sql, values)
                command.ExecuteNonQuery()
            End Using
        End Sub

        Private Shared Function Query(ByVal connection As SqlCeConnection, ByVal transaction As SqlCeTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim table As New DataTable()
            Using command As SqlCeCommand = CreateCommand(connection, transaction, sql, values), reader As IDataReader = command.ExecuteReader()
                table.Load(reader)
            End Using
            Return table
        End Function

    End Class

End Namespace
