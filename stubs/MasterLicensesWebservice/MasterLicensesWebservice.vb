' Stand-in for the licence service that MasterLicensesWebserviceClient (011) calls, a licence server
' that can't be had here. It always refuses: every request is answered with a fault, so no licence
' file, login, list or package is given; only Ping and CheckService answer that the service is up.
' Mono's System.ServiceModel hosts it on the client's own endpoint (binding and address from the
' configuration, on 127.0.0.1). Mono's dispatcher sends a fault's own reason only with exception
' details on: without them every refusal would reach the client as an internal error.

Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports Lorvivex.LicenseManagementSystem.ServiceProxy
Imports Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract
Imports Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts
Imports Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Main

<ServiceBehavior(IncludeExceptionDetailInFaults:=True)>
Public Class MasterLicensesWebservice
    Implements IMasterLicensesWebservice

    Public Const Rechazo As String = "Refused: this licence service grants no licence file, login or request."

    ''' <summary>
    ''' Opens the service on the endpoint that a client reads from its configuration; the caller
    ''' closes the host it gets.
    ''' </summary>
    Public Shared Function Iniciar(ByVal endpoint As ServiceEndpoint) As ServiceHost
        Dim host As New ServiceHost(GetType(MasterLicensesWebservice))
        host.AddServiceEndpoint(GetType(IMasterLicensesWebservice), endpoint.Binding, endpoint.Address.Uri)
        host.Open()
        Return host
    End Function

    Private Shared Function Rechazar() As FaultException
        Return New FaultException(Rechazo)
    End Function

    Public Function CheckService() As Boolean Implements IMasterLicensesWebservice.CheckService
        Return True
    End Function

    Public Function Ping(ByVal PingInformation As Contracts.Ping) As AgentServiceConfiguration Implements IMasterLicensesWebservice.Ping
        Return New AgentServiceConfiguration()
    End Function

    Public Function GetLicenseFile(ByVal Computers As POCOComputers, ByVal Agents As POCOVersions) As Byte() Implements IMasterLicensesWebservice.GetLicenseFile
        Throw Rechazar()
    End Function

    Public Function GetDisplayLists() As POCODisplaylistsview() Implements IMasterLicensesWebservice.GetDisplayLists
        Throw Rechazar()
    End Function

    Public Function RecoveryClientData(ByVal Client As POCOClients, ByVal CurrentUser As POCOUsers) As POCOClients Implements IMasterLicensesWebservice.RecoveryClientData
        Throw Rechazar()
    End Function

    Public Function GetComputersByClientCIF(ByVal Client As POCOClients) As POCOComputers() Implements IMasterLicensesWebservice.GetComputersByClientCIF
        Throw Rechazar()
    End Function

    Public Function MakeRequests(ByVal Computer As POCOComputers, ByVal Untrustedclient As POCOUntrustedclients, ByVal RequestList() As POCORequests) As POCOResponseToRequest() Implements IMasterLicensesWebservice.MakeRequests
        Throw Rechazar()
    End Function

    Public Function LoginDistributor(ByVal Distributor As POCODistributors) As POCODistributors Implements IMasterLicensesWebservice.LoginDistributor
        Throw Rechazar()
    End Function

    Public Function LoginAdmin(ByVal Administrator As POCOAdminlorvivex) As POCOAdminlorvivex Implements IMasterLicensesWebservice.LoginAdmin
        Throw Rechazar()
    End Function

    Public Function MainRequestAgent(ByVal RequestData As RequestFromAgentInformation, ByVal UntrustedClient As POCOUntrustedclients) As POCOResponseToRequest Implements IMasterLicensesWebservice.MainRequestAgent
        Throw Rechazar()
    End Function

    Public Function BackwardcompatibilityProcess(ByVal Computer As POCOComputers, ByVal OldIdUniques() As String, ByVal VersionId As Integer, ByVal ModeId As Integer, ByVal AgentId As Integer, ByVal ExtraData As String) As String Implements IMasterLicensesWebservice.BackwardcompatibilityProcess
        Throw Rechazar()
    End Function

    Public Function SearchPackagesForPrinting(ByVal Administrator As POCOAdminlorvivex, ByVal Cif As String, ByVal idProduct As Integer, ByVal ClientName As String) As Byte() Implements IMasterLicensesWebservice.SearchPackagesForPrinting
        Throw Rechazar()
    End Function

    Public Sub SetPackageAsPrinted(ByVal Administrator As POCOAdminlorvivex, ByVal IdPackage As Integer, ByVal sendToClientDate As Date?) Implements IMasterLicensesWebservice.SetPackageAsPrinted
        Throw Rechazar()
    End Sub

    Public Function LoginClient(ByVal pocoUser As POCOClients) As Boolean Implements IMasterLicensesWebservice.LoginClient
        Throw Rechazar()
    End Function

    Public Function GetLastUpdateAgent() As POCOAgentupdates Implements IMasterLicensesWebservice.GetLastUpdateAgent
        Throw Rechazar()
    End Function

    Public Function GetServiceStatus(ByVal user As POCOAdminlorvivex) As String() Implements IMasterLicensesWebservice.GetServiceStatus
        Throw Rechazar()
    End Function

End Class
