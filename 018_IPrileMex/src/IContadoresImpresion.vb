' Declares two String values per named counter. Serie is the Default member, so contadores(nombre)
' reaches Serie, while Folio must be named.
Imports System.Runtime.InteropServices

<Guid("8CF0FA21-C59E-44EB-A7D1-BC2F1A556C37")> _
Public Interface IContadoresImpresion
    Default Property Serie(ByVal strNombreContador As String) As String
    Property Folio(ByVal strNombreContador As String) As String
End Interface
