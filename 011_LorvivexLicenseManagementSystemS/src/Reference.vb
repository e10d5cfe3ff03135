' Defines the client-side WCF contract for the master license web service and a ClientBase proxy
' that implements it. Each interface method is one request-reply operation, identified by its
' Action URI. The proxy class forwards every call unchanged to the channel that ClientBase builds
' from a binding and an address, taken either from configuration or from constructor arguments.
' Arguments are serialized as data contracts, and results come back as newly deserialized objects.
' The client is created, used for any number of calls, and then closed, or aborted after a fault.
Option Strict On
Option Explicit On



''' <summary>
''' ConfigurationName must equal the contract attribute of the endpoint element in the application
''' config. Otherwise the configuration-based constructors find no matching endpoint.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.ServiceModel.ServiceContractAttribute(ConfigurationName:="IMasterLicensesWebservice")>  _
Public Interface IMasterLicensesWebservice
    
    ''' <summary>
    ''' Action and ReplyAction must equal the URIs the service dispatches on. Changing either
    ''' one, even just the default tempuri.org part, makes the call fail with a fault. Each type
    ''' name is prefixed with Global. because a second Lorvivex namespace sits inside
    ''' ServiceProxy. An unanchored Lorvivex would resolve to that nested one.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMasterLicensesWebservice/GetLicenseFile", ReplyAction:="http://tempuri.org/IMasterLicensesWebservice/GetLicenseFileResponse")>  _
    Function GetLicenseFile(ByVal Computers As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOComputers, ByVal Agents As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOVersions) As Byte()
    
    ''' <summary>
    ''' With no parameters, the request carries only the action. The array is rebuilt from the
    ''' reply, so it can come back empty or as Nothing, and callers should check before iterating.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMasterLicensesWebservice/GetDisplayLists", ReplyAction:="http://tempuri.org/IMasterLicensesWebservice/GetDisplayListsResponse")>  _
    Function GetDisplayLists() As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCODisplaylistsview()
    
    ''' <summary>
    ''' Both objects are serialized into one request. The POCOClients returned is a new instance
    ''' built from the reply, and the Client argument is not updated in place.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMasterLicensesWebservice/RecoveryClientData", ReplyAction:="http://tempuri.org/IMasterLicensesWebservice/RecoveryClientDataResponse")>  _
    Function RecoveryClientData(ByVal Client As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOClients, ByVal CurrentUser As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOUsers) As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOClients
    
    ''' <summary>
    ''' The entire POCOClients object is serialized as the request body, whichever of its fields the
    ''' service ends up reading.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMasterLicensesWebservice/GetComputersByClientCIF", ReplyAction:="http://tempuri.org/IMasterLicensesWebservice/GetComputersByClientCIFResponse")>  _
    Function GetComputersByClientCIF(ByVal Client As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOClients) As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOComputers()
    
    ''' <summary>
    ''' The three arguments travel in a single message, with RequestList as a serialized array. The
    ''' result type comes from ServiceLayerContract.Main while the arguments come from Contracts,
    ''' and both sets must match the service's data contracts.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMasterLicensesWebservice/MakeRequests", ReplyAction:="http://tempuri.org/IMasterLicensesWebservice/MakeRequestsResponse")>  _
    Function MakeRequests(ByVal Computer As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOComputers, ByVal Untrustedclient As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOUntrustedclients, ByVal RequestList() As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCORequests) As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Main.POCOResponseToRequest()
    
    ''' <summary>
    ''' The distributor returned is a separate object deserialized from the reply. Callers must use
    ''' it rather than expect the Distributor argument to change.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMasterLicensesWebservice/LoginDistributor", ReplyAction:="http://tempuri.org/IMasterLicensesWebservice/LoginDistributorResponse")>  _
    Function LoginDistributor(ByVal Distributor As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCODistributors) As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCODistributors
    
    ''' <summary>
    ''' The returned POCOAdminlorvivex is a fresh object from the reply. It is the same type that
    ''' SearchPackagesForPrinting, SetPackageAsPrinted and GetServiceStatus take as their
    ''' administrator or user argument.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMasterLicensesWebservice/LoginAdmin", ReplyAction:="http://tempuri.org/IMasterLicensesWebservice/LoginAdminResponse")>  _
    Function LoginAdmin(ByVal Administrator As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOAdminlorvivex) As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOAdminlorvivex
    
    ''' <summary>
    ''' The reply type AgentServiceConfiguration sits directly under ServiceLayerContract, not under
    ''' Contracts like the request type Ping.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMasterLicensesWebservice/Ping", ReplyAction:="http://tempuri.org/IMasterLicensesWebservice/PingResponse")>  _
    Function Ping(ByVal PingInformation As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.Ping) As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.AgentServiceConfiguration
    
    ''' <summary>
    ''' This handles one request object and one response, while MakeRequests handles an array of
    ''' requests and returns an array of responses.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMasterLicensesWebservice/MainRequestAgent", ReplyAction:="http://tempuri.org/IMasterLicensesWebservice/MainRequestAgentResponse")>  _
    Function MainRequestAgent(ByVal RequestData As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.RequestFromAgentInformation, ByVal UntrustedClient As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOUntrustedclients) As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Main.POCOResponseToRequest
    
    ''' <summary>
    ''' Parameters are wrapped in the message by name and in order. Renaming one, such as
    ''' OldIdUniques or ExtraData, changes the element name and breaks binding on the service unless
    ''' the service changes too. The result is a plain String.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMasterLicensesWebservice/BackwardcompatibilityProcess", ReplyAction:="http://tempuri.org/IMasterLicensesWebservice/BackwardcompatibilityProcessResponse")>  _
    Function BackwardcompatibilityProcess(ByVal Computer As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOComputers, ByVal OldIdUniques() As String, ByVal VersionId As Integer, ByVal ModeId As Integer, ByVal AgentId As Integer, ByVal ExtraData As String) As String
    
    ''' <summary>
    ''' The result is a raw byte array whose layout the contract does not describe, so callers must
    ''' know how to read it. Passing Nothing for Cif or ClientName sends a nil element rather than
    ''' an empty string.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMasterLicensesWebservice/SearchPackagesForPrinting", ReplyAction:="http://tempuri.org/IMasterLicensesWebservice/SearchPackagesForPrintingResponse")>  _
    Function SearchPackagesForPrinting(ByVal Administrator As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOAdminlorvivex, ByVal Cif As String, ByVal idProduct As Integer, ByVal ClientName As String) As Byte()
    
    ''' <summary>
    ''' A Sub that is not marked IsOneWay still waits for the empty reply named in ReplyAction, so
    ''' service faults are still raised to the caller. A sendToClientDate of Nothing is sent as nil.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMasterLicensesWebservice/SetPackageAsPrinted", ReplyAction:="http://tempuri.org/IMasterLicensesWebservice/SetPackageAsPrintedResponse")>  _
    Sub SetPackageAsPrinted(ByVal Administrator As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOAdminlorvivex, ByVal IdPackage As Integer, ByVal sendToClientDate As Date?)
    
    ''' <summary>
    ''' A Boolean reply only arrives when the call succeeds. An unreachable service raises a
    ''' communication exception or a timeout instead of returning False.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMasterLicensesWebservice/CheckService", ReplyAction:="http://tempuri.org/IMasterLicensesWebservice/CheckServiceResponse")>  _
    Function CheckService() As Boolean
    
    ''' <summary>
    ''' Unlike LoginDistributor and LoginAdmin, this returns only a Boolean, so no updated client
    ''' data comes back.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMasterLicensesWebservice/LoginClient", ReplyAction:="http://tempuri.org/IMasterLicensesWebservice/LoginClientResponse")>  _
    Function LoginClient(ByVal pocoUser As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOClients) As Boolean
    
    ''' <summary>
    ''' Takes no arguments and returns a single deserialized POCOAgentupdates object.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMasterLicensesWebservice/GetLastUpdateAgent", ReplyAction:="http://tempuri.org/IMasterLicensesWebservice/GetLastUpdateAgentResponse")>  _
    Function GetLastUpdateAgent() As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOAgentupdates
    
    ''' <summary>
    ''' The status comes back as a string array, built from the reply and sent along with the
    ''' administrator object.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IMasterLicensesWebservice/GetServiceStatus", ReplyAction:="http://tempuri.org/IMasterLicensesWebservice/GetServiceStatusResponse")>  _
    Function GetServiceStatus(ByVal user As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOAdminlorvivex) As String()
