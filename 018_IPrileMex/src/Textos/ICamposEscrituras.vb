' Typed view of the deed text fields. It repeats the ICamposTextos collection members with Shadows
' so COM clients can reach them on this interface, then declares one read-only property per field,
' each returning the ICampoTextos that holds its value and format data. The declaration order
' fixes each member's COM slot, so new fields go after Idioma.
Imports System.Runtime.InteropServices
Namespace Textos
''' <summary>
''' Interface para entrar al nivel de Campos con colecciones con los datos de cada campo
''' </summary>
<Guid("00DF178D-3DA2-4431-AA2F-8DEA9388A8C7")> _
Public Interface ICamposEscrituras
    Inherits ICamposTextos

    ''' <summary>
    ''' Shadows redeclares the inherited members here, since COM exposes only members declared on
    ''' the interface itself.
    ''' </summary>
    Shadows Property GuardarCambiosInmediatamente() As Boolean
    Default Shadows ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ICampoTextos
    ''' <summary>
    ''' A Short id limits lookups to -32768 through 32767, narrower than the Integer
    ''' ICampoTextos.Id.
    ''' </summary>
    Shadows ReadOnly Property CampoPorId(ByVal id As Short) As ICampoTextos
    Shadows ReadOnly Property NumeroCampos() As Integer
    Shadows ReadOnly Property ConstanteAsociada() As String
    Shadows Function GetEnumerator() As System.Collections.IEnumerator

#Region "Campo TipoDocumento"
    ReadOnly Property TipoDocumento() As ICampoTextos
#End Region

#Region "Campo Bases"
    ReadOnly Property Bases() As ICampoTextos
#End Region

#Region "Campo CodigoConcepto"
    ''' <summary>
    ''' CodigoConcepto and NumeroObjetos below also exist on ICamposOperaciones. They are separate
    ''' members on separate collections, and this contract does not make them share a value.
    ''' </summary>
    ReadOnly Property CodigoConcepto() As ICampoTextos
#End Region

#Region "Campo CodigoNotario"
    ReadOnly Property CodigoNotario() As ICampoTextos
#End Region

#Region "Campo DocEnPreparacion"
    ReadOnly Property DocEnPreparacion() As ICampoTextos
#End Region

#Region "Campo Fecha"
    ReadOnly Property Fecha() As ICampoTextos
#End Region

#Region "Campo IVAEscritura"
    ReadOnly Property IVAEscritura() As ICampoTextos
#End Region

#Region "Campo NOMBRECONCEPTOESCRITURA"
    ReadOnly Property NOMBRECONCEPTOESCRITURA() As ICampoTextos
#End Region

#Region "Campo NombreNotario"
    ''' <summary>
    ''' NombreNotario and Signado are also declared on ICamposNotaria, and each interface returns
    ''' the field of its own collection.
    ''' </summary>
    ReadOnly Property NombreNotario() As ICampoTextos
#End Region

#Region "Campo NombresAdquirentes"
    ReadOnly Property NombresAdquirentes() As ICampoTextos
#End Region

#Region "Campo NombresTransmitentes"
    ReadOnly Property NombresTransmitentes() As ICampoTextos
#End Region

#Region "Campo NumA"
    ''' <summary>
    ''' NumA and NumAdquirentes are distinct fields, as are NumT and NumTransmitentes, and nothing
    ''' here derives one from the other.
    ''' </summary>
    ReadOnly Property NumA() As ICampoTextos
#End Region

#Region "Campo NumAdqExtranjero"
    ReadOnly Property NumAdqExtranjero() As ICampoTextos
#End Region

#Region "Campo NumAdqPFiscal"
    ReadOnly Property NumAdqPFiscal() As ICampoTextos
#End Region

#Region "Campo NumAdquirentes"
    ReadOnly Property NumAdquirentes() As ICampoTextos
#End Region

#Region "Campo NumeroCopiasAutorizadas"
    ReadOnly Property NumeroCopiasAutorizadas() As ICampoTextos
#End Region

#Region "Campo NumeroCopiasSimples"
    ReadOnly Property NumeroCopiasSimples() As ICampoTextos
#End Region

#Region "Campo NumeroInmueblesTotales"
    ReadOnly Property NumeroInmueblesTotales() As ICampoTextos
#End Region

#Region "Campo NumeroObjetos"
    ReadOnly Property NumeroObjetos() As ICampoTextos
#End Region

#Region "Campo NumeroPeticion"
    ReadOnly Property NumeroPeticion() As ICampoTextos
#End Region

#Region "Campo NumeroProtocolo"
    ReadOnly Property NumeroProtocolo() As ICampoTextos
#End Region

#Region "Campo NumOtorgantes"
    ReadOnly Property NumOtorgantes() As ICampoTextos
#End Region

#Region "Campo NumT"
    ReadOnly Property NumT() As ICampoTextos
#End Region

#Region "Campo NumTraExtranjero"
    ReadOnly Property NumTraExtranjero() As ICampoTextos
#End Region

#Region "Campo NumTransmitentes"
    ReadOnly Property NumTransmitentes() As ICampoTextos
#End Region

#Region "Campo NumTraPFiscal"
    ReadOnly Property NumTraPFiscal() As ICampoTextos
#End Region

#Region "Campo Oficial"
    ReadOnly Property Oficial() As ICampoTextos
#End Region

#Region "Campo PresFax"
    ReadOnly Property PresFax() As ICampoTextos
#End Region

#Region "Campo SexoA"
    ReadOnly Property SexoA() As ICampoTextos
#End Region

#Region "Campo SexoAdquirentes"
    ReadOnly Property SexoAdquirentes() As ICampoTextos
#End Region

#Region "Campo SexoOtorgantes"
    ReadOnly Property SexoOtorgantes() As ICampoTextos
#End Region

#Region "Campo SexoT"
    ReadOnly Property SexoT() As ICampoTextos
#End Region

#Region "Campo SexoTransmitentes"
    ReadOnly Property SexoTransmitentes() As ICampoTextos
#End Region

#Region "Campo Signado"
    ReadOnly Property Signado() As ICampoTextos
#End Region

#Region "Campo Sustituto"
    ''' <summary>
    ''' The Sustituto fields (motive, sex, signing, city and notary code) form a second set parallel
    ''' to Signado and CodigoNotario, each its own ICampoTextos.
    ''' </summary>
    ReadOnly Property Sustituto() As ICampoTextos
#End Region

#Region "Campo SustitutoMotivo"
    ReadOnly Property SustitutoMotivo() As ICampoTextos
#End Region

#Region "Campo SustitutoSexo"
    ReadOnly Property SustitutoSexo() As ICampoTextos
#End Region

#Region "Campo SustitutoSignado"
    ReadOnly Property SustitutoSignado() As ICampoTextos
#End Region

#Region "Campo CiudadSustituto"
    ReadOnly Property CiudadSustituto() As ICampoTextos
#End Region

#Region "Campo CodigoNotarioSustituto"
    ReadOnly Property CodigoNotarioSustituto() As ICampoTextos
#End Region

#Region "Campo Tasa"
    ''' <summary>
    ''' Tasa, TotalEscritura, TotalImpuestos and IVAEscritura are fields, not computed amounts. The
    ''' interface returns their ICampoTextos, and any figure lives in that object's Valor string.
    ''' </summary>
    ReadOnly Property Tasa() As ICampoTextos
#End Region

#Region "Campo TipoConcepto"
    ReadOnly Property TipoConcepto() As ICampoTextos
#End Region

#Region "Campo TotalEscritura"
    ReadOnly Property TotalEscritura() As ICampoTextos
#End Region

#Region "Campo TotalImpuestos"
    ReadOnly Property TotalImpuestos() As ICampoTextos
#End Region

#Region "Campo Idioma"
    ''' <summary>
    ''' Idioma is the last declared member, which fixes the end of the COM layout.
    ''' </summary>
    ReadOnly Property Idioma() As ICampoTextos
#End Region

End Interface
End Namespace
