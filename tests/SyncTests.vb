Public Class SyncTests

    Private Shared Sub Synchronize()
        ' Syncs without the form, using the agent as the program builds it.
        Call New LocalDataCache1SyncAgent().Synchronize()
    End Sub

    <Fact>
    Public Sub TheFirstSyncBringsAllThreeTablesDownIntoTheEmptyCache()
        NewCache()
        AddServerEmployee(UniqueId())
        Using form As Form1 = StartForm()
            ' The shipped cache starts with no employees, so the grid is empty until the button's
            ' sync fills it.
            Assert.Equal(0, form.EmployeeDataGridView.Rows.Count)
            form.ToolStripButton1.PerformClick()
            Assert.Equal(ServerCount("Employee"), form.EmployeeDataGridView.Rows.Count)
        End Using
        Assert.Equal(ServerCount("EmployeeAddress"), New EmployeeAddressTableAdapter().GetData().Count)
        Assert.Equal(ServerCount("EmployeePayHistory"), New EmployeePayHistoryTableAdapter().GetData().Count)
    End Sub

    <Fact>
    Public Sub ALaterSyncBringsOnlyTheServersInsertsUpdatesAndDeletesSinceTheLastOne()
        Dim updated As String = UniqueId(), deleted As String = UniqueId(), inserted As String = UniqueId()
        Dim updatedId As Integer = AddServerEmployee(updated)
        Dim deletedId As Integer = AddServerEmployee(deleted)
        NewCache()
        Synchronize()
        ' A row that the server leaves alone is not sent again: its local removal stays.
        Dim payHistory As AdventureWorksDataSet.EmployeePayHistoryRow = New EmployeePayHistoryTableAdapter().GetData()(0)
        Call New EmployeePayHistoryTableAdapter().Delete(payHistory.EmployeeID, payHistory.RateChangeDate)
        Threading.Thread.Sleep(20)
        ServerQuery("UPDATE dbo.Employee SET Title = @p0 WHERE EmployeeID = @p1", "Updated on the server", updatedId)
        ServerQuery("DELETE FROM dbo.Employee WHERE EmployeeID = @p0", deletedId)
        AddServerEmployee(inserted)
        Using form As Form1 = StartForm()
            form.ToolStripButton1.PerformClick()
            ' After the button's sync, the form's own dataset no longer holds the row deleted on
            ' the server.
            Assert.Null(form.AdventureWorksDataSet.Employee.FindByEmployeeID(deletedId))
        End Using
        Assert.Equal("Updated on the server", LocalEmployee(updated).Title)
        Assert.Null(LocalEmployee(deleted))
        Assert.NotNull(LocalEmployee(inserted))
        Assert.Equal(ServerCount("EmployeePayHistory") - 1, New EmployeePayHistoryTableAdapter().GetData().Count)
    End Sub

    <Fact>
    Public Sub AnEmployeeInsertedUpdatedOrDeletedInTheLocalCacheGoesUp()
        Dim updated As String = UniqueId(), deleted As String = UniqueId(), inserted As String = UniqueId()
        Dim updatedId As Integer = AddServerEmployee(updated)
        Dim deletedId As Integer = AddServerEmployee(deleted)
        NewCache()
        Synchronize()
        Dim adapter As New EmployeeTableAdapter()
        Dim employees As AdventureWorksDataSet.EmployeeDataTable = adapter.GetData()
        employees.FindByEmployeeID(updatedId).Title = "Updated in the cache"
        employees.FindByEmployeeID(deletedId).Delete()
        ' These changes are written to the cache before the second sync, which must upload them.
        adapter.Update(employees)
        Dim insertedId As Integer = AddLocalEmployee(inserted)
        Synchronize()
        Assert.Equal("Updated in the cache", ServerTitle(updatedId))
        Assert.Null(ServerTitle(deletedId))
        ' The server is queried with the id the cache gave the inserted row, and Local is the
        ' title AddLocalEmployee writes.
        Assert.Equal("Local", ServerTitle(insertedId))
    End Sub

    <Fact>
    Public Sub AnEmployeeEditedOnBothSidesEndsWithTheLocalVersionOnBothSides()
        Dim nationalId As String = UniqueId()
        Dim employeeId As Integer = AddServerEmployee(nationalId)
        NewCache()
        Synchronize()
        Threading.Thread.Sleep(20)
        ServerQuery("UPDATE dbo.Employee SET Title = @p0 WHERE EmployeeID = @p1", "Edited on the server", employeeId)
        Dim adapter As New EmployeeTableAdapter()
        Dim employees As AdventureWorksDataSet.EmployeeDataTable = adapter.GetData()
        employees.FindByEmployeeID(employeeId).Title = "Edited in the cache"
        adapter.Update(employees)
        Synchronize()
        Assert.Equal("Edited in the cache", ServerTitle(employeeId))
        ' The cache keeps its own edit after the sync rather than taking the server's.
        Assert.Equal("Edited in the cache", LocalEmployee(nationalId).Title)
    End Sub

    <Fact>
    Public Sub ATableMissingFromTheCacheIsCreatedFromTheServersColumns()
        NewCache()
        Using connection As New Data.SqlServerCe.SqlCeConnection(Global.SyncServices2Tier.My.MySettings.Default.ClientAdventureWorksConnectionString),
              command As New Data.SqlServerCe.SqlCeCommand() With {.Connection = connection, .CommandText = "DROP TABLE [EmployeePayHistory]"}
            connection.Open()
            ' The pay history table is dropped from the fresh copy before the first sync, so the
            ' sync must build it again before filling it.
            command.ExecuteNonQuery()
        End Using
        Synchronize()
        Assert.Equal(ServerCount("EmployeePayHistory"), New EmployeePayHistoryTableAdapter().GetData().Count)
    End Sub

End Class
