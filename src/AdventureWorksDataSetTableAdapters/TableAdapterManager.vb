Option Strict Off
Option Explicit On

Namespace AdventureWorksDataSetTableAdapters

    '''<summary>
    '''Saves the changes of an AdventureWorksDataSet through the table adapters that are set, on one
    '''connection and in one transaction.
    '''</summary>
    Public Class TableAdapterManager
        Inherits Global.System.ComponentModel.Component

        ''' <summary>
        ''' UpdateAll never reads UpdateOrder, so with this one member or any other value the passes
        ''' still run added rows, then modified rows, then deleted rows.
        ''' </summary>
        Public Enum UpdateOrderOption
            InsertUpdateDelete = 0
        End Enum

        Public Property UpdateOrder As UpdateOrderOption

        Public Property EmployeeTableAdapter As EmployeeTableAdapter

        Public Property EmployeeAddressTableAdapter As EmployeeAddressTableAdapter

        Public Property EmployeePayHistoryTableAdapter As EmployeePayHistoryTableAdapter

        ''' <summary>
        ''' When true, UpdateAll copies the whole DataSet before saving, and after a failure it
        ''' clears the DataSet and merges the copy back, so the rows return to their contents at the
        ''' start of the call whatever the adapters wrote into them meanwhile.
        ''' </summary>
        Public Property BackupDataSetBeforeUpdate As Boolean

        '''<summary>
        '''The connection of the first table adapter that is set; all of them save through it.
        '''</summary>
        Private ReadOnly Property Connection() As Global.System.Data.SqlServerCe.SqlCeConnection
            Get
                ' The checks run in a fixed order, so with only EmployeePayHistoryTableAdapter set
                ' its connection is used, and with none set the result is Nothing, which UpdateAll
                ' turns into an exception.
                If (Not (Me.EmployeeTableAdapter) Is Nothing) Then Return Me.EmployeeTableAdapter.Connection
                If (Not (Me.EmployeeAddressTableAdapter) Is Nothing) Then Return Me.EmployeeAddressTableAdapter.Connection
                If (Not (Me.EmployeePayHistoryTableAdapter) Is Nothing) Then Return Me.EmployeePayHistoryTableAdapter.Connection
                Return Nothing
            End Get
        End Property

        '''<summary>
        '''Applies the inserts, then the updates, then the deletes of each table and commits them
        '''together. On a failure nothing is kept and the DataSet keeps its pending changes.
        '''</summary>
        Public Overridable Function UpdateAll(ByVal dataSet As AdventureWorksDataSet) As Integer
            ' A null DataSet throws; a DataSet without changes returns 0 before any connection is
            ' touched or opened.
            If (dataSet Is Nothing) Then
                Throw New Global.System.ArgumentNullException("dataSet")
            End If
            If (dataSet.HasChanges = false) Then
                Return 0
            End If
            Dim workConnection As Global.System.Data.SqlServerCe.SqlCeConnection = Me.Connection
            If (workConnection Is Nothing) Then
                Throw New Global.System.ApplicationException("TableAdapterManager has no table adapter to save through.")
            End If
            Dim backupDataSet As Global.System.Data.DataSet = Nothing
            If Me.BackupDataSetBeforeUpdate Then
                backupDataSet = dataSet.Copy
            End If
            ' The State test masks the Open bit; workConnOpened records that the connection was
            ' opened here, so Finally closes only a connection it opened and leaves a caller's
            ' open connection open.
            Dim workConnOpened As Boolean = false
            If ((workConnection.State And Global.System.Data.ConnectionState.Open) <> Global.System.Data.ConnectionState.Open) Then
                workConnection.Open
                workConnOpened = true
            End If
            ' The transaction is begun outside the Try, before any adapter is repointed, so a
            ' failure here leaves every adapter as it was.
            Dim workTransaction As Global.System.Data.SqlServerCe.SqlCeTransaction = workConnection.BeginTransaction
            ' Connections are pushed in the order Employee, EmployeeAddress, EmployeePayHistory,
            ' and Finally takes them back from index 0 in that same order, so the two blocks must
            ' test the same adapters in the same order.
            Dim revertConnections As New Global.System.Collections.Generic.List(Of Global.System.Data.SqlServerCe.SqlCeConnection)
            Dim changedRows As New Global.System.Collections.Generic.List(Of Global.System.Data.DataRow)
            Dim result As Integer = 0
            Try
                If (Not (Me.EmployeeTableAdapter) Is Nothing) Then
                    revertConnections.Add(Me.EmployeeTableAdapter.Connection)
                    Me.EmployeeTableAdapter.Connection = workConnection
                    Me.EmployeeTableAdapter.Transaction = workTransaction
                    ' With AcceptChangesDuringUpdate off, rows keep their Added, Modified or
                    ' Deleted state while the transaction is open, so a rollback leaves them
                    ' pending for another try; they are accepted only after the commit.
                    Me.EmployeeTableAdapter.Adapter.AcceptChangesDuringUpdate = false
                End If
                If (Not (Me.EmployeeAddressTableAdapter) Is Nothing) Then
                    revertConnections.Add(Me.EmployeeAddressTableAdapter.Connection)
                    Me.EmployeeAddressTableAdapter.Connection = workConnection
                    Me.EmployeeAddressTableAdapter.Transaction = workTransaction
                    Me.EmployeeAddressTableAdapter.Adapter.AcceptChangesDuringUpdate = false
                End If
                If (Not (Me.EmployeePayHistoryTableAdapter) Is Nothing) Then
                    revertConnections.Add(Me.EmployeePayHistoryTableAdapter.Connection)
                    Me.EmployeePayHistoryTableAdapter.Connection = workConnection
                    Me.EmployeePayHistoryTableAdapter.Transaction = workTransaction
                    Me.EmployeePayHistoryTableAdapter.Adapter.AcceptChangesDuringUpdate = false
                End If
                ' Each pass covers all three tables in the order Employee, EmployeeAddress,
                ' EmployeePayHistory; for example two new Employee rows and one edited
                ' EmployeePayHistory row give an Update of 2 rows in the Added pass, then one of 1
                ' row in the ModifiedCurrent pass, and a result of 3 if each reports its rows.
                For Each rowState As Global.System.Data.DataViewRowState In New Global.System.Data.DataViewRowState() {Global.System.Data.DataViewRowState.Added, Global.System.Data.DataViewRowState.ModifiedCurrent, Global.System.Data.DataViewRowState.Deleted}
                    If (Not (Me.EmployeeTableAdapter) Is Nothing) Then
                        result = (result + UpdateRows(dataSet.Employee, rowState, AddressOf Me.EmployeeTableAdapter.Update, changedRows))
                    End If
                    If (Not (Me.EmployeeAddressTableAdapter) Is Nothing) Then
                        result = (result + UpdateRows(dataSet.EmployeeAddress, rowState, AddressOf Me.EmployeeAddressTableAdapter.Update, changedRows))
                    End If
                    If (Not (Me.EmployeePayHistoryTableAdapter) Is Nothing) Then
                        result = (result + UpdateRows(dataSet.EmployeePayHistory, rowState, AddressOf Me.EmployeePayHistoryTableAdapter.Update, changedRows))
                    End If
                Next
                workTransaction.Commit
                ' Rows collected by UpdateRows are accepted only here, after a successful commit;
                ' accepting a deleted row removes it from its table.
                For Each row As Global.System.Data.DataRow In changedRows
                    row.AcceptChanges
                Next
            Catch
                ' The rollback undoes the changes of every table; Throw then passes on the
                ' original exception unchanged to the caller.
                workTransaction.Rollback
                If (Not (backupDataSet) Is Nothing) Then
                    dataSet.Clear
                    dataSet.Merge(backupDataSet)
                End If
                Throw
            Finally
                If workConnOpened Then
                    workConnection.Close
                End If
                ' Each adapter is given back its own connection, loses the transaction and again
                ' accepts changes during its own updates, whether the save succeeded or failed.
                If (Not (Me.EmployeeTableAdapter) Is Nothing) Then
                    Me.EmployeeTableAdapter.Connection = revertConnections(0)
                    revertConnections.RemoveAt(0)
                    Me.EmployeeTableAdapter.Transaction = Nothing
                    Me.EmployeeTableAdapter.Adapter.AcceptChangesDuringUpdate = true
                End If
                If (Not (Me.EmployeeAddressTableAdapter) Is Nothing) Then
                    Me.EmployeeAddressTableAdapter.Connection = revertConnections(0)
                    revertConnections.RemoveAt(0)
                    Me.EmployeeAddressTableAdapter.Transaction = Nothing
                    Me.EmployeeAddressTableAdapter.Adapter.AcceptChangesDuringUpdate = true
                End If
                If (Not (Me.EmployeePayHistoryTableAdapter) Is Nothing) Then
                    Me.EmployeePayHistoryTableAdapter.Connection = revertConnections(0)
                    revertConnections.RemoveAt(0)
                    Me.EmployeePayHistoryTableAdapter.Transaction = Nothing
                    Me.EmployeePayHistoryTableAdapter.Adapter.AcceptChangesDuringUpdate = true
                End If
            End Try
            ' The result adds up the counts returned by the Update calls, so it is 0 when no rows
            ' were pending in any set adapter's table.
            Return result
        End Function

        ''' <summary>
        ''' Selects the table's rows in one state, with no filter and no sort order; with none it
        ''' returns 0 without calling the adapter. Otherwise it records the rows for UpdateAll to
        ''' accept after the commit and hands them to the adapter's Update.
        ''' </summary>
        Private Shared Function UpdateRows(ByVal table As Global.System.Data.DataTable, ByVal rowState As Global.System.Data.DataViewRowState, ByVal update As Global.System.Func(Of Global.System.Data.DataRow(), Integer), ByVal changedRows As Global.System.Collections.Generic.List(Of Global.System.Data.DataRow)) As Integer
            Dim rows() As Global.System.Data.DataRow = table.Select(Nothing, Nothing, rowState)
            If (rows.Length = 0) Then
                Return 0
            End If
            changedRows.AddRange(rows)
            Return update(rows)
        End Function
    End Class

End Namespace
