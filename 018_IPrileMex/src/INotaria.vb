' Declares twelve read-write String fields. Codes such as Localidad_CodigoINE and
' Localidad_CodigoPostal are typed String, not numbers, so they keep whatever text is stored.
Imports System.Runtime.InteropServices

<Guid("F22F9B0E-9659-481F-9831-C335F1B0351D")> _
Public Interface INotaria
    Property Nombre() As String
    Property Direccion() As String
    Property Telefono() As String
    Property Fax() As String
    Property Localidad_Nombre() As String
    Property Localidad_CodigoINE() As String
    Property Localidad_CodigoPostal() As String
    Property Provincia_Nombre() As String
    Property Provincia_CodigoINE() As String
    Property Barrio_Nombre() As String
    Property Barrio_Codigo() As String
    Property Colegio() As String
End Interface
