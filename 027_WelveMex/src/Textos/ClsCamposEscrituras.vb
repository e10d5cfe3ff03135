' Exposes to COM the longest of these field sets, a list of named text fields for one document
' kind layered on ClsCamposTextos. The constructor, lookup by name or id, the count, the save
' setting and enumeration all forward to base members, so this class holds no state. Every field
' property resolves its field by passing a literal name to CampoPorNombre, and it returns the
' field object rather than a value. ConstanteAsociada answers with C_TIPOGES from a fresh
' ClsConstantesCampos; that is the value that differs between this class and its sibling field
' sets.
Imports System.Runtime.InteropServices
Imports IBelneTro
Imports IWelveMex

Namespace Textos
''' <summary>
''' COM-visible field set for one document type.
''' </summary>
<ComClass(ClsCamposEscrituras.ClassId, ClsCamposEscrituras.InterfaceId, ClsCamposEscrituras.EventsId)> Public Class ClsCamposEscrituras
    Inherits ClsCamposTextos
    Implements IWelveMex.Textos.ClsCamposEscrituras

#Region "COM GUIDs"
    ''' <summary>
    ''' The ComClass attribute names these three constants as the class, interface and events GUIDs.
    ''' They must stay unique among the sibling classes and unchanged, or COM clients registered
    ''' against them stop finding the class.
    ''' </summary>
    Public Const ClassId As String = "B4D9D81D-4F74-4B0B-837F-1E57CD601751"
    Public Const InterfaceId As String = "14043DAC-2556-4E3B-832C-9E6FB6B490E6"
    Public Const EventsId As String = "2F1B1336-6E23-4E8B-89D5-D1B914F93A1E"

#End Region
    ''' =====================================================================================================================================================
    ''' PROPIEDADES PUBLICAS
    ''' =====================================================================================================================================================

    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As ClsIni)
        ' en and ini are passed to the base constructor unchanged. The class keeps no fields, so
        ' every later result comes from base members.
        MyBase.New(en, ini)
    End Sub

    ''' <summary>
    ''' Overridden only so the interface has a member to bind to. Since it is an override, base code
    ''' calling CampoPorNombre also lands here and then returns to MyBase with the same result.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property
    ''' <summary>
    ''' Lookup by id is the base's and takes a Short, so ids outside -32768 to 32767 cannot be
    ''' passed. How ids relate to the names used below is decided in the base.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property
    ''' <summary>
    ''' The count is the base's; the named properties in this class neither add to it nor check
    ''' against it.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos() As Integer Implements IWelveMex.Textos.ClsCamposEscrituras.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements IWelveMex.Textos.ClsCamposEscrituras.ConstanteAsociada
        Get
            ' Each read constructs a ClsConstantesCampos and returns its C_TIPOGES. Because this
            ' is an Overrides, base code reading ConstanteAsociada also gets C_TIPOGES.
            Return New ClsConstantesCampos().C_TIPOGES
        End Get
    End Property


