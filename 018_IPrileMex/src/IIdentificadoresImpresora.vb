' Declares ten read-only identifier strings whose names match, one for one, the ten named printer
' properties of IImpresoras. Nothing in the types links the two, so a new slot has to be added to
' both.
Imports System.Runtime.InteropServices

<Guid("8089E71C-72FB-4BD6-B2B4-B0ED32DA51AE")> _
Public Interface IIdentificadoresImpresora
    ReadOnly Property Defecto() As String
    ReadOnly Property Matriz() As String
    ReadOnly Property CopiaAutorizada() As String
    ReadOnly Property CopiaAutorizadaElectronica() As String
    ReadOnly Property CopiaSimple() As String
    ReadOnly Property Peticion() As String
    ReadOnly Property Remision() As String
    ReadOnly Property Etiquetas() As String
    ReadOnly Property Testimonio() As String
    ReadOnly Property Polizas() As String
End Interface
