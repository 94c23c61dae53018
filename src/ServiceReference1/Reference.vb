' Exposes a remote synchronization service to client code through WCF: the interface declares four
' operations as a service contract, and the client class inherits ClientBase and forwards each
' call unchanged to the channel that ClientBase builds. Every operation takes a SyncSession. The
' two change operations also take SyncGroupMetadata and return a SyncContext. The endpoint's
' binding and address come either from configuration or from arguments passed to a constructor.
Option Strict On
Option Explicit On

Imports System

Namespace ServiceReference1
    
    ''' <summary>
    ''' ConfigurationName is the value that configuration endpoint entries must name as their
    ''' contract, so the interface can be renamed without breaking endpoint lookup as long as this
    ''' string is kept.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReference1.ILocalDataCache1SyncContract")>  _
    Public Interface ILocalDataCache1SyncContract
        
        ''' <summary>
        ''' Action and ReplyAction are the message action headers the service dispatches on, so they
        ''' must match the service's contract exactly or the request is not routed; the DataSet
        ''' travels serialized inside the request.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ILocalDataCache1SyncContract/ApplyChanges", ReplyAction:="http://tempuri.org/ILocalDataCache1SyncContract/ApplyChangesResponse")>  _
        Function ApplyChanges(ByVal groupMetadata As Microsoft.Synchronization.Data.SyncGroupMetadata, ByVal dataSet As Global.System.Data.DataSet, ByVal syncSession As Microsoft.Synchronization.Data.SyncSession) As Microsoft.Synchronization.Data.SyncContext
        
        ''' <summary>
        ''' Unlike ApplyChanges, no DataSet is sent; whatever comes back arrives inside the returned
        ''' SyncContext.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ILocalDataCache1SyncContract/GetChanges", ReplyAction:="http://tempuri.org/ILocalDataCache1SyncContract/GetChangesResponse")>  _
        Function GetChanges(ByVal groupMetadata As Microsoft.Synchronization.Data.SyncGroupMetadata, ByVal syncSession As Microsoft.Synchronization.Data.SyncSession) As Microsoft.Synchronization.Data.SyncContext
        
        ''' <summary>
        ''' The table names array is sent as given, and the reply is a single SyncSchema for the
        ''' call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ILocalDataCache1SyncContract/GetSchema", ReplyAction:="http://tempuri.org/ILocalDataCache1SyncContract/GetSchemaResponse")>  _
        Function GetSchema(ByVal tableNames() As String, ByVal syncSession As Microsoft.Synchronization.Data.SyncSession) As Microsoft.Synchronization.Data.SyncSchema
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ILocalDataCache1SyncContract/GetServerInfo", ReplyAction:="http://tempuri.org/ILocalDataCache1SyncContract/GetServerInfoResponse")>  _
        Function GetServerInfo(ByVal syncSession As Microsoft.Synchronization.Data.SyncSession) As Microsoft.Synchronization.Data.SyncServerInfo
        
    End Interface
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these thin forwarding members instead of
    ''' into them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>  _
    Public Class LocalDataCache1SyncContractClient
        Inherits System.ServiceModel.ClientBase(Of SyncServices2Tier.ServiceReference1.ILocalDataCache1SyncContract)
        Implements SyncServices2Tier.ServiceReference1.ILocalDataCache1SyncContract
        
        ''' <summary>
        ''' Uses the endpoint that configuration defines for this contract, so the application's
        ''' configuration must supply it.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The address given here replaces the one in the named configuration entry, while that
        ''' entry's binding is still used.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Reads no configuration at all; the binding and the address are both supplied in code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Channel is created by ClientBase on first use; the call blocks until the reply arrives,
        ''' and a communication error is raised as an exception.
        ''' </summary>
        Public Function ApplyChanges(ByVal groupMetadata As Microsoft.Synchronization.Data.SyncGroupMetadata, ByVal dataSet As Global.System.Data.DataSet, ByVal syncSession As Microsoft.Synchronization.Data.SyncSession) As Microsoft.Synchronization.Data.SyncContext Implements SyncServices2Tier.ServiceReference1.ILocalDataCache1SyncContract.ApplyChanges
            Return MyBase.Channel.ApplyChanges(groupMetadata, dataSet, syncSession)
        End Function
        
        Public Function GetChanges(ByVal groupMetadata As Microsoft.Synchronization.Data.SyncGroupMetadata, ByVal syncSession As Microsoft.Synchronization.Data.SyncSession) As Microsoft.Synchronization.Data.SyncContext Implements SyncServices2Tier.ServiceReference1.ILocalDataCache1SyncContract.GetChanges
            Return MyBase.Channel.GetChanges(groupMetadata, syncSession)
        End Function
        
        Public Function GetSchema(ByVal tableNames() As String, ByVal syncSession As Microsoft.Synchronization.Data.SyncSession) As Microsoft.Synchronization.Data.SyncSchema Implements SyncServices2Tier.ServiceReference1.ILocalDataCache1SyncContract.GetSchema
            Return MyBase.Channel.GetSchema(tableNames, syncSession)
        End Function
        
        ''' <summary>
        ''' Takes only the session, so it can be called before any group metadata is prepared.
        ''' </summary>
        Public Function GetServerInfo(ByVal syncSession As Microsoft.Synchronization.Data.SyncSession) As Microsoft.Synchronization.Data.SyncServerInfo Implements SyncServices2Tier.ServiceReference1.ILocalDataCache1SyncContract.GetServerInfo
            Return MyBase.Channel.GetServerInfo(syncSession)
        End Function
    End Class
End Namespace
