' Drives synchronization between the server provider and the local SQL Server Compact cache for
' three employee tables. The constructor wires the two providers and registers one sync table per
' database table in Configuration.SyncTables. Only then does it call OnInitialized, which needs
' the Employee table field already set. Employee is made bidirectional, while the other two tables
' keep the library's default direction. The public properties let callers swap a table object
' while keeping the configuration's table list in step with the backing fields.
Imports Microsoft.Synchronization.Data

Public Class LocalDataCache1SyncAgent
    Inherits Microsoft.Synchronization.SyncAgent
    
    Private _employeeSyncTable As EmployeeSyncTable
    
    Private _employeeAddressSyncTable As EmployeeAddressSyncTable
    
    Private _employeePayHistorySyncTable As EmployeePayHistorySyncTable
    
    Public Sub New()
        MyBase.New()
        Me.InitializeSyncProviders
        Me.InitializeSyncTables
        Me.OnInitialized
        
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property Employee() As LocalDataCache1SyncAgent.EmployeeSyncTable
        Get
            Return Me._employeeSyncTable
        End Get
        Set
            ' The old table is removed before the field is replaced, so the configuration does not
            ' keep syncing an object the property no longer returns.
            Me.Configuration.SyncTables.Remove(Me._employeeSyncTable)
            Me._employeeSyncTable = value
            Me.Configuration.SyncTables.Add(Me._employeeSyncTable)
        End Set
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property EmployeeAddress() As LocalDataCache1SyncAgent.EmployeeAddressSyncTable
        Get
            Return Me._employeeAddressSyncTable
        End Get
        Set
            Me.Configuration.SyncTables.Remove(Me._employeeAddressSyncTable)
            Me._employeeAddressSyncTable = value
            Me.Configuration.SyncTables.Add(Me._employeeAddressSyncTable)
        End Set
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property EmployeePayHistory() As LocalDataCache1SyncAgent.EmployeePayHistorySyncTable
        Get
            Return Me._employeePayHistorySyncTable
        End Get
        Set
            Me.Configuration.SyncTables.Remove(Me._employeePayHistorySyncTable)
            Me._employeePayHistorySyncTable = value
            Me.Configuration.SyncTables.Add(Me._employeePayHistorySyncTable)
        End Set
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitializeSyncProviders()
        Me.RemoteProvider = New LocalDataCache1ServerSyncProvider
        Me.LocalProvider = New LocalDataCache1ClientSyncProvider
        
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitializeSyncTables()
        Me._employeeSyncTable = New EmployeeSyncTable
        ' Each table gets its own SyncGroup, so changes for one table are applied in their own
        ' transaction and a failure there does not roll back the other tables.
        Me._employeeSyncTable.SyncGroup = New Microsoft.Synchronization.Data.SyncGroup("EmployeeSyncTableSyncGroup")
        MyBase.Configuration.SyncTables.Add(Me._employeeSyncTable)
        Me._employeeAddressSyncTable = New EmployeeAddressSyncTable
        Me._employeeAddressSyncTable.SyncGroup = New Microsoft.Synchronization.Data.SyncGroup("EmployeeAddressSyncTableSyncGroup")
        MyBase.Configuration.SyncTables.Add(Me._employeeAddressSyncTable)
        Me._employeePayHistorySyncTable = New EmployeePayHistorySyncTable
        Me._employeePayHistorySyncTable.SyncGroup = New Microsoft.Synchronization.Data.SyncGroup("EmployeePayHistorySyncTableSyncGroup")
        MyBase.Configuration.SyncTables.Add(Me._employeePayHistorySyncTable)
        
    End Sub
    
    Private Sub OnInitialized()
        ' Employee is uploaded as well as downloaded, which is what makes the adapter's insert,
        ' update and delete commands run. This must come after InitializeSyncTables, because
        ' Me.Employee is Nothing before it.
        Me.Employee.SyncDirection = Global.Microsoft.Synchronization.Data.SyncDirection.Bidirectional
    End Sub
    
    Public Class EmployeeSyncTable
        Inherits Microsoft.Synchronization.Data.SyncTable
        
        Public Sub New()
            MyBase.New()
            Me.InitializeTableOptions
            
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitializeTableOptions()
            Me.TableName = "Employee"
            ' If the client database already has an Employee table, its rows are kept and uploaded
            ' on the first sync; otherwise the table is created from the server schema.
            Me.CreationOption = Global.Microsoft.Synchronization.Data.TableCreationOption.UploadExistingOrCreateNewTable
        End Sub
    End Class
    
    Public Class EmployeeAddressSyncTable
        Inherits Microsoft.Synchronization.Data.SyncTable
        
        Public Sub New()
            MyBase.New()
            Me.InitializeTableOptions
            
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitializeTableOptions()
            Me.TableName = "EmployeeAddress"
            Me.CreationOption = Global.Microsoft.Synchronization.Data.TableCreationOption.UploadExistingOrCreateNewTable
        End Sub
    End Class
    
    Public Class EmployeePayHistorySyncTable
        Inherits Microsoft.Synchronization.Data.SyncTable
        
        Public Sub New()
            MyBase.New()
            Me.InitializeTableOptions
            
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitializeTableOptions()
            Me.TableName = "EmployeePayHistory"
            Me.CreationOption = Global.Microsoft.Synchronization.Data.TableCreationOption.UploadExistingOrCreateNewTable
        End Sub
    End Class
End Class
