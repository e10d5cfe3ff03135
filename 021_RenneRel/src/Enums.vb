' Declares enums for product modes, license types, response codes and agent states, each with a
' Guid attribute for a fixed COM identity.
Imports System.Runtime.InteropServices

#Region "Enums de INETRPETACIÓN DE PRODUCTMODE SEGÚN VERSIONES (Solo para uso interno del código de GESTOR DE VERSIONES)"

<Guid("85C62B56-0180-4612-89E9-6EBA48E1CA22")>
Public Enum EnumProductMode
    ''' <summary>
    ''' Implicit values run from None at 0 to Ultimate at 5, so comparisons by order follow the
    ''' listed sequence. Reordering the members changes the stored numbers.
    ''' </summary>
    None
    Lite
    Standard
    Pro
    Full
    Ultimate
End Enum
#End Region


#Region "Enums de SERVIDORES"

<Guid("1823A752-839A-49C3-A5FD-188D98BF3481")>
Public Enum EnumlicenseType
    None
    DemoCliente
    FinalCliente
    DemoDistribuidor
    FinalDistribuidor
    DemoIntegrador
    FinalIntegrador
End Enum

<Guid("897CC61D-F554-409B-B85F-5C1AEBE6B129")>
Public Enum EnumResponseCode
    ''' <summary>
    ''' NothingValue is 0, which is the value an unset variable of this type holds.
    ''' </summary>
    NothingValue
    IOFail
    UnauthorizedAccess
    WebserviceTimeOut
    AgentNotFound
    ProblemSerializingLicenseFile
    ThisFileIsNotForMe
    Unauthorized
    OperationGranted
    CancelledByUser
    WebOperations
    NotImplementedRequest
    PreactivatedKeyRejected
    LicenseFileNotFound
    YouHaveNotRights
End Enum

<Guid("08279145-EB53-48E9-8685-EBB40CEF5846")>
Public Enum AgentStateEnum
    NotInstalled = 0
    NotFound = 1
    LoadError = 2
    TypeNotFound = 3
    InterfaceNotValid = 4
    CreationError = 5
    RuntimeError = 6
    UnknowError = 7
    ''' <summary>
    ''' OK is 8, the highest value, so every other state compares lower.
    ''' </summary>
    OK = 8
End Enum

#End Region
