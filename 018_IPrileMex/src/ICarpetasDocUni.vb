Imports System.Runtime.InteropServices

''' <summary>
''' Folders of the joined documents (DOCUNI.ini), as ClsCarpetasDocUni implements them.
''' </summary>
<Guid("7E1C2B1D-5A55-4F4B-9B0B-2F9C8D1E6A31")> _
Public Interface ICarpetasDocUni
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
