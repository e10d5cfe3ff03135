' Declares three enumerations: product tiers numbered from None at 0 up to Ultimate at 5, response
' codes numbered 0 through 14, and demo and final license kinds.
Namespace Agente
Public Enum EnumProductMode
    None = 0
    Lite = 1
    Standard = 2
    Pro = 3
    Full = 4
    Ultimate = 5
End Enum

Public Enum EnumResponseCode
    NothingValue = 0
    IOFail = 1
    UnauthorizedAccess = 2
    WebserviceTimeOut = 3
    AgentNotFound = 4
    ProblemSerializingLicenseFile = 5
    ThisFileIsNotForMe = 6
    Unauthorized = 7
    OperationGranted = 8
    CancelledByUser = 9
    WebOperations = 10
    NotImplementedRequest = 11
    PreactivatedKeyRejected = 12
    LicenseFileNotFound = 13
    YouHaveNotRights = 14
End Enum

Public Enum EnumlicenseType
    None = 0
    DemoCliente = 1
    ''' <summary>
    ''' Members without an explicit value count up from DemoCliente, so FinalCliente is 2 and
    ''' FinalIntegrador is 6.
    ''' </summary>
    FinalCliente
    DemoDistribuidor
    FinalDistribuidor
    DemoIntegrador
    FinalIntegrador
End Enum

End Namespace
