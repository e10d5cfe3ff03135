''' <summary>
''' Declares a COM-visible interface of five read-write date settings, all typed as String, one for
''' each named check.
''' </summary>
<System.Runtime.InteropServices.Guid("B42C8FB0-E6CB-4C8A-B1CF-F4542242C94F")> _
Public Interface ClsVerificaciones

    Property FechaRevisarAutonumericos() As String
    Property FechaRevisarClavesIndices() As String
    Property FechaOvcNotarnet() As String
    Property FechaCopiaSeguridadInis() As String
    Property FechaRegistroActiveX() As String

End Interface
