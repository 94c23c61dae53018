Imports Microsoft.Synchronization.Data.Server

Public Class EmployeeSyncAdapter
    Inherits Microsoft.Synchronization.Data.Server.SyncAdapter

    Public Sub New()
        MyBase.New()
        Me.InitializeCommands
        Me.InitializeAdapterProperties
        
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitializeCommands()
        Me.InsertCommand = New System.Data.SqlClient.SqlCommand
        ' EmployeeID comes from the caller rather than from the identity column, so
        ' IDENTITY_INSERT is switched on around the insert to let the server row keep the client's
        ' key. @@rowcount is copied into @sync_row_count before IDENTITY_INSERT is switched off,
        ' because a SET statement resets @@rowcount to 0 and the upload would then look like a
        ' failed insert.
        Me.InsertCommand.CommandText = " SET IDENTITY_INSERT dbo.Employee ON INSERT INTO dbo.Employee ([EmployeeID], [Nat"& _
"ionalIDNumber], [ContactID], [LoginID], [ManagerID], [Title], [BirthDate], [Marita"& _
"lStatus], [Gender], [HireDate], [SalariedFlag], [VacationHours], [SickLeaveHours]"& _
", [CurrentFlag], [rowguid], [ModifiedDate], [LastEditDate], [CreationDate]) VALUE"& _
"S (@EmployeeID, @NationalIDNumber, @ContactID, @LoginID, @ManagerID, @Title, @Bir"& _
"thDate, @MaritalStatus, @Gender, @HireDate, @SalariedFlag, @VacationHours, @SickL"& _
"eaveHours, @CurrentFlag, @rowguid, @ModifiedDate, @LastEditDate, @CreationDate) S"& _
"ET @sync_row_count = @@rowcount SET IDENTITY_INSERT dbo.Employee OFF "
        Me.InsertCommand.CommandType = System.Data.CommandType.Text
        ' Parameter names match the column names so the library can fill each one from the
        ' same-named column of the uploaded row; SqlClient binds parameters by name, so their
        ' order in this collection does not matter.
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NationalIDNumber", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ContactID", System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LoginID", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ManagerID", System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Title", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@BirthDate", System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@MaritalStatus", System.Data.SqlDbType.NChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Gender", System.Data.SqlDbType.NChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@HireDate", System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SalariedFlag", System.Data.SqlDbType.Bit))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@VacationHours", System.Data.SqlDbType.SmallInt))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SickLeaveHours", System.Data.SqlDbType.SmallInt))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CurrentFlag", System.Data.SqlDbType.Bit))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@rowguid", System.Data.SqlDbType.UniqueIdentifier))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ModifiedDate", System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LastEditDate", System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CreationDate", System.Data.SqlDbType.DateTime))
        ' @sync_row_count is the output the library reads after each apply command: 1 means the
        ' row was written, and 0 makes the library treat the change as failed or conflicting
        ' rather than silently dropping it.
        Dim InsertCommand_sync_row_countParam As System.Data.SqlClient.SqlParameter = New System.Data.SqlClient.SqlParameter("@sync_row_count", System.Data.SqlDbType.Int)
        InsertCommand_sync_row_countParam.Direction = System.Data.ParameterDirection.Output
        Me.InsertCommand.Parameters.Add(InsertCommand_sync_row_countParam)
        Me.DeleteCommand = New System.Data.SqlClient.SqlCommand
        ' The row is deleted only if the server copy has not been edited since the client's last
        ' download, or if the library retries with @sync_force_write = 1 during conflict
        ' resolution. Example: with the last received anchor at 10:00 and a server LastEditDate of
        ' 10:03, the WHERE fails, @sync_row_count is 0 and the delete is reported as a conflict
        ' instead of discarding the server's newer edit. A row that no longer exists also gives 0.
        Me.DeleteCommand.CommandText = "DELETE FROM dbo.Employee WHERE ([EmployeeID] = @EmployeeID) AND (@sync_force_"& _
