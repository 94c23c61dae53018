''' <summary>
''' Server-side sync provider that creates one SqlConnection, registers a sync adapter for each of
''' three employee tables, and supplies the command that yields each sync's new anchor. Both
''' constructors run the same three steps in the same order (connection, adapters, anchor command)
''' and differ only in where the connection string comes from. The typed properties expose the
''' adapter instances that the constructors place in SyncAdapters. The ApplyChangeFailed handler
''' answers every failed apply with a retry using force write.
''' </summary>
Public Class LocalDataCache1ServerSyncProvider

    Inherits Microsoft.Synchronization.Data.Server.DbServerSyncProvider

#Region "Constructors"

    ''' <summary>
    ''' Takes the connection string from the application's settings; the other constructor takes it
    ''' from the caller.
    ''' </summary>
    Public Sub New()

        MyBase.new()

        Dim connString As String

        'With Connection string determined initialize the 
        'Connection
        connString = Global.SyncServices2Tier.My.MySettings.Default.ServerAdventureWorksConnectionString
        Me.InitializeConnection(connString)
        Me.InitializeSyncAdapters()
        Me.InitializeNewAnchorCommand()

    End Sub

    Public Sub New(ByVal connectionString As String)

        MyBase.new()

        'Initialize the Connection with the connection string
        Me.InitializeConnection(connectionString)
        Me.InitializeSyncAdapters()
        Me.InitializeNewAnchorCommand()

    End Sub

#End Region

#Region "Properties"

    Private _employeeSyncAdapter As EmployeeSyncAdapter

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Property EmployeeSyncAdapter() As EmployeeSyncAdapter
        Get
            Return Me._employeeSyncAdapter
        End Get
        Set(ByVal value As EmployeeSyncAdapter)
            Me._employeeSyncAdapter = Value
        End Set
    End Property

    Private _employeeAddressSyncAdapter As EmployeeAddressSyncAdapter

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Property EmployeeAddressSyncAdapter() As EmployeeAddressSyncAdapter
        Get
            Return Me._employeeAddressSyncAdapter
        End Get
        Set(ByVal value As EmployeeAddressSyncAdapter)
            Me._employeeAddressSyncAdapter = Value
        End Set
    End Property

    Private _employeePayHistorySyncAdapter As EmployeePayHistorySyncAdapter

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Property EmployeePayHistorySyncAdapter() As EmployeePayHistorySyncAdapter
        Get
            Return Me._employeePayHistorySyncAdapter
        End Get
        Set(ByVal value As EmployeePayHistorySyncAdapter)
            Me._employeePayHistorySyncAdapter = Value
        End Set
    End Property

#End Region

#Region "Connection String and Commands Initializations"

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeConnection(ByVal connectionString As String)
        ' The connection is only created here, not opened.
        Me.Connection = New System.Data.SqlClient.SqlConnection(connectionString)
    End Sub

    ''' <summary>
    ''' Registers the adapters in this order: Employee first, then address and pay history. Each
    ''' field keeps a typed reference to the same instance held in SyncAdapters. Assigning a
    ''' property later replaces only the field, not the entry in SyncAdapters.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeSyncAdapters()

        Me._employeeSyncAdapter = New EmployeeSyncAdapter
        Me.SyncAdapters.Add(Me._employeeSyncAdapter)

        Me._employeeAddressSyncAdapter = New EmployeeAddressSyncAdapter
        Me.SyncAdapters.Add(Me._employeeAddressSyncAdapter)

        Me._employeePayHistorySyncAdapter = New EmployeePayHistorySyncAdapter
        Me.SyncAdapters.Add(Me._employeePayHistorySyncAdapter)

    End Sub

#Region "NewAnchor Command"

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeNewAnchorCommand()
        ' The SelectCommand is used to bring back the new Anchor value
        Me.SelectNewAnchorCommand = New System.Data.SqlClient.SqlCommand()

        ' The new Anchor is the GETUTCDATE() for Sync.
        Me.SelectNewAnchorCommand.CommandText = "Select @sync_new_received_anchor = GETUTCDATE()"
        Me.SelectNewAnchorCommand.CommandType = System.Data.CommandType.Text

        Dim sqlParameter As System.Data.SqlClient.SqlParameter

        ' Output direction lets the provider read back the value the SELECT assigns. Its DateTime
        ' type matches the anchor parameters in the address and pay history adapters.
        sqlParameter = New System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", System.Data.SqlDbType.DateTime)
        sqlParameter.Direction = System.Data.ParameterDirection.Output
        Me.SelectNewAnchorCommand.Parameters.Add(sqlParameter)

    End Sub

#End Region

#End Region

#Region "Event Handlers"

    Private Sub LocalDataCache1ServerSyncProvider_ApplyChangeFailed(ByVal sender As Object, ByVal e As Microsoft.Synchronization.Data.ApplyChangeFailedEventArgs) Handles MyBase.ApplyChangeFailed
        ' Every failed apply, whatever its cause, is retried with @sync_force_write set to 1. This
        ' bypasses the LastEditDate guard in the update and delete commands, so the incoming
        ' change is applied over a newer server row.
        e.Action = Microsoft.Synchronization.Data.ApplyAction.RetryWithForceWrite
    End Sub

#End Region

End Class
