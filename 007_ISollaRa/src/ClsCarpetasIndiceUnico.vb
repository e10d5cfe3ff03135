''' <summary>
''' Declares, under a fixed COM Guid, nine read-only string properties and one, Puesto, that callers
''' may also set; no methods are part of it.
''' </summary>
<System.Runtime.InteropServices.Guid("11C9D7A2-8C33-4B0E-9A3F-F1ABC3B1C006")> _
Public Interface ClsCarpetasIndiceUnico

    ReadOnly Property Raiz() As String
    ReadOnly Property Individualizado2006() As String
    ReadOnly Property Esquema2007Envio() As String
    ReadOnly Property Esquema2007Recepcion() As String
    ReadOnly Property NIU() As String
    ReadOnly Property NiuEsquema() As String
    ReadOnly Property NiuOutPut() As String
    ReadOnly Property PlantillasPDFSigno() As String
    ReadOnly Property Instalacion() As String
    Property Puesto() As String

End Interface