"write = 1 OR ([LastEditDate] <= @sync_last_received_anchor)) SET @sync_row_count "& _
"= @@rowcount"
        Me.DeleteCommand.CommandType = System.Data.CommandType.Text
        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))
        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_force_write", System.Data.SqlDbType.Bit))
        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))
        Dim DeleteCommand_sync_row_countParam As System.Data.SqlClient.SqlParameter = New System.Data.SqlClient.SqlParameter("@sync_row_count", System.Data.SqlDbType.Int)
        DeleteCommand_sync_row_countParam.Direction = System.Data.ParameterDirection.Output
        Me.DeleteCommand.Parameters.Add(DeleteCommand_sync_row_countParam)
        Me.UpdateCommand = New System.Data.SqlClient.SqlCommand
        ' Uses the same guard as the delete: with the last received anchor at 10:00, a server row
        ' edited at 09:58 is overwritten, while one edited at 10:01 is left alone and counted as 0
        ' so the conflict can be resolved. EmployeeID appears only in the WHERE clause, so this
        ' command never changes the key of an existing row.
        Me.UpdateCommand.CommandText = "UPDATE dbo.Employee SET [NationalIDNumber] = @NationalIDNumber, [ContactID] "& _
"= @ContactID, [LoginID] = @LoginID, [ManagerID] = @ManagerID, [Title] = @Title, ["& _
"BirthDate] = @BirthDate, [MaritalStatus] = @MaritalStatus, [Gender] = @Gender, [H"& _
"ireDate] = @HireDate, [SalariedFlag] = @SalariedFlag, [VacationHours] = @Vacation"& _
"Hours, [SickLeaveHours] = @SickLeaveHours, [CurrentFlag] = @CurrentFlag, [rowguid"& _
"] = @rowguid, [ModifiedDate] = @ModifiedDate, [LastEditDate] = @LastEditDate, [Cr"& _
"eationDate] = @CreationDate WHERE ([EmployeeID] = @EmployeeID) AND (@sync_force_w"& _
"rite = 1 OR ([LastEditDate] <= @sync_last_received_anchor)) SET @sync_row_count ="& _
" @@rowcount"
        Me.UpdateCommand.CommandType = System.Data.CommandType.Text
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NationalIDNumber", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ContactID", System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LoginID", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ManagerID", System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Title", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@BirthDate", System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@MaritalStatus", System.Data.SqlDbType.NChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Gender", System.Data.SqlDbType.NChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@HireDate", System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SalariedFlag", System.Data.SqlDbType.Bit))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@VacationHours", System.Data.SqlDbType.SmallInt))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SickLeaveHours", System.Data.SqlDbType.SmallInt))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CurrentFlag", System.Data.SqlDbType.Bit))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@rowguid", System.Data.SqlDbType.UniqueIdentifier))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ModifiedDate", System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LastEditDate", System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CreationDate", System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_force_write", System.Data.SqlDbType.Bit))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))
        Dim UpdateCommand_sync_row_countParam As System.Data.SqlClient.SqlParameter = New System.Data.SqlClient.SqlParameter("@sync_row_count", System.Data.SqlDbType.Int)
        UpdateCommand_sync_row_countParam.Direction = System.Data.ParameterDirection.Output
        Me.UpdateCommand.Parameters.Add(UpdateCommand_sync_row_countParam)
        ' Used when an upload affects no rows, to check whether the server has deleted the row; it
        ' reads the tombstone table because a deleted row is no longer in dbo.Employee.
        Me.SelectConflictDeletedRowsCommand = New System.Data.SqlClient.SqlCommand
        Me.SelectConflictDeletedRowsCommand.CommandText = "SELECT [EmployeeID], [DeletionDate] FROM dbo.Employee_Tombstone WHERE ([Emplo"& _
"yeeID] = @EmployeeID)"
        Me.SelectConflictDeletedRowsCommand.CommandType = System.Data.CommandType.Text
        Me.SelectConflictDeletedRowsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))
        ' Returns the server's current version of the row with all columns, so the conflict
        ' handler can compare it with the client's change; an empty result means the row is not in
        ' dbo.Employee.
        Me.SelectConflictUpdatedRowsCommand = New System.Data.SqlClient.SqlCommand
        Me.SelectConflictUpdatedRowsCommand.CommandText = "SELECT [EmployeeID], [NationalIDNumber], [ContactID], [LoginID], [ManagerID], [Ti"& _
