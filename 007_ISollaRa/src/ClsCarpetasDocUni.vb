''' <summary>
''' Declares, under a fixed COM Guid, eight read-write string properties and one read-only Boolean
''' that callers cannot assign.
''' </summary>
<System.Runtime.InteropServices.Guid("D102D9D8-CF11-451F-85FE-E6E2D9829680")> _
Public Interface ClsCarpetasDocUni

    Property Raiz() As String
    Property DocumentosUnidos() As String
    Property Testimonios() As String
    Property Polizas() As String
    Property ProtDigital() As String
    Property ProtocolosDesde() As String
    Property DocumentosAdjuntos() As String
    Property Identidad() As String
    ReadOnly Property Identidad_SoloLectura() As Boolean

End Interface
