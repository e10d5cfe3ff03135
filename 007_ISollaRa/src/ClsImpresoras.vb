' Declares the COM-visible collection of printer profiles, reachable through fixed role
' properties, by an identifier string, or as one array.
Imports System.Runtime.InteropServices

<System.Runtime.InteropServices.Guid("150519F8-B8EB-43D9-A3CE-02900B2A043A")> _
Public Interface ClsImpresoras


    ReadOnly Property Defecto() As ClsImpresora
    ReadOnly Property Matriz() As ClsImpresora
    ReadOnly Property CopiaAutorizada() As ClsImpresora
    ReadOnly Property CopiaAutorizadaElectronica() As ClsImpresora
    ReadOnly Property CopiaSimple() As ClsImpresora
    ReadOnly Property Peticion() As ClsImpresora
    ReadOnly Property Remision() As ClsImpresora
    ReadOnly Property Etiquetas() As ClsImpresora
    ReadOnly Property Testimonio() As ClsImpresora
    ReadOnly Property Polizas() As ClsImpresora

    ''' <summary>
    ''' This is the default property, so callers can index the collection directly with an
    ''' identifier string instead of naming Impresora.
    ''' </summary>
    Default ReadOnly Property Impresora(ByVal strIdentificacion As String) As ClsImpresora

    ReadOnly Property Impresoras_ComoArray() As ClsImpresora()


    Property SolucionarPredeterminada() As String

End Interface
