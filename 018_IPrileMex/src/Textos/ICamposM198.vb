' Typed view of the M198 text fields. The ICamposTextos collection members are redeclared with
' Shadows, then one read-only ICampoTextos per field covers the declared person, the emitter, the
' securities (titles, values, prices, reductions) and their registry location. Each property only
' hands out a field object, and values sit in that object's Valor string.
Imports System.Runtime.InteropServices
Namespace Textos
''' <summary>
''' Interface para entrar al nivel de Campos con colecciones con los datos de cada campo
''' </summary>
<Guid("F16B2193-8974-4BBB-B5D1-9B78918BCB6D")> _
Public Interface ICamposM198
    Inherits ICamposTextos

    ''' <summary>
    ''' Shadows puts these members in this interface's own COM layout, since COM clients do not
    ''' inherit ICamposTextos members.
    ''' </summary>
    Shadows Property GuardarCambiosInmediatamente() As Boolean
    Default Shadows ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ICampoTextos
    ''' <summary>
    ''' Short parameter: ids beyond 32767 cannot be passed here, even though ICampoTextos.Id is an
    ''' Integer.
    ''' </summary>
    Shadows ReadOnly Property CampoPorId(ByVal id As Short) As ICampoTextos
    Shadows ReadOnly Property NumeroCampos() As Integer
    Shadows ReadOnly Property ConstanteAsociada() As String
    Shadows Function GetEnumerator() As System.Collections.IEnumerator

#Region "Campo M198ClaveCodigo"
    ReadOnly Property M198ClaveCodigo() As ICampoTextos
#End Region

#Region "Campo M198ClaveDeclarado"
    ReadOnly Property M198ClaveDeclarado() As ICampoTextos
#End Region

#Region "Campo M198ClaveOperacion"
    ReadOnly Property M198ClaveOperacion() As ICampoTextos
#End Region

#Region "Campo M198CodigoEmisor"
    ReadOnly Property M198CodigoEmisor() As ICampoTextos
#End Region

#Region "Campo M198CodigoRelacion"
    ReadOnly Property M198CodigoRelacion() As ICampoTextos
#End Region

#Region "Campo M198Dni"
    ReadOnly Property M198Dni() As ICampoTextos
#End Region

#Region "Campo M198Domicilio"
    ReadOnly Property M198Domicilio() As ICampoTextos
#End Region

#Region "Campo M198EmisorCodigoPostal"
    ''' <summary>
    ''' The emitter's municipality and province each come as a _Codigo/_Texto pair of separate
    ''' fields, while its postal code is a single field.
    ''' </summary>
    ReadOnly Property M198EmisorCodigoPostal() As ICampoTextos
#End Region

#Region "Campo M198EmisorMunicipio_Codigo"
    ReadOnly Property M198EmisorMunicipio_Codigo() As ICampoTextos
#End Region

#Region "Campo M198EmisorMunicipio_Texto"
    ReadOnly Property M198EmisorMunicipio_Texto() As ICampoTextos
#End Region

#Region "Campo M198EmisorProvincia_Codigo"
    ReadOnly Property M198EmisorProvincia_Codigo() As ICampoTextos
#End Region

#Region "Campo M198EmisorProvincia_Texto"
    ReadOnly Property M198EmisorProvincia_Texto() As ICampoTextos
#End Region

#Region "Campo M198FechaAdquisicion"
    ReadOnly Property M198FechaAdquisicion() As ICampoTextos
#End Region

#Region "Campo M198Folio"
    ''' <summary>
    ''' Folio, Hoja, Libro, Tomo, TomoSeccion and PoblacionRegistro are independent fields, and the
    ''' interface imposes no format or order among them.
    ''' </summary>
    ReadOnly Property M198Folio() As ICampoTextos
#End Region

#Region "Campo M198Hoja"
    ReadOnly Property M198Hoja() As ICampoTextos
#End Region

#Region "Campo M198Id"
    ReadOnly Property M198Id() As ICampoTextos
#End Region

#Region "Campo M198Id_operacion"
    ReadOnly Property M198Id_operacion() As ICampoTextos
#End Region

#Region "Campo M198Libro"
    ReadOnly Property M198Libro() As ICampoTextos
#End Region

#Region "Campo M198Nombre"
    ReadOnly Property M198Nombre() As ICampoTextos
#End Region

#Region "Campo M198NumeroTitulo_Final"
    ''' <summary>
    ''' NumeroTitulo_Inicial, NumeroTitulo_Final and NumeroTitulos are three separate fields.
    ''' Nothing here checks that the count matches the range, for example 11 to 20 against a count
    ''' of 10.
    ''' </summary>
    ReadOnly Property M198NumeroTitulo_Final() As ICampoTextos
#End Region

#Region "Campo M198NumeroTitulo_Inicial"
    ReadOnly Property M198NumeroTitulo_Inicial() As ICampoTextos
#End Region

#Region "Campo M198NumeroTitulos"
    ReadOnly Property M198NumeroTitulos() As ICampoTextos
#End Region

#Region "Campo M198Origen"
    ReadOnly Property M198Origen() As ICampoTextos
#End Region

#Region "Campo M198PoblacionRegistro"
    ReadOnly Property M198PoblacionRegistro() As ICampoTextos
#End Region

#Region "Campo M198PrecioTotal"
    ''' <summary>
    ''' PrecioTotal and PrecioUnitario, like ValorNominalTotal and ValorNominalUnitario, are stored
    ''' fields rather than computed products, each read from its own ICampoTextos.
    ''' </summary>
    ReadOnly Property M198PrecioTotal() As ICampoTextos
#End Region

#Region "Campo M198PrecioUnitario"
    ReadOnly Property M198PrecioUnitario() As ICampoTextos
#End Region

#Region "Campo M198Reduccion"
    ReadOnly Property M198Reduccion() As ICampoTextos
#End Region

#Region "Campo M198Rendimiento"
    ReadOnly Property M198Rendimiento() As ICampoTextos
#End Region

#Region "Campo M198Representacion"
    ReadOnly Property M198Representacion() As ICampoTextos
#End Region

#Region "Campo M198TipoReduccion"
    ReadOnly Property M198TipoReduccion() As ICampoTextos
#End Region

#Region "Campo M198TipoValor"
    ReadOnly Property M198TipoValor() As ICampoTextos
#End Region

#Region "Campo M198Tomo"
    ReadOnly Property M198Tomo() As ICampoTextos
#End Region

#Region "Campo M198TomoSeccion"
    ReadOnly Property M198TomoSeccion() As ICampoTextos
#End Region

#Region "Campo M198ValorAdquisicion"
    ReadOnly Property M198ValorAdquisicion() As ICampoTextos
#End Region

#Region "Campo M198ValorNominalTotal"
    ReadOnly Property M198ValorNominalTotal() As ICampoTextos
#End Region

#Region "Campo M198ValorNominalUnitario"
    ''' <summary>
    ''' ValorNominalUnitario is the last member, so new fields go after it to keep earlier COM slots
    ''' unchanged.
    ''' </summary>
    ReadOnly Property M198ValorNominalUnitario() As ICampoTextos
#End Region

End Interface
End Namespace
