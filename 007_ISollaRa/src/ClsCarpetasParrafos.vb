''' <summary>
''' Declares, under a fixed COM Guid, a settable Raiz and eleven read-only string properties. Only
''' Raiz can be written through this interface; the rest are read by callers.
''' </summary>
<System.Runtime.InteropServices.Guid("4C1FFE29-C6C7-4592-9014-CF7A5780A8BB")> _
Public Interface ClsCarpetasParrafos

    Property Raiz() As String
    ReadOnly Property AdvertenciasEspeciales() As String
    ReadOnly Property Campos() As String
    ReadOnly Property Compraventas() As String
    ReadOnly Property Fincas() As String
    ReadOnly Property Fiscalidad() As String
    ReadOnly Property Inmuebles() As String
    ReadOnly Property Respuestas() As String
    ReadOnly Property Partes() As String
    ReadOnly Property Sociedades() As String
    ReadOnly Property Titularidad() As String
    ReadOnly Property EncabezamientosyCierres() As String

End Interface
