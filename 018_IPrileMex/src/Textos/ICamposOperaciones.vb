' Typed view of the operation text fields. The collection members are redeclared with Shadows for
' COM, then one read-only ICampoTextos per field covers copy counts, bases, the Coefi values,
' category and concept codes, payment, parts and models. Every property returns a field
' descriptor, never a computed value.
Imports System.Runtime.InteropServices
Namespace Textos
''' <summary>
''' Interface para entrar al nivel de Campos con colecciones con los datos de cada campo
''' </summary>
<Guid("16EC5F5F-D9DD-481F-B834-3835A1428511")> _
Public Interface ICamposOperaciones
    Inherits ICamposTextos

    ''' <summary>
    ''' Shadows redeclares the ICamposTextos members so they appear in this interface's COM layout,
    ''' which does not include inherited members.
    ''' </summary>
    Shadows Property GuardarCambiosInmediatamente() As Boolean
    Default Shadows ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ICampoTextos
    Shadows ReadOnly Property CampoPorId(ByVal id As Short) As ICampoTextos
    Shadows ReadOnly Property NumeroCampos() As Integer
    Shadows ReadOnly Property ConstanteAsociada() As String
    Shadows Function GetEnumerator() As System.Collections.IEnumerator

#Region "Campo Autorizadas"
    ''' <summary>
    ''' Autorizadas, Simples and Testimonios are separate fields, each read through its own
    ''' ICampoTextos.Valor string.
    ''' </summary>
    ReadOnly Property Autorizadas() As ICampoTextos
#End Region

#Region "Campo Base"
    ReadOnly Property Base() As ICampoTextos
#End Region

#Region "Campo BaseMutualista"
    ReadOnly Property BaseMutualista() As ICampoTextos
#End Region

#Region "Campo Cedulas"
    ReadOnly Property Cedulas() As ICampoTextos
#End Region

#Region "Campo CodigoCategoria"
    ReadOnly Property CodigoCategoria() As ICampoTextos
#End Region

#Region "Campo CodigoCategoriaCodigoConcepto"
    ReadOnly Property CodigoCategoriaCodigoConcepto() As ICampoTextos
#End Region

#Region "Campo CodigoConcepto"
    ReadOnly Property CodigoConcepto() As ICampoTextos
#End Region

#Region "Campo Coefi_copi"
    ''' <summary>
    ''' Coefi_copi, Coefi_copi_Simple, Coefi_folio and Coefic are four independent members, and this
    ''' contract derives none from another.
    ''' </summary>
    ReadOnly Property Coefi_copi() As ICampoTextos
#End Region

#Region "Campo Coefi_copi_Simple"
    ReadOnly Property Coefi_copi_Simple() As ICampoTextos
#End Region

#Region "Campo Coefi_folio"
    ReadOnly Property Coefi_folio() As ICampoTextos
#End Region

#Region "Campo Coefic"
    ReadOnly Property Coefic() As ICampoTextos
#End Region

#Region "Campo Diligencias"
    ReadOnly Property Diligencias() As ICampoTextos
#End Region

#Region "Campo Fijo"
    ReadOnly Property Fijo() As ICampoTextos
#End Region

#Region "Campo Folios_Descontar"
    ReadOnly Property Folios_Descontar() As ICampoTextos
#End Region

#Region "Campo FormaDePago"
    ReadOnly Property FormaDePago() As ICampoTextos
#End Region

#Region "Campo Grupo"
    ReadOnly Property Grupo() As ICampoTextos
#End Region

#Region "Campo Instrument"
    ReadOnly Property Instrument() As ICampoTextos
#End Region

#Region "Campo NombreConcepto"
    ReadOnly Property NombreConcepto() As ICampoTextos
#End Region

#Region "Campo NombreEscritura"
    ReadOnly Property NombreEscritura() As ICampoTextos
#End Region

#Region "Campo Notas"
    ReadOnly Property Notas() As ICampoTextos
#End Region

#Region "Campo NumeroInmuebles"
    ReadOnly Property NumeroInmuebles() As ICampoTextos
#End Region

#Region "Campo NumeroObjetos"
    ReadOnly Property NumeroObjetos() As ICampoTextos
#End Region

#Region "Campo NumM038"
    ''' <summary>
    ''' NumM038 and TipoM038 are separate fields, as are CodigoCategoria, CodigoConcepto and
    ''' CodigoCategoriaCodigoConcepto, which is a field of its own.
    ''' </summary>
    ReadOnly Property NumM038() As ICampoTextos
#End Region

#Region "Campo Parte"
    ReadOnly Property Parte() As ICampoTextos
#End Region

#Region "Campo RutaModelos"
    ''' <summary>
    ''' RutaModelos returns a field descriptor, not a path. Any folder text lives in its Valor
    ''' string.
    ''' </summary>
    ReadOnly Property RutaModelos() As ICampoTextos
#End Region

#Region "Campo Simples"
    ReadOnly Property Simples() As ICampoTextos
#End Region

#Region "Campo Testimonios"
    ReadOnly Property Testimonios() As ICampoTextos
#End Region

#Region "Campo Tipo_Iva"
    ReadOnly Property Tipo_Iva() As ICampoTextos
#End Region

#Region "Campo TipoM038"
    ReadOnly Property TipoM038() As ICampoTextos
#End Region

#Region "Campo TipoMutualidad"
    ReadOnly Property TipoMutualidad() As ICampoTextos
#End Region

#Region "Campo Tramitente"
    ''' <summary>
    ''' Tramitente closes the declaration order and so ends the COM layout.
    ''' </summary>
    ReadOnly Property Tramitente() As ICampoTextos
#End Region

End Interface
End Namespace
