Option Strict On
Option Explicit On

''' <summary>
''' The data contracts that IMasterLicensesWebservice sends and receives. Name and Namespace are
''' those of the service's types (the namespace the contract names them in), so that values
''' deserialize on both sides. They hold no members: nothing in this library reads or sets one.
''' </summary>
Namespace Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts

    <System.Runtime.Serialization.DataContractAttribute(Name:="POCOComputers", [Namespace]:="http://schemas.datacontract.org/2004/07/Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts")>  _
    Partial Public Class POCOComputers
    End Class

    <System.Runtime.Serialization.DataContractAttribute(Name:="POCOVersions", [Namespace]:="http://schemas.datacontract.org/2004/07/Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts")>  _
    Partial Public Class POCOVersions
    End Class

    <System.Runtime.Serialization.DataContractAttribute(Name:="POCOClients", [Namespace]:="http://schemas.datacontract.org/2004/07/Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts")>  _
    Partial Public Class POCOClients
    End Class

    <System.Runtime.Serialization.DataContractAttribute(Name:="POCOUsers", [Namespace]:="http://schemas.datacontract.org/2004/07/Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts")>  _
    Partial Public Class POCOUsers
    End Class

    <System.Runtime.Serialization.DataContractAttribute(Name:="POCOUntrustedclients", [Namespace]:="http://schemas.datacontract.org/2004/07/Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts")>  _
    Partial Public Class POCOUntrustedclients
    End Class

    <System.Runtime.Serialization.DataContractAttribute(Name:="POCORequests", [Namespace]:="http://schemas.datacontract.org/2004/07/Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts")>  _
    Partial Public Class POCORequests
    End Class

    <System.Runtime.Serialization.DataContractAttribute(Name:="POCODistributors", [Namespace]:="http://schemas.datacontract.org/2004/07/Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts")>  _
    Partial Public Class POCODistributors
    End Class

    <System.Runtime.Serialization.DataContractAttribute(Name:="POCOAdminlorvivex", [Namespace]:="http://schemas.datacontract.org/2004/07/Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts")>  _
    Partial Public Class POCOAdminlorvivex
    End Class

    <System.Runtime.Serialization.DataContractAttribute(Name:="POCODisplaylistsview", [Namespace]:="http://schemas.datacontract.org/2004/07/Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts")>  _
    Partial Public Class POCODisplaylistsview
    End Class

    <System.Runtime.Serialization.DataContractAttribute(Name:="POCOAgentupdates", [Namespace]:="http://schemas.datacontract.org/2004/07/Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts")>  _
    Partial Public Class POCOAgentupdates
    End Class

    <System.Runtime.Serialization.DataContractAttribute(Name:="Ping", [Namespace]:="http://schemas.datacontract.org/2004/07/Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts")>  _
    Partial Public Class Ping
    End Class

    <System.Runtime.Serialization.DataContractAttribute(Name:="RequestFromAgentInformation", [Namespace]:="http://schemas.datacontract.org/2004/07/Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts")>  _
    Partial Public Class RequestFromAgentInformation
    End Class

End Namespace

Namespace Lorvivex.LicenseManagementSystem.ServiceLayerContract.Main

    <System.Runtime.Serialization.DataContractAttribute(Name:="POCOResponseToRequest", [Namespace]:="http://schemas.datacontract.org/2004/07/Lorvivex.LicenseManagementSystem.ServiceLayerContract.Main")>  _
    Partial Public Class POCOResponseToRequest
    End Class

End Namespace

Namespace Lorvivex.LicenseManagementSystem.ServiceLayerContract

    <System.Runtime.Serialization.DataContractAttribute(Name:="AgentServiceConfiguration", [Namespace]:="http://schemas.datacontract.org/2004/07/Lorvivex.LicenseManagementSystem.ServiceLayerContract")>  _
    Partial Public Class AgentServiceConfiguration
    End Class

End Namespace
