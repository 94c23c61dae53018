''' <summary>
''' Drives the employee screen's save button against a fresh local cache, then reads the cache back
''' through a new table adapter. The first test puts an edit, a delete and an insert into one save,
''' then saves the inserted row again. The second makes one pending delete hit no row and checks
''' that the failed save leaves the cache and the dataset's pending changes as they were.
''' </summary>
Public Class SaveTests

    <Fact>
    Public Sub SaveWritesAnEditedAnAddedAndADeletedEmployeeIntoTheLocalCache()
        NewCache()
        Dim edited As String = UniqueId(), deleted As String = UniqueId(), added As String = UniqueId()
        AddLocalEmployee(edited)
        AddLocalEmployee(deleted)
        Using form As Form1 = StartForm()
            Dim employees As AdventureWorksDataSet.EmployeeDataTable = form.AdventureWorksDataSet.Employee
            employees.Single(Function(r) r.NationalIDNumber = edited).Title = "Edited"
            employees.Single(Function(r) r.NationalIDNumber = deleted).Delete()
            employees.AddEmployeeRow(added, 2, "adventure-works\added", 1, "Added", #1/2/1970#, "M", "F", #1/2/2000#, True, 2, 2, True, Guid.NewGuid(), #1/2/2000#, #1/2/2000#, #1/2/2000#)
            form.EmployeeBindingNavigatorSaveItem.PerformClick()
            ' No pending changes remain, so the save accepted every change it wrote.
            Assert.False(form.AdventureWorksDataSet.HasChanges())
            ' The added row is saved again, under the id that the cache gave it.
            employees.Single(Function(r) r.NationalIDNumber = added).Title = "Added, then edited"
            form.EmployeeBindingNavigatorSaveItem.PerformClick()
        End Using
        Assert.Equal("Edited", LocalEmployee(edited).Title)
        Assert.Null(LocalEmployee(deleted))
        Assert.Equal("Added, then edited", LocalEmployee(added).Title)
    End Sub

    <Fact>
    Public Sub ASaveThatFailsPartWayLeavesTheLocalCacheAndThePendingChangesAsTheyWere()
        NewCache()
        Dim edited As String = UniqueId(), deleted As String = UniqueId()
        AddLocalEmployee(edited)
        Dim deletedId As Integer = AddLocalEmployee(deleted)
        Using form As Form1 = StartForm()
            Dim employees As AdventureWorksDataSet.EmployeeDataTable = form.AdventureWorksDataSet.Employee
            employees.Single(Function(r) r.NationalIDNumber = edited).Title = "Edited"
            employees.FindByEmployeeID(deletedId).Delete()
            ' The row is gone from the cache already, so its delete, applied after the edit, touches nothing.
            Call New EmployeeTableAdapter().Delete(deletedId)
            ' A delete that affects no row makes the adapter raise DBConcurrencyException, and the
            ' click lets it reach the test.
            Assert.Throws(Of DBConcurrencyException)(Sub() form.EmployeeBindingNavigatorSaveItem.PerformClick())
            ' Deleted rows are skipped first, because reading a field of a deleted row throws; the
            ' edited row must still be Modified.
            Assert.Equal(DataRowState.Modified, employees.Single(Function(r) r.RowState <> DataRowState.Deleted AndAlso r.NationalIDNumber = edited).RowState)
        End Using
        ' The edit was written before the failing delete, so finding the old title here shows the
        ' save's earlier writes were undone.
        Assert.Equal("Local", LocalEmployee(edited).Title)
    End Sub

End Class
