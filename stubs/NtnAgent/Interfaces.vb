' Stand-in for the licence agent's interface types (not to be had): the answer to a request and its
' codes, with the members 002 reads.
Namespace Interfaces
    Public Interface IResponse
        ReadOnly Property Code As EnumResponseCode
        ReadOnly Property LicenseType As EnumlicenseType
        ReadOnly Property AdditionalData As String
        Function ExpireDate() As Date
    End Interface

    Public Enum EnumResponseCode
        CORRECTO
        SIN_ESPACIO_EN_DISCO
        AGENTE_NO_INSTALLED
        USER_ClOSING
        ERROR_NO_LICENSES
        LICENCIA_ERRONEA
        ERROR_DE_CONEXION
        PRE_ACTIVATION_FAIL
        SISTEMAN_DE_LICENCIAS_NO_RESPONDE
        NO_VALID_LICENSE_FOUNDED
    End Enum

    Public Enum EnumlicenseType
        DEMO
        TEST
    End Enum
End Namespace
