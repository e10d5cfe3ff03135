Imports SollaRa.Textos
Imports ISollaRa.Textos
Imports IBelneTro

Namespace Textos
''' <summary>
''' The GUIDs are, in order, the class, interface and events identifiers used for COM registration;
''' they must stay unchanged for clients that are already registered.
''' </summary>
<ComClass("CB0EE3E5-F69A-4545-987E-6B366935B9DE", "7932A9E5-6B8A-4788-ACED-B72F3C453A42", "F413EC69-931B-4773-9959-33D29551E2B8")> _
Public Class ClsCamposEscrituras
    Inherits ClsCamposTextos
    Implements ISollaRa.Textos.ClsCamposEscrituras
    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="en">Enlace de notarnet</param>
    ''' <param name="ini">Ini usado internamente</param>
    Sub New(en As ClsEnlaceLorvivex, ini As ClsIni)
        ' Both arguments go straight to ClsCamposTextos; the ini reader is not kept here.
        MyBase.New(en, ini)
    End Sub

#Region "CONSTANTES - PROPIEDADES"

    ''' <summary>
    ''' This override adds no behaviour; it exists so the Implements clause can map
    ''' ClsCamposEscrituras.CampoPorNombre onto the base lookup, and every named property below goes
    ''' through it.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' The Short parameter limits the ids callers can pass; wider values have to be narrowed before
    ''' they reach the base lookup.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' Returns the base count unchanged and is not mapped to the interface by an Implements clause.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property
    ''' <summary>
    ''' The fetched constant, C_TIPOGES, is the only result that varies among the overridden members
    ''' of the sibling collections; a new ClsConstantesCampos is built on every read.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String
        Get
            Return New ClsConstantesCampos().C_TIPOGES
        End Get
    End Property

    ''' <summary>
    ''' The key is the property name spelled the same way; changing either the property or the key
    ''' alone makes them diverge, and only the key decides which field is found.
    ''' </summary>
    Public ReadOnly Property TipoDocumento() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.TipoDocumento
        Get
            Return CampoPorNombre("TipoDocumento")
        End Get
    End Property
    Public ReadOnly Property Bases() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.Bases
        Get
            Return CampoPorNombre("Bases")
        End Get
    End Property

    Public ReadOnly Property CodigoConcepto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.CodigoConcepto
        Get
            Return CampoPorNombre("CodigoConcepto")
        End Get
    End Property

    Public ReadOnly Property CodigoNotario() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.CodigoNotario
        Get
            Return CampoPorNombre("CodigoNotario")
        End Get
    End Property

    Public ReadOnly Property DocEnPreparacion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.DocEnPreparacion
        Get
            Return CampoPorNombre("DocEnPreparacion")
        End Get
    End Property

    Public ReadOnly Property Fecha() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.Fecha
        Get
            Return CampoPorNombre("Fecha")
        End Get
    End Property

    Public ReadOnly Property IVAEscritura() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.IVAEscritura
        Get
            Return CampoPorNombre("IVAEscritura")
        End Get
    End Property

    ''' <summary>
    ''' Both the key and the property are written in capitals; whether case matters is decided by
    ''' the base lookup, so the key should be kept exactly as it is.
    ''' </summary>
    Public ReadOnly Property NOMBRECONCEPTOESCRITURA() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NOMBRECONCEPTOESCRITURA
        Get
            Return CampoPorNombre("NOMBRECONCEPTOESCRITURA")
        End Get
    End Property

    Public ReadOnly Property NombreNotario() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NombreNotario
        Get
            Return CampoPorNombre("NombreNotario")
        End Get
    End Property

    Public ReadOnly Property NombresAdquirentes() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NombresAdquirentes
        Get
            Return CampoPorNombre("NombresAdquirentes")
        End Get
    End Property

    Public ReadOnly Property NombresTransmitentes() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NombresTransmitentes
        Get
            Return CampoPorNombre("NombresTransmitentes")
        End Get
    End Property

    ''' <summary>
    ''' NumA, NumT, SexoA and SexoT are separate keys from NumAdquirentes, NumTransmitentes,
    ''' SexoAdquirentes and SexoTransmitentes; each is resolved on its own.
    ''' </summary>
    Public ReadOnly Property NumA() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NumA
        Get
            Return CampoPorNombre("NumA")
        End Get
    End Property

    Public ReadOnly Property NumAdqExtranjero() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NumAdqExtranjero
        Get
            Return CampoPorNombre("NumAdqExtranjero")
        End Get
    End Property

    Public ReadOnly Property NumAdqPFiscal() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NumAdqPFiscal
        Get
            Return CampoPorNombre("NumAdqPFiscal")
        End Get
    End Property

    ''' <summary>
    ''' Count-like fields such as NumAdquirentes and NumeroObjetos still return a field object, not
    ''' a number; parsing is left to the caller.
    ''' </summary>
    Public ReadOnly Property NumAdquirentes() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NumAdquirentes
        Get
            Return CampoPorNombre("NumAdquirentes")
        End Get
    End Property

    Public ReadOnly Property NumeroCopiasAutorizadas() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NumeroCopiasAutorizadas
        Get
            Return CampoPorNombre("NumeroCopiasAutorizadas")
        End Get
    End Property

    Public ReadOnly Property NumeroCopiasSimples() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NumeroCopiasSimples
        Get
            Return CampoPorNombre("NumeroCopiasSimples")
        End Get
    End Property

    Public ReadOnly Property NumeroInmueblesTotales() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NumeroInmueblesTotales
        Get
            Return CampoPorNombre("NumeroInmueblesTotales")
        End Get
    End Property

    Public ReadOnly Property NumeroObjetos() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NumeroObjetos
        Get
            Return CampoPorNombre("NumeroObjetos")
        End Get
    End Property

    Public ReadOnly Property NumeroPeticion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NumeroPeticion
        Get
            Return CampoPorNombre("NumeroPeticion")
        End Get
    End Property

    Public ReadOnly Property NumeroProtocolo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NumeroProtocolo
        Get
            Return CampoPorNombre("NumeroProtocolo")
        End Get
    End Property

    Public ReadOnly Property NumOtorgantes() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NumOtorgantes
        Get
            Return CampoPorNombre("NumOtorgantes")
        End Get
    End Property

    Public ReadOnly Property NumT() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NumT
        Get
            Return CampoPorNombre("NumT")
        End Get
    End Property

    Public ReadOnly Property NumTraExtranjero() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NumTraExtranjero
        Get
            Return CampoPorNombre("NumTraExtranjero")
        End Get
    End Property

    Public ReadOnly Property NumTransmitentes() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NumTransmitentes
        Get
            Return CampoPorNombre("NumTransmitentes")
        End Get
    End Property

    Public ReadOnly Property NumTraPFiscal() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.NumTraPFiscal
        Get
            Return CampoPorNombre("NumTraPFiscal")
        End Get
    End Property

    Public ReadOnly Property Oficial() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.Oficial
        Get
            Return CampoPorNombre("Oficial")
        End Get
    End Property

    Public ReadOnly Property PresFax() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.PresFax
        Get
            Return CampoPorNombre("PresFax")
        End Get
    End Property

    ''' <summary>
    ''' The Sexo keys come in parallel sets (A, Adquirentes, Otorgantes, T, Transmitentes), and no
    ''' accessor ties them together.
    ''' </summary>
    Public ReadOnly Property SexoA() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.SexoA
        Get
            Return CampoPorNombre("SexoA")
        End Get
    End Property

    Public ReadOnly Property SexoAdquirentes() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.SexoAdquirentes
        Get
            Return CampoPorNombre("SexoAdquirentes")
        End Get
    End Property

    Public ReadOnly Property SexoOtorgantes() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.SexoOtorgantes
        Get
            Return CampoPorNombre("SexoOtorgantes")
        End Get
    End Property

    Public ReadOnly Property SexoT() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.SexoT
        Get
            Return CampoPorNombre("SexoT")
        End Get
    End Property

    Public ReadOnly Property SexoTransmitentes() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.SexoTransmitentes
        Get
            Return CampoPorNombre("SexoTransmitentes")
        End Get
    End Property

    Public ReadOnly Property Signado() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.Signado
        Get
            Return CampoPorNombre("Signado")
        End Get
    End Property

    ''' <summary>
    ''' The Sustituto keys (Sustituto, SustitutoMotivo, SustitutoSexo, SustitutoSignado) and the two
    ''' below are looked up independently; none of them is derived from another.
    ''' </summary>
    Public ReadOnly Property Sustituto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.Sustituto
        Get
            Return CampoPorNombre("Sustituto")
        End Get
    End Property

    Public ReadOnly Property SustitutoMotivo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.SustitutoMotivo
        Get
            Return CampoPorNombre("SustitutoMotivo")
        End Get
    End Property

    Public ReadOnly Property SustitutoSexo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.SustitutoSexo
        Get
            Return CampoPorNombre("SustitutoSexo")
        End Get
    End Property

    Public ReadOnly Property SustitutoSignado() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.SustitutoSignado
        Get
            Return CampoPorNombre("SustitutoSignado")
        End Get
    End Property

    ''' <summary>
    ''' CiudadSustituto and CodigoNotarioSustituto put the Sustituto word in a different position
    ''' from the keys above, so a search by prefix will not find them.
    ''' </summary>
    Public ReadOnly Property CiudadSustituto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.CiudadSustituto
        Get
            Return CampoPorNombre("CiudadSustituto")
        End Get
    End Property

    Public ReadOnly Property CodigoNotarioSustituto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.CodigoNotarioSustituto
        Get
            Return CampoPorNombre("CodigoNotarioSustituto")
        End Get
    End Property

    ''' <summary>
    ''' Tasa, TotalEscritura and TotalImpuestos are plain lookups; no totals are computed in this
    ''' class.
    ''' </summary>
    Public ReadOnly Property Tasa() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.Tasa
        Get
            Return CampoPorNombre("Tasa")
        End Get
    End Property

    Public ReadOnly Property TipoConcepto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.TipoConcepto
        Get
            Return CampoPorNombre("TipoConcepto")
        End Get
    End Property

    Public ReadOnly Property TotalEscritura() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.TotalEscritura
        Get
            Return CampoPorNombre("TotalEscritura")
        End Get
    End Property

    Public ReadOnly Property TotalImpuestos() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.TotalImpuestos
        Get
            Return CampoPorNombre("TotalImpuestos")
        End Get
    End Property

    ''' <summary>
    ''' Idioma is resolved like every other key, with no default language applied here.
    ''' </summary>
    Public ReadOnly Property Idioma() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposEscrituras.Idioma
        Get
            Return CampoPorNombre("Idioma")
        End Get
    End Property
#End Region

#Region "METODOS"
    ''' <summary>
    ''' Forwards to the base enumerator so the interface's GetEnumerator is satisfied; which fields
    ''' come out, and in what order, is up to ClsCamposTextos.
    ''' </summary>
    Public Overloads Overrides Function GetEnumerator() As System.Collections.IEnumerator Implements ISollaRa.Textos.ClsCamposEscrituras.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function
#End Region
End Class
End Namespace
