''' <summary>
''' Declares a COM-visible interface of read-write String fields: name, address, phone and fax,
''' locality, province and district names with their codes, and Colegio.
''' </summary>
<System.Runtime.InteropServices.Guid("F3E44E1E-94AC-4F0C-9634-FE41DD9C3D11")> _
Public Interface ClsNotaria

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
