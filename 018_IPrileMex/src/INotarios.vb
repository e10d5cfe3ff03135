' Declares per-notary values indexed by an Integer notary number, with NumeroNotarios giving the
' count. Nombre is the Default member, so notarios(n) reads it. RutaSello is the only indexed
' value without a setter.
Imports System.Runtime.InteropServices

<Guid("3F14072F-3584-40E7-8E35-F71D1764FA5A")> _
Public Interface INotarios
    ReadOnly Property NumeroNotarios() As Integer
    Default Property Nombre(ByVal intNumNotario As Integer) As String
    Property NombreCorto(ByVal intNumNotario As Integer) As String
    Property Direccion(ByVal intNumNotario As Integer) As String
    Property Telefono(ByVal intNumNotario As Integer) As String
    Property Fax(ByVal intNumNotario As Integer) As String
    Property Sexo(ByVal intNumNotario As Integer) As String
    ReadOnly Property RutaSello(ByVal intNumNotario As Integer) As String
    Property Residencia(ByVal intNumNotario As Integer) As String
End Interface
