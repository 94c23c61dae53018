''' <summary>
''' The server commands of LocalDataCache1ServerSyncProvider and EmployeeSyncAdapter, run through
''' System.Data.SqlClient against the SQL Server stand-in.
''' </summary>
Public Class ServerCommandTests

    ''' <summary>
    ''' Binds the command to the open connection, sets parameters from alternating name and value
    ''' arguments, and loads what the command returns into a table. Parameters that are not named
    ''' keep their values from the command's last run, and later steps rely on that. An odd number
    ''' of arguments fails on the missing value.
    ''' </summary>
    Private Shared Function Run(ByVal command As IDbCommand, ByVal connection As SqlConnection, ByVal ParamArray values() As Object) As DataTable
        command.Connection = connection
        For i As Integer = 0 To values.Length - 1 Step 2
            CType(command.Parameters(CStr(values(i))), IDataParameter).Value = values(i + 1)
        Next
        Dim table As New DataTable()
        ' Output parameters such as the new anchor and the row count are read only after this
        ' reader is disposed, when SqlClient fills them.
        Using reader As IDataReader = command.ExecuteReader()
            table.Load(reader)
        End Using
        Return table
    End Function

    ' The parameters named after the row's columns take its values.
    Private Shared Function WithRow(ByVal command As IDbCommand, ByVal row As DataRow) As IDbCommand
        For Each parameter As IDataParameter In command.Parameters
            Dim column As String = parameter.ParameterName.TrimStart("@"c)
            ' Parameters with no matching column, such as the sync_ session values, are left as
            ' they were.
            If row.Table.Columns.Contains(column) Then parameter.Value = row(column)
        Next
        Return command
    End Function

    Private Shared Function NewAnchor(ByVal provider As LocalDataCache1ServerSyncProvider) As Date
        ' The rows returned are ignored; the anchor comes back in the output parameter.
        Run(provider.SelectNewAnchorCommand, CType(provider.Connection, SqlConnection))
        Return CDate(CType(provider.SelectNewAnchorCommand.Parameters("@sync_new_received_anchor"), IDataParameter).Value)
    End Function

    Private Shared Function RowCount(ByVal command As IDbCommand) As Integer
        ' Holds the number of rows affected by the command's last run.
        Return CInt(CType(command.Parameters("@sync_row_count"), IDataParameter).Value)
    End Function

    <Fact>
    Public Sub TheNewAnchorIsTheServersUtcTimeAndTheIncrementalSelectsReturnTheRowsOfTheirWindow()
        NewCache()
        Dim provider As New LocalDataCache1ServerSyncProvider(ServerConnectionString)
        Dim adapter As EmployeeSyncAdapter = provider.EmployeeSyncAdapter
        Using connection As SqlConnection = CType(provider.Connection, SqlConnection)
            connection.Open()
            ' The pauses give each anchor and each change a distinct server time, so every change
            ' falls clearly inside or outside a window.
            Threading.Thread.Sleep(20)
            Dim before As Date = NewAnchor(provider)
            Assert.InRange(before, Date.UtcNow.AddMinutes(-1), Date.UtcNow.AddMinutes(1))
            Threading.Thread.Sleep(20)
            Dim employeeId As Integer = AddServerEmployee(UniqueId())
            ' Inserted and deleted inside the window from before to after, so the row must appear
            ' only as a delete.
            ServerQuery("DELETE FROM dbo.Employee WHERE EmployeeID = @p0", employeeId)
            Threading.Thread.Sleep(20)
            Dim after As Date = NewAnchor(provider)
            Threading.Thread.Sleep(20)
            Dim inserts As DataTable = Run(adapter.SelectIncrementalInsertsCommand, connection, "@sync_last_received_anchor", before, "@sync_new_received_anchor", after)
            Assert.Equal(0, inserts.Rows.Count)
            ' A client that is not yet initialized gets no deletes, even inside the window; the
            ' same call with True returns the row.
            Dim deletes As DataTable = Run(adapter.SelectIncrementalDeletesCommand, connection, "@sync_initialized", False, "@sync_last_received_anchor", before, "@sync_new_received_anchor", after)
            Assert.Equal(0, deletes.Rows.Count)
            deletes = Run(adapter.SelectIncrementalDeletesCommand, connection, "@sync_initialized", True, "@sync_last_received_anchor", before, "@sync_new_received_anchor", after)
            Assert.Equal(employeeId, CInt(deletes.Rows.Cast(Of DataRow)().Single()("EmployeeID")))
            Dim kept As Integer = AddServerEmployee(UniqueId())
            Threading.Thread.Sleep(20)
            ' The window now starts at after, so only the row added since then is returned.
            inserts = Run(adapter.SelectIncrementalInsertsCommand, connection, "@sync_last_received_anchor", after, "@sync_new_received_anchor", NewAnchor(provider))
            Assert.Equal(kept, CInt(inserts.Rows.Cast(Of DataRow)().Single()("EmployeeID")))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateAndDeleteTouchNoRowChangedSinceTheLastAnchorUnlessTheWriteIsForced()
        NewCache()
        Dim provider As New LocalDataCache1ServerSyncProvider(ServerConnectionString)
        Dim adapter As EmployeeSyncAdapter = provider.EmployeeSyncAdapter
        Dim employeeId As Integer = AddServerEmployee(UniqueId())
        Using connection As SqlConnection = CType(provider.Connection, SqlConnection)
            connection.Open()
            ' The server's current row supplies every column parameter of the update through
            ' WithRow.
            Dim server As DataRow = Run(adapter.SelectConflictUpdatedRowsCommand, connection, "@EmployeeID", employeeId).Rows(0)
            Dim lastAnchor As Date = NewAnchor(provider)
            Threading.Thread.Sleep(20)
            ' Edited after lastAnchor, so the client's update below conflicts with it.
            ServerQuery("UPDATE dbo.Employee SET Title = @p0 WHERE EmployeeID = @p1", "Edited on the server", employeeId)
            Dim update As IDbCommand = WithRow(adapter.UpdateCommand, server)
            Run(update, connection, "@Title", "Edited on the client", "@sync_force_write", False, "@sync_last_received_anchor", lastAnchor)
            Assert.Equal(0, RowCount(update))
            Assert.Equal("Edited on the server", ServerTitle(employeeId))
            ' Only the force flag changes; the other parameters keep the values set on the
            ' previous run.
            Run(update, connection, "@sync_force_write", True)
            Assert.Equal(1, RowCount(update))
            Assert.Equal("Edited on the client", ServerTitle(employeeId))
            ' The forced update also happened after lastAnchor, so the unforced delete is refused
            ' as well.
            Run(adapter.DeleteCommand, connection, "@EmployeeID", employeeId, "@sync_force_write", False, "@sync_last_received_anchor", lastAnchor)
            Assert.Equal(0, RowCount(adapter.DeleteCommand))
            Run(adapter.DeleteCommand, connection, "@sync_force_write", True)
            Assert.Equal(1, RowCount(adapter.DeleteCommand))
            Assert.Null(ServerTitle(employeeId))
        End Using
    End Sub

End Class
