' Typed view of the text fields for deed objects such as properties. The ICamposTextos members are
' repeated with Shadows so COM clients reach them here, then one read-only ICampoTextos per field
' covers the address, registry, cadastral, tax and price data. Every field is an independent
' object, and the interface groups, sums and validates nothing.
Imports System.Runtime.InteropServices
Namespace Textos
''' <summary>
''' Interface para entrar al nivel de Campos con colecciones con los datos de cada campo
''' </summary>
<Guid("40F488C7-BC79-43C9-9817-49FC17468419")> _
Public Interface ICamposObjetos
    Inherits ICamposTextos

    ''' <summary>
    ''' A collection-wide Boolean: ICampoTextos has no such member, so it cannot be set per field.
    ''' </summary>
    Shadows Property GuardarCambiosInmediatamente() As Boolean
    Default Shadows ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ICampoTextos
    ''' <summary>
    ''' Short id: only -32768 to 32767 can be looked up, while ICampoTextos.Id is an Integer.
    ''' </summary>
    Shadows ReadOnly Property CampoPorId(ByVal id As Short) As ICampoTextos
    Shadows ReadOnly Property NumeroCampos() As Integer
    Shadows ReadOnly Property ConstanteAsociada() As String
    Shadows Function GetEnumerator() As System.Collections.IEnumerator

#Region "Campo Aj"
    ReadOnly Property Aj() As ICampoTextos
#End Region

#Region "Campo Barrio"
    ReadOnly Property Barrio() As ICampoTextos
#End Region

#Region "Campo C50"
    ReadOnly Property C50() As ICampoTextos
#End Region

#Region "Campo Calle"
    ReadOnly Property Calle() As ICampoTextos
#End Region

#Region "Campo Ciudad"
    ReadOnly Property Ciudad() As ICampoTextos
#End Region

#Region "Campo Clave"
    ReadOnly Property Clave() As ICampoTextos
#End Region

#Region "Campo CodigoExencion"
    ''' <summary>
    ''' CodigoExencion pairs with ExencionDescripcion, and CodigoFiscalidad sits beside the
    ''' DescripcionObjetosFiscalidad and PrecioSumaObjetosFiscalidad fields. Each is a separate
    ''' ICampoTextos.
    ''' </summary>
    ReadOnly Property CodigoExencion() As ICampoTextos
#End Region

#Region "Campo CodigoFiscalidad"
    ReadOnly Property CodigoFiscalidad() As ICampoTextos
#End Region

#Region "Campo CodigoObjeto"
    ReadOnly Property CodigoObjeto() As ICampoTextos
#End Region

#Region "Campo CodigoPostal"
    ReadOnly Property CodigoPostal() As ICampoTextos
#End Region

#Region "Campo CodTipoInformacionCatastral"
    ''' <summary>
    ''' CodTipoInformacionCatastral and TipoInformacionCatastral are two fields, as are
    ''' ReferenciaCatastral and ReferenciaCatastralNumero.
    ''' </summary>
    ReadOnly Property CodTipoInformacionCatastral() As ICampoTextos
#End Region

#Region "Campo Descripcion"
    ''' <summary>
    ''' ICampoTextos has its own Descripcion string, so objetos.Descripcion returns the field object
    ''' and objetos.Descripcion.Descripcion reads that field's description text.
    ''' </summary>
    ReadOnly Property Descripcion() As ICampoTextos
#End Region

#Region "Campo DescripcionObjetosFiscalidad"
    ReadOnly Property DescripcionObjetosFiscalidad() As ICampoTextos
#End Region

#Region "Campo ExencionDescripcion"
    ReadOnly Property ExencionDescripcion() As ICampoTextos
#End Region

#Region "Campo FincaRegistral"
    ''' <summary>
    ''' Registry data is spread over independent fields (Registro, Tomo, Libro, Seccion,
    ''' FolioInscripcion, Inscripcion, FincaRegistral, NumeroFinca) with no grouping object.
    ''' </summary>
    ReadOnly Property FincaRegistral() As ICampoTextos
#End Region

#Region "Campo FolioInscripcion"
    ReadOnly Property FolioInscripcion() As ICampoTextos
#End Region

#Region "Campo InformacionRegistral"
    ReadOnly Property InformacionRegistral() As ICampoTextos
#End Region

#Region "Campo Inscripcion"
    ReadOnly Property Inscripcion() As ICampoTextos
#End Region

#Region "Campo Iva"
    ReadOnly Property Iva() As ICampoTextos
#End Region

#Region "Campo Libro"
    ReadOnly Property Libro() As ICampoTextos
#End Region

#Region "Campo NombreObjeto"
    ReadOnly Property NombreObjeto() As ICampoTextos
#End Region

#Region "Campo NumeroFijo"
    ReadOnly Property NumeroFijo() As ICampoTextos
#End Region

#Region "Campo NumeroFinca"
    ReadOnly Property NumeroFinca() As ICampoTextos
#End Region

#Region "Campo Os"
    ReadOnly Property Os() As ICampoTextos
#End Region

#Region "Campo Plusvalia"
    ReadOnly Property Plusvalia() As ICampoTextos
#End Region

#Region "Campo Precio"
    ''' <summary>
    ''' Precio and PrecioSumaObjetosFiscalidad are separate fields. The interface computes no sum
    ''' and only hands out each field's ICampoTextos.
    ''' </summary>
    ReadOnly Property Precio() As ICampoTextos
#End Region

#Region "Campo PrecioSumaObjetosFiscalidad"
    ReadOnly Property PrecioSumaObjetosFiscalidad() As ICampoTextos
#End Region

#Region "Campo PresentacionFax"
    ReadOnly Property PresentacionFax() As ICampoTextos
#End Region

#Region "Campo Provincia"
    ''' <summary>
    ''' Ciudad, CodigoPostal and Provincia also appear on ICamposNotaria, but here each returns the
    ''' field of this collection.
    ''' </summary>
    ReadOnly Property Provincia() As ICampoTextos
#End Region

#Region "Campo ReferenciaCatastral"
    ReadOnly Property ReferenciaCatastral() As ICampoTextos
#End Region

#Region "Campo RegimenEspecial"
    ReadOnly Property RegimenEspecial() As ICampoTextos
#End Region

#Region "Campo Registro"
    ReadOnly Property Registro() As ICampoTextos
#End Region

#Region "Campo Seccion"
    ReadOnly Property Seccion() As ICampoTextos
#End Region

#Region "Campo Superficie"
    ReadOnly Property Superficie() As ICampoTextos
#End Region

#Region "Campo TelefonoRegistro"
    ReadOnly Property TelefonoRegistro() As ICampoTextos
#End Region

#Region "Campo TipoInformacionCatastral"
    ReadOnly Property TipoInformacionCatastral() As ICampoTextos
#End Region

#Region "Campo Tomo"
    ReadOnly Property Tomo() As ICampoTextos
#End Region

#Region "Campo Tp"
    ReadOnly Property Tp() As ICampoTextos
#End Region

#Region "Campo ValorCatastral"
    ReadOnly Property ValorCatastral() As ICampoTextos
#End Region

#Region "Campo ReferenciaCatastralNumero"
    ''' <summary>
    ''' Declared last, after ValorCatastral, which keeps the COM slots of all earlier members
    ''' unchanged.
    ''' </summary>
    ReadOnly Property ReferenciaCatastralNumero() As ICampoTextos
#End Region

End Interface
End Namespace
