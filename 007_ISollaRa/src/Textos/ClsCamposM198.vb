
' Declares the COM-visible collection of M198 fields, extending ClsCamposTextos with one read-only
' accessor per field: codes and keys, issuer location, holder identity, registry data, and title
' counts, values and prices.
Namespace Textos

<System.Runtime.InteropServices.Guid("845F7B57-9050-4A28-A078-2FF5C7245F45")> _
Public Interface ClsCamposM198
    Inherits ClsCamposTextos

    ReadOnly Property M198ClaveCodigo() As ClsCampoTextos

    ReadOnly Property M198ClaveDeclarado() As ClsCampoTextos

    ReadOnly Property M198ClaveOperacion() As ClsCampoTextos

    ReadOnly Property M198CodigoEmisor() As ClsCampoTextos

    ReadOnly Property M198CodigoRelacion() As ClsCampoTextos

    ReadOnly Property M198Dni() As ClsCampoTextos

    ReadOnly Property M198Domicilio() As ClsCampoTextos

    ReadOnly Property M198EmisorCodigoPostal() As ClsCampoTextos

    ''' <summary>
    ''' Municipality and province each come as a _Codigo field and a _Texto field, so the code and
    ''' the name are separate objects that callers update independently.
    ''' </summary>
    ReadOnly Property M198EmisorMunicipio_Codigo() As ClsCampoTextos

    ReadOnly Property M198EmisorMunicipio_Texto() As ClsCampoTextos

    ReadOnly Property M198EmisorProvincia_Codigo() As ClsCampoTextos

    ReadOnly Property M198EmisorProvincia_Texto() As ClsCampoTextos

    ReadOnly Property M198FechaAdquisicion() As ClsCampoTextos
    ReadOnly Property M198Folio() As ClsCampoTextos
    ReadOnly Property M198Hoja() As ClsCampoTextos
    ''' <summary>
    ''' M198Id and M198Id_operacion are distinct fields, so the record's own id and the operation id
    ''' are stored apart.
    ''' </summary>
    ReadOnly Property M198Id() As ClsCampoTextos
    ReadOnly Property M198Id_operacion() As ClsCampoTextos
    ReadOnly Property M198Libro() As ClsCampoTextos
    ReadOnly Property M198Nombre() As ClsCampoTextos
    ''' <summary>
    ''' Titles are described by an initial number, a final number and a separate count in
    ''' M198NumeroTitulos, and nothing in this interface ties the three together.
    ''' </summary>
    ReadOnly Property M198NumeroTitulo_Final() As ClsCampoTextos
    ReadOnly Property M198NumeroTitulo_Inicial() As ClsCampoTextos
    ReadOnly Property M198NumeroTitulos() As ClsCampoTextos
    ReadOnly Property M198Origen() As ClsCampoTextos
    ReadOnly Property M198PoblacionRegistro() As ClsCampoTextos
    ''' <summary>
    ''' Price and nominal value each have a Total and a Unitario field; both are stored, and the
    ''' interface does not derive one from the other.
    ''' </summary>
    ReadOnly Property M198PrecioTotal() As ClsCampoTextos
    ReadOnly Property M198PrecioUnitario() As ClsCampoTextos
    ReadOnly Property M198Reduccion() As ClsCampoTextos
    ReadOnly Property M198Rendimiento() As ClsCampoTextos
    ReadOnly Property M198Representacion() As ClsCampoTextos
    ReadOnly Property M198TipoReduccion() As ClsCampoTextos
    ReadOnly Property M198TipoValor() As ClsCampoTextos
    ''' <summary>
    ''' Tomo, TomoSeccion, Libro, Folio and Hoja, together with M198PoblacionRegistro, are separate
    ''' fields for the registry location.
    ''' </summary>
    ReadOnly Property M198Tomo() As ClsCampoTextos
    ReadOnly Property M198TomoSeccion() As ClsCampoTextos
    ReadOnly Property M198ValorAdquisicion() As ClsCampoTextos
    ReadOnly Property M198ValorNominalTotal() As ClsCampoTextos
    ReadOnly Property M198ValorNominalUnitario() As ClsCampoTextos

End Interface

End Namespace
