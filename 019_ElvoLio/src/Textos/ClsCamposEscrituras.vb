' Gives .NET and COM callers a typed view over the field set of a deed, including notary, parties,
' copies, amounts and a substitute notary. The base ClsCamposTextos is built from the
' DalneRel.ClsIni passed in and holds the fields. This class adds one read-only property per
' field, and each one calls CampoPorNombre with a literal key. That call goes through the override
' here to the base lookup, so any change to the override reaches every named property. Count, id
' lookup and enumeration also pass through to the base unchanged. ConstanteAsociada tags this set
' with C_TIPOGES, not with a constant named after the class.
Namespace Textos
<ComClass(ClsCamposEscrituras.ClassId, ClsCamposEscrituras.InterfaceId, ClsCamposEscrituras.EventsId)> _
Public Class ClsCamposEscrituras
    Inherits ClsCamposTextos
#Region "Declaraciones"
#Region "Guid´s"
    ' Para asignar GUID's a clases COM hay que definir en el proyecto
    ' su GUID, así como el de la interface y sus eventos
    ' Los valores se pueden generar con el programa Guidgen.exe 
    ' El GUID esta en formato 00000000-0000-0000-0000-000000000000 (clase, interface, eventos)

    ' Sobre los eventos un tipo COM debe definir dos interfaces:
    ' - Una de tipo dual o dispatch que incluya los métodos que el objeto exporta.
    ' - Otra interface dispinterface (dispatch solamente) donde se declaren 
    '   los eventos que el tipo expondrá.
    ' Definiremos un nuevo GUID y lo asignaremos a la interface de eventos.


    Public Const ClassId As String = "0583f2fa-b57a-4c0e-b58f-a06520d80add"
    ''' <summary>
    ''' InterfaceId and EventsId go into the ComClass attribute alongside ClassId; all three must
    ''' stay distinct, and changing one changes the identity COM clients registered against.
    ''' </summary>
    Public Const InterfaceId As String = "ed0bd906-394a-4c39-b22d-1a3646cc8f3d"
    Public Const EventsId As String = "0546e04e-34b7-472f-9334-d8ee48846f27"
#End Region
#End Region

    ''' <summary>
    ''' The ClsIni is handed on to the base constructor untouched; this class adds no fields of its
    ''' own, so what the instance holds is decided by the base.
    ''' </summary>
    Sub New(ByVal ini As DalneRel.ClsIni)


        MyBase.New(ini)
    End Sub