End Interface

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Partial Public Class MasterLicensesWebserviceClient
    Inherits System.ServiceModel.ClientBase(Of Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice)
    Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice
    
    ''' <summary>
    ''' With no endpoint name, ClientBase looks for the single configured endpoint whose contract is
    ''' IMasterLicensesWebservice. It throws InvalidOperationException if there are none or more
    ''' than one.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Selects the endpoint element by its name attribute, which is the way to choose when the
    ''' config lists several endpoints for this contract.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String)
        MyBase.New(endpointConfigurationName)
    End Sub
    
    ''' <summary>
    ''' Takes binding and behaviors from the named endpoint and replaces only its address with
    ''' remoteAddress. The string must parse as an absolute URI.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Same as the string overload, but an EndpointAddress object can also carry identity and
    ''' headers along with the URI.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Needs no configuration file at all, because the binding and the address are both supplied in
    ''' code.
    ''' </summary>
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(binding, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Every wrapper in this class forwards straight to MyBase.Channel. ClientBase creates the
    ''' channel on first use and opens it on the first call. After a fault the client is Faulted,
    ''' later calls throw CommunicationObjectFaultedException, and the client must be aborted and
    ''' replaced.
    ''' </summary>
    Public Function GetLicenseFile(ByVal Computers As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOComputers, ByVal Agents As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOVersions) As Byte() Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice.GetLicenseFile
        Return MyBase.Channel.GetLicenseFile(Computers, Agents)
    End Function
    
    Public Function GetDisplayLists() As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCODisplaylistsview() Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice.GetDisplayLists
        ' VB allows a parameterless function to be called without parentheses. This is the
        ' operation call, not a property read.
        Return MyBase.Channel.GetDisplayLists
    End Function
    
    Public Function RecoveryClientData(ByVal Client As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOClients, ByVal CurrentUser As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOUsers) As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOClients Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice.RecoveryClientData
        ' The arguments are serialized when the call is made, so later changes to Client or
        ' CurrentUser do not affect the request already sent.
        Return MyBase.Channel.RecoveryClientData(Client, CurrentUser)
    End Function
    
    Public Function GetComputersByClientCIF(ByVal Client As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOClients) As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOComputers() Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice.GetComputersByClientCIF
        Return MyBase.Channel.GetComputersByClientCIF(Client)
    End Function
    
    Public Function MakeRequests(ByVal Computer As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOComputers, ByVal Untrustedclient As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOUntrustedclients, ByVal RequestList() As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCORequests) As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Main.POCOResponseToRequest() Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice.MakeRequests
        ' RequestList is passed through as is. Any size limit is enforced by the binding's message
        ' quotas, not by this wrapper.
        Return MyBase.Channel.MakeRequests(Computer, Untrustedclient, RequestList)
    End Function
    
    Public Function LoginDistributor(ByVal Distributor As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCODistributors) As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCODistributors Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice.LoginDistributor
        Return MyBase.Channel.LoginDistributor(Distributor)
    End Function
    
    Public Function LoginAdmin(ByVal Administrator As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOAdminlorvivex) As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOAdminlorvivex Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice.LoginAdmin
        Return MyBase.Channel.LoginAdmin(Administrator)
    End Function
    
    Public Function Ping(ByVal PingInformation As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.Ping) As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.AgentServiceConfiguration Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice.Ping
        Return MyBase.Channel.Ping(PingInformation)
    End Function
    
    Public Function MainRequestAgent(ByVal RequestData As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.RequestFromAgentInformation, ByVal UntrustedClient As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOUntrustedclients) As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Main.POCOResponseToRequest Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice.MainRequestAgent
        Return MyBase.Channel.MainRequestAgent(RequestData, UntrustedClient)
    End Function
    
    Public Function BackwardcompatibilityProcess(ByVal Computer As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOComputers, ByVal OldIdUniques() As String, ByVal VersionId As Integer, ByVal ModeId As Integer, ByVal AgentId As Integer, ByVal ExtraData As String) As String Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice.BackwardcompatibilityProcess
        ' All six arguments go through in the same order the interface declares them. No
        ' conversion happens on the client side.
        Return MyBase.Channel.BackwardcompatibilityProcess(Computer, OldIdUniques, VersionId, ModeId, AgentId, ExtraData)
    End Function
    
    Public Function SearchPackagesForPrinting(ByVal Administrator As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOAdminlorvivex, ByVal Cif As String, ByVal idProduct As Integer, ByVal ClientName As String) As Byte() Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice.SearchPackagesForPrinting
        Return MyBase.Channel.SearchPackagesForPrinting(Administrator, Cif, idProduct, ClientName)
    End Function
    
    Public Sub SetPackageAsPrinted(ByVal Administrator As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOAdminlorvivex, ByVal IdPackage As Integer, ByVal sendToClientDate As Date?) Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice.SetPackageAsPrinted
        ' No value is returned, but the call still blocks until the reply or a fault arrives.
        MyBase.Channel.SetPackageAsPrinted(Administrator, IdPackage, sendToClientDate)
    End Sub
    
    Public Function CheckService() As Boolean Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice.CheckService
        ' Any transport error propagates from here, so a caller cannot treat a False result as its
        ' only signal of failure.
        Return MyBase.Channel.CheckService
    End Function
    
    Public Function LoginClient(ByVal pocoUser As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOClients) As Boolean Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice.LoginClient
        Return MyBase.Channel.LoginClient(pocoUser)
    End Function
    
    Public Function GetLastUpdateAgent() As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOAgentupdates Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice.GetLastUpdateAgent
        Return MyBase.Channel.GetLastUpdateAgent
    End Function
    
    Public Function GetServiceStatus(ByVal user As Global.Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts.POCOAdminlorvivex) As String() Implements Global.Lorvivex.LicenseManagementSystem.ServiceProxy.IMasterLicensesWebservice.GetServiceStatus
        ' As in every other wrapper, exceptions from the channel reach the caller unchanged.
        ' Nothing here retries, wraps or logs them.
        Return MyBase.Channel.GetServiceStatus(user)
    End Function
End Class