#Region "PROPIEDADES CAMPO"

    ''' <summary>
    ''' This is a setting, not a field, although it sits in the field region. It implements the
    ''' interface's GuardarCambiosInmediatamente, and its value lives in the base property, so setting it here
    ''' changes the base value directly.
    ''' </summary>
    Public Shadows Property GuardarCambiosInmediatamente1() As Boolean Implements IWelveMex.Textos.ClsCamposEscrituras.GuardarCambiosInmediatamente
        Get
            ' Through the interface, COM callers see this as GuardarCambiosInmediatamente. .NET
            ' code holding the class sees the name GuardarCambiosInmediatamente1, and both paths
            ' end at the same base property.
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal Value As Boolean)
            MyBase.GuardarCambiosInmediatamente = Value
        End Set
    End Property

    ''' <summary>
    ''' Field properties never store what they return: each read calls CampoPorNombre with the
    ''' literal shown. Renaming a property leaves the lookup alone, while changing the string
    ''' changes which field comes back.
    ''' </summary>
    Public ReadOnly Property TipoDocumento() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.TipoDocumento
        Get
            Return CampoPorNombre("TipoDocumento")
        End Get
    End Property


    ''' <summary>
    ''' Bases is resolved by its literal name like the others, and the plural property name still
    ''' yields one field object.
    ''' </summary>
    Public ReadOnly Property Bases() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.Bases
        Get
            Return CampoPorNombre("Bases")
        End Get
    End Property


    ''' <summary>
    ''' CodigoConcepto, TipoConcepto and NOMBRECONCEPTOESCRITURA are looked up by separate names;
    ''' nothing in this class keeps them consistent with each other.
    ''' </summary>
    Public ReadOnly Property CodigoConcepto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.CodigoConcepto
        Get
            Return CampoPorNombre("CodigoConcepto")
        End Get
    End Property

    ''' <summary>
    ''' CodigoNotario and NombreNotario are looked up independently, and the class keeps no link
    ''' between a code and its name.
    ''' </summary>
    Public ReadOnly Property CodigoNotario() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.CodigoNotario
        Get
            Return CampoPorNombre("CodigoNotario")
        End Get
    End Property

    ''' <summary>
    ''' Returns a field object, not a Boolean flag; any test of its content is left to the caller.
    ''' </summary>
    Public ReadOnly Property DocEnPreparacion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.DocEnPreparacion
        Get
            Return CampoPorNombre("DocEnPreparacion")
        End Get
    End Property

    ''' <summary>
    ''' Fecha returns the field object typed ClsCampoTextos, not a Date, so no date conversion
    ''' happens in this class.
    ''' </summary>
    Public ReadOnly Property Fecha() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.Fecha
        Get
            Return CampoPorNombre("Fecha")
        End Get
    End Property

    Public ReadOnly Property IVAEscritura() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.IVAEscritura
        Get
            Return CampoPorNombre("IVAEscritura")
        End Get
    End Property

    ''' <summary>
    ''' The property and its lookup string are both all upper case, and only the string takes part
    ''' in the lookup.
    ''' </summary>
    Public ReadOnly Property NOMBRECONCEPTOESCRITURA() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NOMBRECONCEPTOESCRITURA
        Get
            Return CampoPorNombre("NOMBRECONCEPTOESCRITURA")
        End Get
    End Property

    Public ReadOnly Property NombreNotario() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NombreNotario
        Get
            Return CampoPorNombre("NombreNotario")
        End Get
    End Property

    Public ReadOnly Property NombresAdquirentes() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NombresAdquirentes
        Get
            Return CampoPorNombre("NombresAdquirentes")
        End Get
    End Property

    Public ReadOnly Property NombresTransmitentes() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NombresTransmitentes
        Get
            Return CampoPorNombre("NombresTransmitentes")
        End Get
    End Property

    ''' <summary>
    ''' NumA and NumT sit beside NumAdquirentes and NumTransmitentes but are separate names, each
    ''' resolved on its own; the class does not derive one from another.
    ''' </summary>
    Public ReadOnly Property NumA() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NumA
        Get
            Return CampoPorNombre("NumA")
        End Get
    End Property

    Public ReadOnly Property NumAdqExtranjero() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NumAdqExtranjero
        Get
            Return CampoPorNombre("NumAdqExtranjero")
        End Get
    End Property

    Public ReadOnly Property NumAdqPFiscal() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NumAdqPFiscal
        Get
            Return CampoPorNombre("NumAdqPFiscal")
        End Get
    End Property

    ''' <summary>
    ''' Like every Num property here, this returns the field object typed ClsCampoTextos, not a
    ''' count, so it cannot be used as a number directly.
    ''' </summary>
    Public ReadOnly Property NumAdquirentes() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NumAdquirentes
        Get
            Return CampoPorNombre("NumAdquirentes")
        End Get
    End Property

    Public ReadOnly Property NumeroCopiasAutorizadas() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NumeroCopiasAutorizadas
        Get
            Return CampoPorNombre("NumeroCopiasAutorizadas")
        End Get
    End Property

    Public ReadOnly Property NumeroCopiasSimples() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NumeroCopiasSimples
        Get
            Return CampoPorNombre("NumeroCopiasSimples")
        End Get
    End Property

    Public ReadOnly Property NumeroInmueblesTotales() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NumeroInmueblesTotales
        Get
            Return CampoPorNombre("NumeroInmueblesTotales")
        End Get
    End Property

    Public ReadOnly Property NumeroObjetos() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NumeroObjetos
        Get
            Return CampoPorNombre("NumeroObjetos")
        End Get
    End Property

    Public ReadOnly Property NumeroPeticion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NumeroPeticion
        Get
            Return CampoPorNombre("NumeroPeticion")
        End Get
    End Property

    Public ReadOnly Property NumeroProtocolo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NumeroProtocolo
        Get
            Return CampoPorNombre("NumeroProtocolo")
        End Get
    End Property

    Public ReadOnly Property NumOtorgantes() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NumOtorgantes
        Get
            Return CampoPorNombre("NumOtorgantes")
        End Get
    End Property

    Public ReadOnly Property NumT() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NumT
        Get
            Return CampoPorNombre("NumT")
        End Get
    End Property

    Public ReadOnly Property NumTraExtranjero() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NumTraExtranjero
        Get
            Return CampoPorNombre("NumTraExtranjero")
        End Get
    End Property

    Public ReadOnly Property NumTransmitentes() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NumTransmitentes
        Get
            Return CampoPorNombre("NumTransmitentes")
        End Get
    End Property

    Public ReadOnly Property NumTraPFiscal() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.NumTraPFiscal
        Get
            Return CampoPorNombre("NumTraPFiscal")
        End Get
    End Property

    Public ReadOnly Property Oficial() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.Oficial
        Get
            Return CampoPorNombre("Oficial")
        End Get
    End Property

    Public ReadOnly Property PresFax() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.PresFax
        Get
            Return CampoPorNombre("PresFax")
        End Get
    End Property

    ''' <summary>
    ''' SexoA and SexoT pair with NumA and NumT in naming only; each is an independent lookup.
    ''' </summary>
    Public ReadOnly Property SexoA() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.SexoA
        Get
            Return CampoPorNombre("SexoA")
        End Get
    End Property

    Public ReadOnly Property SexoAdquirentes() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.SexoAdquirentes
        Get
            Return CampoPorNombre("SexoAdquirentes")
        End Get
    End Property

    Public ReadOnly Property SexoOtorgantes() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.SexoOtorgantes
        Get
            Return CampoPorNombre("SexoOtorgantes")
        End Get
    End Property

    Public ReadOnly Property SexoT() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.SexoT
        Get
            Return CampoPorNombre("SexoT")
        End Get
    End Property

    Public ReadOnly Property SexoTransmitentes() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.SexoTransmitentes
        Get
            Return CampoPorNombre("SexoTransmitentes")
        End Get
    End Property

    Public ReadOnly Property Signado() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.Signado
        Get
            Return CampoPorNombre("Signado")
        End Get
    End Property

    ''' <summary>
    ''' The Sustituto group, including CiudadSustituto and CodigoNotarioSustituto further down, is a
    ''' set of separate names, and this class reads each one independently.
    ''' </summary>
    Public ReadOnly Property Sustituto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.Sustituto
        Get
            Return CampoPorNombre("Sustituto")
        End Get
    End Property

    Public ReadOnly Property SustitutoMotivo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.SustitutoMotivo
        Get
            Return CampoPorNombre("SustitutoMotivo")
        End Get
    End Property

    Public ReadOnly Property SustitutoSexo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.SustitutoSexo
        Get
            Return CampoPorNombre("SustitutoSexo")
        End Get
    End Property

    Public ReadOnly Property SustitutoSignado() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.SustitutoSignado
        Get
            Return CampoPorNombre("SustitutoSignado")
        End Get
    End Property

    Public ReadOnly Property CiudadSustituto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.CiudadSustituto
        Get
            Return CampoPorNombre("CiudadSustituto")
        End Get
    End Property

    ''' <summary>
    ''' CodigoNotarioSustituto resolves its own field; it is not taken from CodigoNotario here in
    ''' any case.
    ''' </summary>
    Public ReadOnly Property CodigoNotarioSustituto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.CodigoNotarioSustituto
        Get
            Return CampoPorNombre("CodigoNotarioSustituto")
        End Get
    End Property


    ''' <summary>
    ''' Tasa, TotalEscritura and TotalImpuestos are separate fields; no total is computed here from
    ''' IVAEscritura or Tasa.
    ''' </summary>
    Public ReadOnly Property Tasa() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.Tasa
        Get
            Return CampoPorNombre("Tasa")
        End Get
    End Property

    Public ReadOnly Property TipoConcepto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.TipoConcepto
        Get
            Return CampoPorNombre("TipoConcepto")
        End Get
    End Property

    Public ReadOnly Property TotalEscritura() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.TotalEscritura
        Get
            Return CampoPorNombre("TotalEscritura")
        End Get
    End Property

    Public ReadOnly Property TotalImpuestos() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.TotalImpuestos
        Get
            Return CampoPorNombre("TotalImpuestos")
        End Get
    End Property

    ''' <summary>
    ''' Idioma sits last but follows the same pattern. Its position in this file has no effect on
    ''' ids or enumeration order, which come from the base.
    ''' </summary>
    Public ReadOnly Property Idioma() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposEscrituras.Idioma
        Get
            Return CampoPorNombre("Idioma")
        End Get
    End Property

#End Region
    ''' =====================================================================================================================================================
    ''' FUNCIONES PUBLICAS
    ''' =====================================================================================================================================================

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements IWelveMex.Textos.ClsCamposEscrituras.GetEnumerator
        ' Enumeration is the base's, unchanged; adding a property above does not add an item to
        ' what this yields.
        Return MyBase.GetEnumerator
    End Function
End Class
End Namespace