#Region "Propiedades"


    ''' <summary>
    ''' Delegates to the base. Because the named properties below call CampoPorNombre without
    ''' MyBase, this override sits between every one of them and the base lookup.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' Lookup by Short id, passed through unchanged; it reaches the same base storage as the name
    ''' lookup.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property


    ''' <summary>
    ''' The count is the base's, not the number of named properties declared below.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos() As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' Returns C_TIPOGES from a fresh ClsConstantesCampos, created on every read; the constant does
    ''' not follow the class name, so keep it as it is when copying this class.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String
        Get
            Return New ClsConstantesCampos().C_TIPOGES

        End Get
    End Property


    ''' <summary>
    ''' Every property from here on follows one pattern: a literal key goes to CampoPorNombre, and
    ''' the key, not the property name, chooses the field. Editing a string redirects that property,
    ''' while renaming the property leaves the lookup as it was.
    ''' </summary>
    Public ReadOnly Property TipoDocumento() As ClsCampoTextos
        Get
            Return CampoPorNombre("TipoDocumento")

        End Get
    End Property

    Public ReadOnly Property Bases() As ClsCampoTextos
        Get
            Return CampoPorNombre("Bases")

        End Get
    End Property

    Public ReadOnly Property CodigoConcepto() As ClsCampoTextos
        Get
            Return CampoPorNombre("CodigoConcepto")


        End Get
    End Property

    Public ReadOnly Property CodigoNotario() As ClsCampoTextos
        Get
            Return CampoPorNombre("CodigoNotario")

        End Get
    End Property

    Public ReadOnly Property DocEnPreparacion() As ClsCampoTextos
        Get
            Return CampoPorNombre("DocEnPreparacion")

        End Get
    End Property

    Public ReadOnly Property Fecha() As ClsCampoTextos
        Get
            Return CampoPorNombre("Fecha")

        End Get
    End Property

    Public ReadOnly Property IVAEscritura() As ClsCampoTextos
        Get
            Return CampoPorNombre("IVAEscritura")

        End Get
    End Property

    ''' <summary>
    ''' This key is all upper case, unlike the rest. Whether case matters is decided by the base
    ''' lookup, so the string is kept exactly as written.
    ''' </summary>
    Public ReadOnly Property NOMBRECONCEPTOESCRITURA() As ClsCampoTextos
        Get
            Return CampoPorNombre("NOMBRECONCEPTOESCRITURA")

        End Get
    End Property

    Public ReadOnly Property NombreNotario() As ClsCampoTextos
        Get
            Return CampoPorNombre("NombreNotario")

        End Get
    End Property

    Public ReadOnly Property NombresAdquirentes() As ClsCampoTextos
        Get
            Return CampoPorNombre("NombresAdquirentes")

        End Get
    End Property

    Public ReadOnly Property NombresTransmitentes() As ClsCampoTextos
        Get
            Return CampoPorNombre("NombresTransmitentes")

        End Get
    End Property

    ''' <summary>
    ''' NumA, NumT, SexoA and SexoT are short keys kept as they stand. They are separate fields from
    ''' NumAdquirentes, NumTransmitentes, SexoAdquirentes and SexoTransmitentes, each looked up on
    ''' its own.
    ''' </summary>
    Public ReadOnly Property NumA() As ClsCampoTextos
        Get
            Return CampoPorNombre("NumA")

        End Get
    End Property

    ''' <summary>
    ''' The Extranjero and PFiscal counts for each side are distinct keys; nothing here adds them up
    ''' or checks them against the totals.
    ''' </summary>
    Public ReadOnly Property NumAdqExtranjero() As ClsCampoTextos
        Get
            Return CampoPorNombre("NumAdqExtranjero")

        End Get
    End Property

    Public ReadOnly Property NumAdqPFiscal() As ClsCampoTextos
        Get
            Return CampoPorNombre("NumAdqPFiscal")

        End Get
    End Property

    Public ReadOnly Property NumAdquirentes() As ClsCampoTextos
        Get
            Return CampoPorNombre("NumAdquirentes")

        End Get
    End Property

    Public ReadOnly Property NumeroCopiasAutorizadas() As ClsCampoTextos
        Get
            Return CampoPorNombre("NumeroCopiasAutorizadas")

        End Get
    End Property

    Public ReadOnly Property NumeroCopiasSimples() As ClsCampoTextos
        Get
            Return CampoPorNombre("NumeroCopiasSimples")

        End Get
    End Property

    Public ReadOnly Property NumeroInmueblesTotales() As ClsCampoTextos
        Get
            Return CampoPorNombre("NumeroInmueblesTotales")

        End Get
    End Property

    Public ReadOnly Property NumeroObjetos() As ClsCampoTextos
        Get
            Return CampoPorNombre("NumeroObjetos")

        End Get
    End Property

    Public ReadOnly Property NumeroPeticion() As ClsCampoTextos
        Get
            Return CampoPorNombre("NumeroPeticion")

        End Get
    End Property

    Public ReadOnly Property NumeroProtocolo() As ClsCampoTextos
        Get
            Return CampoPorNombre("NumeroProtocolo")

        End Get
    End Property

    Public ReadOnly Property NumOtorgantes() As ClsCampoTextos
        Get
            Return CampoPorNombre("NumOtorgantes")

        End Get
    End Property

    Public ReadOnly Property NumT() As ClsCampoTextos
        Get
            Return CampoPorNombre("NumT")

        End Get
    End Property

    Public ReadOnly Property NumTraExtranjero() As ClsCampoTextos
        Get
            Return CampoPorNombre("NumTraExtranjero")

        End Get
    End Property

    Public ReadOnly Property NumTransmitentes() As ClsCampoTextos
        Get
            Return CampoPorNombre("NumTransmitentes")

        End Get
    End Property

    Public ReadOnly Property NumTraPFiscal() As ClsCampoTextos
        Get
            Return CampoPorNombre("NumTraPFiscal")

        End Get
    End Property

    Public ReadOnly Property Oficial() As ClsCampoTextos
        Get
            Return CampoPorNombre("Oficial")

        End Get
    End Property

    Public ReadOnly Property PresFax() As ClsCampoTextos
        Get
            Return CampoPorNombre("PresFax")

        End Get
    End Property

    Public ReadOnly Property SexoA() As ClsCampoTextos
        Get
            Return CampoPorNombre("SexoA")

        End Get
    End Property

    Public ReadOnly Property SexoAdquirentes() As ClsCampoTextos
        Get
            Return CampoPorNombre("SexoAdquirentes")

        End Get
    End Property

    Public ReadOnly Property SexoOtorgantes() As ClsCampoTextos
        Get
            Return CampoPorNombre("SexoOtorgantes")

        End Get
    End Property

    Public ReadOnly Property SexoT() As ClsCampoTextos
        Get
            Return CampoPorNombre("SexoT")

        End Get
    End Property

    Public ReadOnly Property SexoTransmitentes() As ClsCampoTextos
        Get
            Return CampoPorNombre("SexoTransmitentes")

        End Get
    End Property

    Public ReadOnly Property Signado() As ClsCampoTextos
        Get
            Return CampoPorNombre("Signado")

        End Get
    End Property

    ''' <summary>
    ''' The Sustituto keys, together with CiudadSustituto and CodigoNotarioSustituto below, form one
    ''' group of separate fields. This class does not tie them to one another; each property returns
    ''' its field independently.
    ''' </summary>
    Public ReadOnly Property Sustituto() As ClsCampoTextos
        Get
            Return CampoPorNombre("Sustituto")

        End Get
    End Property

    Public ReadOnly Property SustitutoMotivo() As ClsCampoTextos
        Get
            Return CampoPorNombre("SustitutoMotivo")

        End Get
    End Property

    Public ReadOnly Property SustitutoSexo() As ClsCampoTextos
        Get
            Return CampoPorNombre("SustitutoSexo")

        End Get
    End Property

    Public ReadOnly Property SustitutoSignado() As ClsCampoTextos
        Get
            Return CampoPorNombre("SustitutoSignado")

        End Get
    End Property

    Public ReadOnly Property CiudadSustituto() As ClsCampoTextos
        Get
            Return CampoPorNombre("CiudadSustituto")

        End Get
    End Property

    Public ReadOnly Property CodigoNotarioSustituto() As ClsCampoTextos
        Get
            Return CampoPorNombre("CodigoNotarioSustituto")

        End Get
    End Property

    Public ReadOnly Property Tasa() As ClsCampoTextos
        Get
            Return CampoPorNombre("Tasa")

        End Get
    End Property

    Public ReadOnly Property TipoConcepto() As ClsCampoTextos
        Get
            Return CampoPorNombre("TipoConcepto")

        End Get
    End Property

    ''' <summary>
    ''' TotalEscritura and TotalImpuestos are plain field lookups; no sum is worked out here from
    ''' Bases, Tasa or IVAEscritura.
    ''' </summary>
    Public ReadOnly Property TotalEscritura() As ClsCampoTextos
        Get
            Return CampoPorNombre("TotalEscritura")

        End Get
    End Property

    Public ReadOnly Property TotalImpuestos() As ClsCampoTextos
        Get
            Return CampoPorNombre("TotalImpuestos")

        End Get
    End Property

    ''' <summary>
    ''' Like the others, this returns the ClsCampoTextos object itself, not a converted value.
    ''' </summary>
    Public ReadOnly Property Idioma() As ClsCampoTextos
        Get
            Return CampoPorNombre("Idioma")

        End Get
    End Property

#End Region


    ''' <summary>
    ''' Enumeration is the base's, so For Each covers the fields the base holds, whether or not a
    ''' named property exists for them here.
    ''' </summary>
    Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
        Return MyBase.GetEnumerator
    End Function

End Class
End Namespace
