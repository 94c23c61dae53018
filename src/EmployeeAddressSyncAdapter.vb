' Maps the EmployeeAddress table and its EmployeeAddress_Tombstone table onto the eight commands a
' server sync adapter runs, so that a sync provider can send incremental changes out and apply
' incoming changes. The constructor builds every command first and then sets the table name. The
' provider fills the @sync_ parameters and the EmployeeID/AddressID key parameters before each
' run, and reads back the output row counts afterwards. Change detection compares three columns
' against the last and new anchors: CreationDate finds new rows, LastEditDate finds edited rows,
' and DeletionDate in the tombstone table finds removed rows.
Option Strict Off
Option Explicit On

Public Class EmployeeAddressSyncAdapter

    Inherits Microsoft.Synchronization.Data.Server.SyncAdapter

#Region "Constructor"

    ''' <summary>
    ''' InitializeCommands runs before InitializeAdapterProperties, so a newly built adapter already
    ''' has all its commands and its table name and can be added straight to a provider's
    ''' SyncAdapters.
    ''' </summary>
    Public Sub New()

        MyBase.New()
        Me.InitializeCommands()
        Me.InitializeAdapterProperties()

    End Sub

#End Region

#Region "Command Initializations"

    ''' <summary>
    ''' Builds each command as plain SQL text with one typed parameter per placeholder. SqlClient
    ''' binds these parameters by name, so every name must match its placeholder exactly, while the
    ''' order within the collection does not matter.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeCommands()

        ' 
        ' Insert Command
        '
        Me.InsertCommand = New System.Data.SqlClient.SqlCommand()
        ' Inserts an incoming row with all six columns, keeping the sender's CreationDate and
        ' LastEditDate, then copies @@rowcount into @sync_row_count. That count is how the
        ' provider learns whether the row was applied: 1 means applied, 0 means not.
        Me.InsertCommand.CommandText = "INSERT INTO dbo.EmployeeAddress ([EmployeeID], [AddressID], [rowguid], [ModifiedDa" & _
            "te], [LastEditDate], [CreationDate]) VALUES (@EmployeeID, @AddressID, @rowguid, " & _
            "@ModifiedDate, @LastEditDate, @CreationDate) SET @sync_row_count = @@rowcount"
        Me.InsertCommand.CommandType = System.Data.CommandType.Text


        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))

        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@AddressID", System.Data.SqlDbType.Int))

        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@rowguid", System.Data.SqlDbType.UniqueIdentifier))

        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ModifiedDate", System.Data.SqlDbType.DateTime))

        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LastEditDate", System.Data.SqlDbType.DateTime))

        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CreationDate", System.Data.SqlDbType.DateTime))

        ' The parameter must be marked Output, or the value the SQL assigns to @sync_row_count
        ' does not come back to the caller.
        Dim InsertCommand_sync_row_countParam As System.Data.SqlClient.SqlParameter = New System.Data.SqlClient.SqlParameter("@sync_row_count", System.Data.SqlDbType.Int)

        InsertCommand_sync_row_countParam.Direction = System.Data.ParameterDirection.Output
        Me.InsertCommand.Parameters.Add(InsertCommand_sync_row_countParam)

        ' 
        ' Delete Command
        ' 
        Me.DeleteCommand = New System.Data.SqlClient.SqlCommand()
        ' Deletes by the composite key EmployeeID plus AddressID. The delete runs only if the
        ' server row has not been edited since the last sync (LastEditDate <= last received
        ' anchor) or if @sync_force_write is 1. Example: last anchor 10:00 and server row edited
        ' at 10:30; the guard fails, no row is deleted, and @sync_row_count returns 0.
        Me.DeleteCommand.CommandText = "DELETE FROM dbo.EmployeeAddress WHERE ([EmployeeID] = @EmployeeID AND [AddressID]" & _
            " = @AddressID) AND (@sync_force_write = 1 OR ([LastEditDate] <= @sync_last_recei" & _
            "ved_anchor)) SET @sync_row_count = @@rowcount"
        Me.DeleteCommand.CommandType = System.Data.CommandType.Text


        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))

        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@AddressID", System.Data.SqlDbType.Int))

        ' When @sync_force_write is 1, the OR short-circuits the LastEditDate guard, so the delete
        ' goes ahead even against a newer server row.
        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_force_write", System.Data.SqlDbType.Bit))

        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))

        Dim DeleteCommand_sync_row_countParam As System.Data.SqlClient.SqlParameter = New System.Data.SqlClient.SqlParameter("@sync_row_count", System.Data.SqlDbType.Int)

        DeleteCommand_sync_row_countParam.Direction = System.Data.ParameterDirection.Output
        Me.DeleteCommand.Parameters.Add(DeleteCommand_sync_row_countParam)

        ' 
        ' Update Command
        '
        Me.UpdateCommand = New System.Data.SqlClient.SqlCommand()
        ' Overwrites the four non-key columns under the same guard as the delete. The key columns
        ' appear only in the WHERE clause, so an update never moves a row to a different
        ' EmployeeID/AddressID pair. With a last anchor of 10:00, a row last edited at 09:50 is
        ' updated, while one edited at 10:05 is left alone unless force write is 1.
        Me.UpdateCommand.CommandText = "UPDATE dbo.EmployeeAddress SET [rowguid] = @rowguid, [ModifiedDate] = @ModifiedDa" & _
            "te, [LastEditDate] = @LastEditDate, [CreationDate] = @CreationDate WHERE ([Emplo" & _
            "yeeID] = @EmployeeID AND [AddressID] = @AddressID) AND (@sync_force_write = 1 OR" & _
            " ([LastEditDate] <= @sync_last_received_anchor)) SET @sync_row_count = @@rowcount" & _
            ""
        Me.UpdateCommand.CommandType = System.Data.CommandType.Text

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@rowguid", System.Data.SqlDbType.UniqueIdentifier))

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ModifiedDate", System.Data.SqlDbType.DateTime))

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LastEditDate", System.Data.SqlDbType.DateTime))

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CreationDate", System.Data.SqlDbType.DateTime))

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@AddressID", System.Data.SqlDbType.Int))

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_force_write", System.Data.SqlDbType.Bit))

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))

        Dim UpdateCommand_sync_row_countParam As System.Data.SqlClient.SqlParameter = New System.Data.SqlClient.SqlParameter("@sync_row_count", System.Data.SqlDbType.Int)

        UpdateCommand_sync_row_countParam.Direction = System.Data.ParameterDirection.Output
        Me.UpdateCommand.Parameters.Add(UpdateCommand_sync_row_countParam)

        '
        ' Select Conflict Deleted Rows
        ' 
        Me.SelectConflictDeletedRowsCommand = New System.Data.SqlClient.SqlCommand()
        ' Fetches the tombstone, if one exists, for the key of a change. This lets the provider
        ' see that the server has already deleted the row the change targets.
        Me.SelectConflictDeletedRowsCommand.CommandText = "SELECT [EmployeeID], [AddressID], [DeletionDate] FROM dbo.EmployeeAddress_Tombston" & _
            "e WHERE ([EmployeeID] = @EmployeeID AND [AddressID] = @AddressID)"
        Me.SelectConflictDeletedRowsCommand.CommandType = System.Data.CommandType.Text

        Me.SelectConflictDeletedRowsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))

        Me.SelectConflictDeletedRowsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@AddressID", System.Data.SqlDbType.Int))

        '
        ' Select Conflict Updated Rows
        ' 
        Me.SelectConflictUpdatedRowsCommand = New System.Data.SqlClient.SqlCommand()
        ' Returns the current server row for the same key, which gives the provider the server
        ' side of a conflict. It has no anchor filter, so the row is returned whatever its edit
        ' time.
        Me.SelectConflictUpdatedRowsCommand.CommandText = "SELECT [EmployeeID], [AddressID], [rowguid], [ModifiedDate], [LastEditDate], [Crea" & _
            "tionDate] FROM dbo.EmployeeAddress WHERE ([EmployeeID] = @EmployeeID AND [Addres" & _
            "sID] = @AddressID)"
        Me.SelectConflictUpdatedRowsCommand.CommandType = System.Data.CommandType.Text

        Me.SelectConflictUpdatedRowsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))

        Me.SelectConflictUpdatedRowsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@AddressID", System.Data.SqlDbType.Int))

        '
        ' Select Incremental Inserts
        ' 
        Me.SelectIncrementalInsertsCommand = New System.Data.SqlClient.SqlCommand()
        ' Selects rows created within the window (last anchor, new anchor]. The lower bound is
        ' exclusive, so rows sent in the previous sync are not sent again. The upper bound is
        ' inclusive, so a row stamped exactly at the new anchor goes out now rather than next
        ' time. Example: anchors 10:00 and 11:00; a row created at 10:00 is skipped and one
        ' created at 11:00 is sent.
        Me.SelectIncrementalInsertsCommand.CommandText = "SELECT [EmployeeID], [AddressID], [rowguid], [ModifiedDate], [LastEditDate], [Crea" & _
            "tionDate] FROM dbo.EmployeeAddress WHERE ([CreationDate] > @sync_last_received_a" & _
            "nchor AND [CreationDate] <= @sync_new_received_anchor)"
        Me.SelectIncrementalInsertsCommand.CommandType = System.Data.CommandType.Text

        Me.SelectIncrementalInsertsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))

        Me.SelectIncrementalInsertsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", System.Data.SqlDbType.DateTime))

        '
        ' Select Incremental Deletes
        ' 
        Me.SelectIncrementalDeletesCommand = New System.Data.SqlClient.SqlCommand()
        ' Selects tombstones within the same window, but only when @sync_initialized is 1. When it
        ' is 0 the WHERE clause is false for every row, so a first sync receives no deletes at
        ' all.
        Me.SelectIncrementalDeletesCommand.CommandText = "SELECT [EmployeeID], [AddressID], [DeletionDate] FROM dbo.EmployeeAddress_Tombston" & _
            "e WHERE (@sync_initialized = 1 AND [DeletionDate] > @sync_last_received_anchor A" & _
            "ND [DeletionDate] <= @sync_new_received_anchor)"
        Me.SelectIncrementalDeletesCommand.CommandType = System.Data.CommandType.Text

        Me.SelectIncrementalDeletesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_initialized", System.Data.SqlDbType.Bit))

        Me.SelectIncrementalDeletesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))

        Me.SelectIncrementalDeletesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", System.Data.SqlDbType.DateTime))

        '
        ' Select Incremental Updates
        ' 
        Me.SelectIncrementalUpdatesCommand = New System.Data.SqlClient.SqlCommand()
        ' Selects rows edited within the window whose CreationDate is at or before the last
        ' anchor. Rows created after that anchor are already returned by the incremental inserts
        ' command, so they are excluded here. Example: anchors 10:00 and 11:00, row created at
        ' 10:20 and edited at 10:40; it is sent once, as an insert only.
        Me.SelectIncrementalUpdatesCommand.CommandText = "SELECT [EmployeeID], [AddressID], [rowguid], [ModifiedDate], [LastEditDate], [Crea" & _
            "tionDate] FROM dbo.EmployeeAddress WHERE ([LastEditDate] > @sync_last_received_a" & _
            "nchor AND [LastEditDate] <= @sync_new_received_anchor AND [CreationDate] <= @syn" & _
            "c_last_received_anchor)"
        Me.SelectIncrementalUpdatesCommand.CommandType = System.Data.CommandType.Text

        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))

        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", System.Data.SqlDbType.DateTime))

    End Sub

#End Region

#Region "Adapter Property Initializations"

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeAdapterProperties()

        ' This is the name under which the adapter's changes are matched to a sync table, so it
        ' must match the table name used for this table elsewhere in the sync setup.
        MyBase.TableName = "EmployeeAddress"

    End Sub

#End Region

End Class
