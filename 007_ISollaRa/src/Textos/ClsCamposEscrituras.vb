
Namespace Textos

''' <summary>
''' This is a fixed COM identifier for the deed field set. Keep it unchanged so clients already
''' bound to it still resolve this interface.
''' </summary>
<System.Runtime.InteropServices.Guid("9E77A32C-89BF-4529-8A2C-336163CB5E03")> _
Public Interface ClsCamposEscrituras
    Inherits ClsCamposTextos

    ''' <summary>
    ''' TipoDocumento stands ahead of the alphabetical run that starts with Bases and continues
    ''' through NumTraPFiscal.
    ''' </summary>
    ReadOnly Property TipoDocumento() As ClsCampoTextos
    ReadOnly Property Bases() As ClsCampoTextos
    ReadOnly Property CodigoConcepto() As ClsCampoTextos
    ReadOnly Property CodigoNotario() As ClsCampoTextos
    ReadOnly Property DocEnPreparacion() As ClsCampoTextos
    ReadOnly Property Fecha() As ClsCampoTextos
    ReadOnly Property IVAEscritura() As ClsCampoTextos
    ''' <summary>
    ''' The all-caps name stays as it stands. VB is case-insensitive, so a member differing only in
    ''' case would clash with it.
    ''' </summary>
    ReadOnly Property NOMBRECONCEPTOESCRITURA() As ClsCampoTextos
    ''' <summary>
    ''' NombreNotario shares its name with a member of ClsCamposNotaria. A class implementing both
    ''' interfaces must map each one through its own Implements clause.
    ''' </summary>
    ReadOnly Property NombreNotario() As ClsCampoTextos
    ReadOnly Property NombresAdquirentes() As ClsCampoTextos
    ReadOnly Property NombresTransmitentes() As ClsCampoTextos
    ''' <summary>
    ''' NumA, NumT, SexoA and SexoT are separate members from the longer-named Num and Sexo fields.
    ''' An implementing class must supply every one of them.
    ''' </summary>
    ReadOnly Property NumA() As ClsCampoTextos
    ReadOnly Property NumAdqExtranjero() As ClsCampoTextos
    ReadOnly Property NumAdqPFiscal() As ClsCampoTextos
    ReadOnly Property NumAdquirentes() As ClsCampoTextos
    ReadOnly Property NumeroCopiasAutorizadas() As ClsCampoTextos
    ReadOnly Property NumeroCopiasSimples() As ClsCampoTextos
    ReadOnly Property NumeroInmueblesTotales() As ClsCampoTextos


    ReadOnly Property NumeroObjetos() As ClsCampoTextos
    ReadOnly Property NumeroPeticion() As ClsCampoTextos
    ReadOnly Property NumeroProtocolo() As ClsCampoTextos
    ReadOnly Property NumOtorgantes() As ClsCampoTextos
    ReadOnly Property NumT() As ClsCampoTextos
    ReadOnly Property NumTraExtranjero() As ClsCampoTextos
    ReadOnly Property NumTransmitentes() As ClsCampoTextos
    ReadOnly Property NumTraPFiscal() As ClsCampoTextos
    ReadOnly Property Oficial() As ClsCampoTextos
    ReadOnly Property PresFax() As ClsCampoTextos
    ReadOnly Property SexoA() As ClsCampoTextos
    ReadOnly Property SexoAdquirentes() As ClsCampoTextos
    ReadOnly Property SexoOtorgantes() As ClsCampoTextos
    ReadOnly Property SexoT() As ClsCampoTextos
    ReadOnly Property SexoTransmitentes() As ClsCampoTextos
    ReadOnly Property Signado() As ClsCampoTextos
    ReadOnly Property Sustituto() As ClsCampoTextos
    ReadOnly Property SustitutoMotivo() As ClsCampoTextos
    ReadOnly Property SustitutoSexo() As ClsCampoTextos
    ReadOnly Property SustitutoSignado() As ClsCampoTextos
    ''' <summary>
    ''' CiudadSustituto and CodigoNotarioSustituto break the alphabetical order to sit with the
    ''' other Sustituto members. Moving them now would change their COM slots.
    ''' </summary>
    ReadOnly Property CiudadSustituto() As ClsCampoTextos
    ReadOnly Property CodigoNotarioSustituto() As ClsCampoTextos
    ReadOnly Property Tasa() As ClsCampoTextos
    ReadOnly Property TipoConcepto() As ClsCampoTextos
    ReadOnly Property TotalEscritura() As ClsCampoTextos
    ReadOnly Property TotalImpuestos() As ClsCampoTextos
    ''' <summary>
    ''' Idioma sits after the other members. New members go at the end so existing COM slots keep
    ''' their positions.
    ''' </summary>
    ReadOnly Property Idioma() As ClsCampoTextos

End Interface

End Namespace
