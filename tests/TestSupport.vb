Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the SQL Server stand-in over a database of its own, and a fresh copy of the shipped local cache for each test.
''' </summary>
Friend Module TestSupport

    ' The stand-in listens on a free loopback port, and the program's server setting points at it.
    Private ReadOnly Server As New Lazy(Of SqlServer.TdsServer)(
        Function()
            ' Each test run gets its own database file in the temp folder, named by a new GUID.
            Dim started As New SqlServer.TdsServer(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".db"))
            started.Start(0)
            ' Rewrites the program's server setting with the port actually bound; this runs once,
            ' on the first read of Server.Value.
            Global.SyncServices2Tier.My.MySettings.Default("ServerAdventureWorksConnectionString") = "Data Source=127.0.0.1," & started.Port & ";Initial Catalog=AdventureWorks;User ID=sync;Password=sync"
            Return started
        End Function)

    Friend ReadOnly Property ServerConnectionString As String
        Get
            Dim started As SqlServer.TdsServer = Server.Value
            Return Global.SyncServices2Tier.My.MySettings.Default.ServerAdventureWorksConnectionString
        End Get
    End Property

    ''' <summary>Copies the shipped local cache into a folder of its own and makes that the DataDirectory.</summary>
    Friend Sub NewCache()
        Dim started As SqlServer.TdsServer = Server.Value
        ' A new folder on each call, so no test sees another test's cache changes.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AdventureWorks.sdf"), Path.Combine(folder, "AdventureWorks.sdf"))
        ' Connection strings that use |DataDirectory| now resolve into this folder.
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
    End Sub

    ''' <summary>The employee screen as the program's start creates it, shown.</summary>
    Friend Function StartForm() As Form1
        Dim application As WindowsFormsApplicationBase = Global.SyncServices2Tier.My.MyProject.Application
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        ' OnCreateMainForm and MainForm are not public, so reflection runs the application's own
        ' creation of the main form and reads back the form it stored.
        GetType(WindowsFormsApplicationBase).GetMethod("OnCreateMainForm", flags).Invoke(application, Nothing)
        Dim form As Form1 = CType(GetType(WindowsFormsApplicationBase).GetProperty("MainForm", flags).GetValue(application), Form1)
        ' Showing the form raises its Load event, as on a real start.
        form.Show()
        Return form
    End Function

    Friend Function UniqueId() As String
        ' The first 15 of the GUID's 32 hex digits, unique enough that lookups by national id find
        ' one row.
        Return Guid.NewGuid().ToString("N").Substring(0, 15)
    End Function

    Friend Function AddLocalEmployee(ByVal nationalId As String) As Integer
        Dim adapter As New EmployeeTableAdapter()
        adapter.Insert(nationalId, 1, "adventure-works\local", Nothing, "Local", #1/1/1970#, "S", "M", #1/1/2000#, False, 1, 1, True, Guid.NewGuid(), #1/1/2000#, Nothing, Nothing)
        ' The new id is read back by finding the row with this national id; Single throws unless
        ' exactly one row matches.
        Return adapter.GetData().Single(Function(r) r.NationalIDNumber = nationalId).EmployeeID
    End Function

    Friend Function LocalEmployee(ByVal nationalId As String) As AdventureWorksDataSet.EmployeeRow
        ' Nothing when no row has the national id, which tests use to check deletes.
        Return New EmployeeTableAdapter().GetData().SingleOrDefault(Function(r) r.NationalIDNumber = nationalId)
    End Function

    Friend Function ServerQuery(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        ' Each call opens its own connection, and the values bind in order to @p0, @p1 and so on.
        Using connection As New SqlConnection(ServerConnectionString), command As New SqlCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            connection.Open()
            Dim table As New DataTable()
            Using reader As SqlDataReader = command.ExecuteReader()
                table.Load(reader)
            End Using
            Return table
        End Using
    End Function

    Friend Function AddServerEmployee(ByVal nationalId As String) As Integer
        ' @p3 fills both BirthDate and HireDate, and Title is always Server.
        ServerQuery("INSERT INTO dbo.Employee (NationalIDNumber, ContactID, LoginID, Title, BirthDate, MaritalStatus, Gender, HireDate, SalariedFlag, VacationHours, SickLeaveHours, CurrentFlag) " &
                    "VALUES (@p0, 1, @p1, @p2, @p3, @p4, @p5, @p3, 0, 1, 1, 1)", nationalId, "adventure-works\server", "Server", #1/1/1980#, "M", "F")
        Return CInt(ServerQuery("SELECT EmployeeID FROM dbo.Employee WHERE NationalIDNumber = @p0", nationalId).Rows(0)(0))
    End Function

    Friend Function ServerTitle(ByVal employeeId As Integer) As Object
        Dim rows As DataTable = ServerQuery("SELECT Title FROM dbo.Employee WHERE EmployeeID = @p0", employeeId)
        ' Nothing when the row is absent; a row with a null title gives DBNull.Value instead.
        Return If(rows.Rows.Count = 0, Nothing, rows.Rows(0)(0))
    End Function

    Friend Function ServerCount(ByVal table As String) As Integer
        Return CInt(ServerQuery("SELECT COUNT(*) FROM dbo." & table).Rows(0)(0))
    End Function

End Module
