''' <summary>
''' Opens the employee screen over a fresh cache holding one added employee, and checks the grid's
''' 18 columns, its one row and that row's national id.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub TheStartOpensTheEmployeeScreenWithTheRowsOfTheLocalCache()
        NewCache()
        Dim nationalId As String = UniqueId()
        AddLocalEmployee(nationalId)
        Using form As Form1 = StartForm()
            Assert.Equal(18, form.EmployeeDataGridView.Columns.Count)
            Assert.Equal(1, form.EmployeeBindingSource.Count)
            Assert.Equal(nationalId, form.EmployeeDataGridView.Rows(0).Cells(1).Value)
        End Using
    End Sub

End Class
