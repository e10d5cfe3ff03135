''' <summary>
''' COM-visible copy of the licence agent's answer (VelraNo.Agente.Response), filled by
''' TypeConversionExtensions.Convert: the same property names, with this library's enums and a
''' ListaParClaveValor for the named values.
''' </summary>
<ComClass(AgenteResponse.ClassId, AgenteResponse.InterfaceId, AgenteResponse.EventsId)>
Public Class AgenteResponse

    Public Const ClassId As String = "0b6f5c1e-3d2a-4f7e-9a41-6c8e2d7b5f10"
    Public Const InterfaceId As String = "5e2a9d47-8c13-4b6f-a0d2-91f3c7e4b862"
    Public Const EventsId As String = "c3d81f6a-27b4-4e95-8f0c-4a6b19e5d273"

    Public Property ResponseCode As EnumResponseCode = EnumResponseCode.NothingValue
    Public Property AgentState As AgentStateEnum = AgentStateEnum.NotInstalled
    Public Property ProductMode As EnumProductMode = EnumProductMode.None
    Public Property LicenseType As EnumlicenseType = EnumlicenseType.None
    Public Property Message As String = String.Empty
    Public Property DataValueItems As New ListaParClaveValor

End Class
