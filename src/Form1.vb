Imports System.Data.SqlServerCe
Imports System.Data
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.SqlServerCe
Imports Microsoft.Synchronization.Data.Server

Public Class Form1

    Private Sub EmployeeBindingNavigatorSaveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeBindingNavigatorSaveItem.Click
        Me.Validate()
        ' Commits the row still being edited into the DataSet; without it UpdateAll misses the
        ' last change.
        Me.EmployeeBindingSource.EndEdit()
        Me.TableAdapterManager.UpdateAll(Me.AdventureWorksDataSet)
        ' The cache gives an added row its EmployeeID on insert; reread the rows so the grid holds
        ' that id and not the DataSet's temporary one, which a later edit of the row would not find.
        Me.EmployeeTableAdapter.Fill(Me.AdventureWorksDataSet.Employee)

    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.EmployeeTableAdapter.Fill(Me.AdventureWorksDataSet.Employee)

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim agent As LocalDataCache1SyncAgent = New LocalDataCache1SyncAgent()

        Dim stats As SyncStatistics = agent.Synchronize()

        ' Rows with no pending change are taken out and come back from the cache, so rows the sync
        ' deleted leave the grid.
        For Each row As DataRow In Me.AdventureWorksDataSet.Employee.Select(Nothing, Nothing, DataViewRowState.Unchanged)
            Me.AdventureWorksDataSet.Employee.Rows.Remove(row)
        Next
        ' Reread the refreshed local cache and merge it into the bound table so the grid shows
        ' rows the sync brought down.
        Me.AdventureWorksDataSet.Employee.Merge(Me.EmployeeTableAdapter.GetData())

    End Sub
End Class
