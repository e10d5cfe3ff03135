' Declares access to printers in three ways: ten named slots matching IIdentificadoresImpresora, a
' Default lookup by identification string, and an array of all of them. SolucionarPredeterminada
' is the only settable member.
Imports System.Runtime.InteropServices

<Guid("3EB4E78A-17BD-4D43-8D1D-1A8917430324")> _
Public Interface IImpresoras
    ReadOnly Property Defecto() As IImpresora
    ReadOnly Property Matriz() As IImpresora
    ReadOnly Property CopiaAutorizada() As IImpresora
    ReadOnly Property CopiaAutorizadaElectronica() As IImpresora
    ReadOnly Property CopiaSimple() As IImpresora
    ReadOnly Property Peticion() As IImpresora
    ReadOnly Property Remision() As IImpresora
    ReadOnly Property Etiquetas() As IImpresora
    ReadOnly Property Testimonio() As IImpresora
    ReadOnly Property Polizas() As IImpresora
    ''' <summary>
    ''' As the Default member it lets callers write impresoras(id) to get an IImpresora.
    ''' </summary>
    Default ReadOnly Property Impresora(ByVal strIdentificacion As String) As IImpresora
    ReadOnly Property Impresoras_ComoArray() As IImpresora()
    Property SolucionarPredeterminada() As String
End Interface