"tle], [BirthDate], [MaritalStatus], [Gender], [HireDate], [SalariedFlag], [Vacati"& _
"onHours], [SickLeaveHours], [CurrentFlag], [rowguid], [ModifiedDate], [LastEditDa"& _
"te], [CreationDate] FROM dbo.Employee WHERE ([EmployeeID] = @EmployeeID)"
        Me.SelectConflictUpdatedRowsCommand.CommandType = System.Data.CommandType.Text
        Me.SelectConflictUpdatedRowsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))
        Me.SelectIncrementalInsertsCommand = New System.Data.SqlClient.SqlCommand
        ' New rows for download are those whose CreationDate falls in the half-open window (last
        ' anchor, new anchor]. With anchors 10:00 and 10:05, a row created at 10:05 is sent now,
        ' and one created at exactly 10:00 was sent last time, so consecutive syncs neither repeat
        ' nor skip a row.
        Me.SelectIncrementalInsertsCommand.CommandText = "SELECT [EmployeeID], [NationalIDNumber], [ContactID], [LoginID], [ManagerID], [Ti"& _
"tle], [BirthDate], [MaritalStatus], [Gender], [HireDate], [SalariedFlag], [Vacati"& _
"onHours], [SickLeaveHours], [CurrentFlag], [rowguid], [ModifiedDate], [LastEditDa"& _
"te], [CreationDate] FROM dbo.Employee WHERE ([CreationDate] > @sync_last_rece"& _
"ived_anchor AND [CreationDate] <= @sync_new_received_anchor)"
        Me.SelectIncrementalInsertsCommand.CommandType = System.Data.CommandType.Text
        Me.SelectIncrementalInsertsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalInsertsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalDeletesCommand = New System.Data.SqlClient.SqlCommand
        ' Deletions come from the tombstone table over the same window. @sync_initialized is 0 on
        ' a client's first sync, so no deletes are sent while the client holds no earlier copy of
        ' the data to remove rows from.
        Me.SelectIncrementalDeletesCommand.CommandText = "SELECT [EmployeeID], [DeletionDate] FROM dbo.Employee_Tombstone WHERE (@sync_"& _
"initialized = 1 AND [DeletionDate] > @sync_last_received_anchor AND [DeletionDate"& _
"] <= @sync_new_received_anchor)"
        Me.SelectIncrementalDeletesCommand.CommandType = System.Data.CommandType.Text
        Me.SelectIncrementalDeletesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_initialized", System.Data.SqlDbType.Bit))
        Me.SelectIncrementalDeletesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalDeletesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalUpdatesCommand = New System.Data.SqlClient.SqlCommand
        ' An edited row is sent as an update only if it was created no later than the last anchor.
        ' Example with window (10:00, 10:05]: a row created at 10:02 and edited at 10:04 matches
        ' the insert query and is excluded here, so the client receives it once as an insert
        ' rather than as an update of a row it does not have.
        Me.SelectIncrementalUpdatesCommand.CommandText = "SELECT [EmployeeID], [NationalIDNumber], [ContactID], [LoginID], [ManagerID], [Ti"& _
"tle], [BirthDate], [MaritalStatus], [Gender], [HireDate], [SalariedFlag], [Vacati"& _
"onHours], [SickLeaveHours], [CurrentFlag], [rowguid], [ModifiedDate], [LastEditDa"& _
"te], [CreationDate] FROM dbo.Employee WHERE ([LastEditDate] > @sync_last_rece"& _
"ived_anchor AND [LastEditDate] <= @sync_new_received_anchor AND [CreationDate] <="& _
" @sync_last_received_anchor)"
        Me.SelectIncrementalUpdatesCommand.CommandType = System.Data.CommandType.Text
        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", System.Data.SqlDbType.DateTime))
        
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitializeAdapterProperties()
        ' The library pairs this adapter with the client sync table of the same name, so this
        ' value must stay equal to the TableName set in the agent's EmployeeSyncTable.
        Me.TableName = "Employee"
    End Sub
End Class
