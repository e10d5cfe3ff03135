Namespace Agente
''' <summary>
''' What the licence agent answers to a request: its code, state, the licence's mode and type, a
''' message and any named values that go with it.
''' </summary>
Public Class Response
    Public Property ResponseCode As EnumResponseCode = EnumResponseCode.NothingValue
    Public Property AgentState As AgentStateEnum = AgentStateEnum.NotInstalled
    Public Property ProductMode As EnumProductMode = EnumProductMode.None
    Public Property LicenseType As EnumlicenseType = EnumlicenseType.None
    Public Property Message As String = String.Empty
    Public Property DataValueItems As New List(Of KeyValuePair(Of String, String))
End Class
End Namespace
