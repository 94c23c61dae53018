' Maps the EmployeePayHistory table and its EmployeePayHistory_Tombstone table onto the commands a
' server sync adapter runs, to send and apply incremental changes for pay history rows. Rows are
' identified by the pair EmployeeID plus RateChangeDate, and every key-based command binds both.
' The constructor builds all the commands and then sets the table name. The provider supplies the
' anchors, the force-write flag and the key values, and reads @sync_row_count back from the
' insert, update and delete commands. New, edited and deleted rows are found by CreationDate,
' LastEditDate and the tombstone's DeletionDate respectively.
Option Strict Off
Option Explicit On

Public Class EmployeePayHistorySyncAdapter

    Inherits Microsoft.Synchronization.Data.Server.SyncAdapter

#Region "Constructor"

    ''' <summary>
    ''' Commands are built before the table name is set, so the adapter is fully configured by the
    ''' time the constructor returns.
    ''' </summary>
    Public Sub New()

        MyBase.New()
        Me.InitializeCommands()
        Me.InitializeAdapterProperties()

    End Sub

#End Region

#Region "Command Initializations"

    ''' <summary>
    ''' Each command uses plain SQL text. Every placeholder has a parameter of the same name and a
    ''' SQL type that matches its column: Int for EmployeeID, DateTime for the dates, Money for Rate
    ''' and TinyInt for PayFrequency.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeCommands()

        ' 
        ' Insert Command
        '
        Me.InsertCommand = New System.Data.SqlClient.SqlCommand()
        ' Inserts all seven columns of an incoming row, then reports @@rowcount through
        ' @sync_row_count, so the provider can tell whether the insert took effect.
        Me.InsertCommand.CommandText = "INSERT INTO dbo.EmployeePayHistory ([EmployeeID], [RateChangeDate], [Rate], [PayFr" & _
            "equency], [ModifiedDate], [LastEditDate], [CreationDate]) VALUES (@EmployeeID, @R" & _
            "ateChangeDate, @Rate, @PayFrequency, @ModifiedDate, @LastEditDate, @CreationDate" & _
            ") SET @sync_row_count = @@rowcount"
        Me.InsertCommand.CommandType = System.Data.CommandType.Text


        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))

        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RateChangeDate", System.Data.SqlDbType.DateTime))

        ' Money maps to the SQL money type, which holds four decimal places, so the rate is stored
        ' at that precision.
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Rate", System.Data.SqlDbType.Money))

        ' TinyInt holds 0 to 255, so a PayFrequency value outside that range cannot be bound to
        ' this parameter.
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@PayFrequency", System.Data.SqlDbType.TinyInt))

        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ModifiedDate", System.Data.SqlDbType.DateTime))

        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LastEditDate", System.Data.SqlDbType.DateTime))

        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CreationDate", System.Data.SqlDbType.DateTime))

        ' This parameter must be Output, so that the count set by the trailing SET statement is
        ' returned to the provider rather than left inside the batch.
        Dim InsertCommand_sync_row_countParam As System.Data.SqlClient.SqlParameter = New System.Data.SqlClient.SqlParameter("@sync_row_count", System.Data.SqlDbType.Int)

        InsertCommand_sync_row_countParam.Direction = System.Data.ParameterDirection.Output
        Me.InsertCommand.Parameters.Add(InsertCommand_sync_row_countParam)

        ' 
        ' Delete Command
        ' 
        Me.DeleteCommand = New System.Data.SqlClient.SqlCommand()
        ' Deletes the row matching both key parts, but only if the server copy was last edited at
        ' or before the last received anchor, or if @sync_force_write is 1. Because RateChangeDate
        ' is part of the key, the value passed must equal the stored DateTime exactly for a match.
        ' Example: last anchor 10:00 and server edit at 10:15; zero rows are deleted and
        ' @sync_row_count returns 0.
        Me.DeleteCommand.CommandText = "DELETE FROM dbo.EmployeePayHistory WHERE ([EmployeeID] = @EmployeeID AND [RateCha" & _
            "ngeDate] = @RateChangeDate) AND (@sync_force_write = 1 OR ([LastEditDate] <= @sy" & _
            "nc_last_received_anchor)) SET @sync_row_count = @@rowcount"
        Me.DeleteCommand.CommandType = System.Data.CommandType.Text


        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))

        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RateChangeDate", System.Data.SqlDbType.DateTime))

        ' Setting this bit to 1 makes the OR true regardless of LastEditDate, so a forced retry
        ' removes the row even when the server copy is newer.
        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_force_write", System.Data.SqlDbType.Bit))

        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))

        Dim DeleteCommand_sync_row_countParam As System.Data.SqlClient.SqlParameter = New System.Data.SqlClient.SqlParameter("@sync_row_count", System.Data.SqlDbType.Int)

        DeleteCommand_sync_row_countParam.Direction = System.Data.ParameterDirection.Output
        Me.DeleteCommand.Parameters.Add(DeleteCommand_sync_row_countParam)

        ' 
        ' Update Command
        '
        Me.UpdateCommand = New System.Data.SqlClient.SqlCommand()
        ' Replaces Rate, PayFrequency and the three date columns for the keyed row, under the same
        ' anchor-or-force guard as the delete. EmployeeID and RateChangeDate appear only in the
        ' WHERE clause, so a change to either one cannot be expressed as an update. With a last
        ' anchor of 10:00, a row edited at 09:45 is updated and one edited at 10:20 is not, unless
        ' force write is 1.
        Me.UpdateCommand.CommandText = "UPDATE dbo.EmployeePayHistory SET [Rate] = @Rate, [PayFrequency] = @PayFrequency," & _
            " [ModifiedDate] = @ModifiedDate, [LastEditDate] = @LastEditDate, [CreationDate] =" & _
            " @CreationDate WHERE ([EmployeeID] = @EmployeeID AND [RateChangeDate] = @RateChan" & _
            "geDate) AND (@sync_force_write = 1 OR ([LastEditDate] <= @sync_last_received_anch" & _
            "or)) SET @sync_row_count = @@rowcount"
        Me.UpdateCommand.CommandType = System.Data.CommandType.Text

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Rate", System.Data.SqlDbType.Money))

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@PayFrequency", System.Data.SqlDbType.TinyInt))

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ModifiedDate", System.Data.SqlDbType.DateTime))

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LastEditDate", System.Data.SqlDbType.DateTime))

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CreationDate", System.Data.SqlDbType.DateTime))

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RateChangeDate", System.Data.SqlDbType.DateTime))

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_force_write", System.Data.SqlDbType.Bit))

        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))

        Dim UpdateCommand_sync_row_countParam As System.Data.SqlClient.SqlParameter = New System.Data.SqlClient.SqlParameter("@sync_row_count", System.Data.SqlDbType.Int)

        UpdateCommand_sync_row_countParam.Direction = System.Data.ParameterDirection.Output
        Me.UpdateCommand.Parameters.Add(UpdateCommand_sync_row_countParam)

        '
        ' Select Conflict Deleted Rows
        ' 
        Me.SelectConflictDeletedRowsCommand = New System.Data.SqlClient.SqlCommand()
        ' Returns the tombstone row, if any, for the same EmployeeID and RateChangeDate. This
        ' tells the provider the server has already deleted the row an incoming change targets.
        Me.SelectConflictDeletedRowsCommand.CommandText = "SELECT [EmployeeID], [RateChangeDate], [DeletionDate] FROM dbo.EmployeePayHistory_" & _
            "Tombstone WHERE ([EmployeeID] = @EmployeeID AND [RateChangeDate] = @RateChangeDa" & _
            "te)"
        Me.SelectConflictDeletedRowsCommand.CommandType = System.Data.CommandType.Text

        Me.SelectConflictDeletedRowsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))

        Me.SelectConflictDeletedRowsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RateChangeDate", System.Data.SqlDbType.DateTime))

        '
        ' Select Conflict Updated Rows
        ' 
        Me.SelectConflictUpdatedRowsCommand = New System.Data.SqlClient.SqlCommand()
        ' Returns the live server row for the key with every column and no anchor filter, so the
        ' provider sees the server side of a conflict whatever its edit time.
        Me.SelectConflictUpdatedRowsCommand.CommandText = "SELECT [EmployeeID], [RateChangeDate], [Rate], [PayFrequency], [ModifiedDate], [La" & _
            "stEditDate], [CreationDate] FROM dbo.EmployeePayHistory WHERE ([EmployeeID] = @E" & _
            "mployeeID AND [RateChangeDate] = @RateChangeDate)"
        Me.SelectConflictUpdatedRowsCommand.CommandType = System.Data.CommandType.Text

        Me.SelectConflictUpdatedRowsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))

        Me.SelectConflictUpdatedRowsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RateChangeDate", System.Data.SqlDbType.DateTime))

        '
        ' Select Incremental Inserts
        ' 
        Me.SelectIncrementalInsertsCommand = New System.Data.SqlClient.SqlCommand()
        ' Picks rows whose CreationDate falls after the last anchor and at or before the new one.
        ' A row therefore belongs to exactly one sync window. Example: anchors 10:00 and 11:00; a
        ' row created at 10:00 was already sent last time, while one created at 10:59 or 11:00 is
        ' sent now.
        Me.SelectIncrementalInsertsCommand.CommandText = "SELECT [EmployeeID], [RateChangeDate], [Rate], [PayFrequency], [ModifiedDate], [La" & _
            "stEditDate], [CreationDate] FROM dbo.EmployeePayHistory WHERE ([CreationDate] > @" & _
            "sync_last_received_anchor AND [CreationDate] <= @sync_new_received_anchor)"
        Me.SelectIncrementalInsertsCommand.CommandType = System.Data.CommandType.Text

        Me.SelectIncrementalInsertsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))

        Me.SelectIncrementalInsertsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", System.Data.SqlDbType.DateTime))

        '
        ' Select Incremental Deletes
        ' 
        Me.SelectIncrementalDeletesCommand = New System.Data.SqlClient.SqlCommand()
        ' Picks tombstones within the same window, gated on @sync_initialized = 1. When it is 0,
        ' no tombstone is returned, so a first sync gets no deletes.
        Me.SelectIncrementalDeletesCommand.CommandText = "SELECT [EmployeeID], [RateChangeDate], [DeletionDate] FROM dbo.EmployeePayHistory_T" & _
            "ombstone WHERE (@sync_initialized = 1 AND [DeletionDate] > @sync_last_received_a" & _
            "nchor AND [DeletionDate] <= @sync_new_received_anchor)"
        Me.SelectIncrementalDeletesCommand.CommandType = System.Data.CommandType.Text

        Me.SelectIncrementalDeletesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_initialized", System.Data.SqlDbType.Bit))

        Me.SelectIncrementalDeletesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))

        Me.SelectIncrementalDeletesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", System.Data.SqlDbType.DateTime))

        '
        ' Select Incremental Updates
        ' 
        Me.SelectIncrementalUpdatesCommand = New System.Data.SqlClient.SqlCommand()
        ' Picks rows edited within the window whose CreationDate is at or before the last anchor.
        ' Rows created after that anchor are returned by the incremental inserts command instead,
        ' so no row appears in both result sets. Example: anchors 10:00 and 11:00; a row created
        ' at 09:00 and edited at 10:30 is sent as an update, while one created at 10:10 and edited
        ' at 10:30 is sent as an insert.
        Me.SelectIncrementalUpdatesCommand.CommandText = "SELECT [EmployeeID], [RateChangeDate], [Rate], [PayFrequency], [ModifiedDate], [La" & _
            "stEditDate], [CreationDate] FROM dbo.EmployeePayHistory WHERE ([LastEditDate] > @" & _
            "sync_last_received_anchor AND [LastEditDate] <= @sync_new_received_anchor AND [C" & _
            "reationDate] <= @sync_last_received_anchor)"
        Me.SelectIncrementalUpdatesCommand.CommandType = System.Data.CommandType.Text

        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))

        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", System.Data.SqlDbType.DateTime))

    End Sub

#End Region

#Region "Adapter Property Initializations"

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeAdapterProperties()

        ' The table name under which this adapter's changes are matched to a sync table; it must
        ' agree with the name used for that table elsewhere in the sync setup.
        MyBase.TableName = "EmployeePayHistory"

    End Sub

#End Region

End Class
