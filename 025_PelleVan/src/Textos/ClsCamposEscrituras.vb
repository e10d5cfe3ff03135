' Exposes the fields of a ClsCamposTextos collection as named, typed properties, with C_TIPOGES as
' the value that sets this class apart. Each named property passes a string literal to the default
' CampoPorNombre. This class overrides CampoPorNombre only to forward it to the base, so every
' read does a fresh lookup in the inherited collection and nothing is cached here. Indexing,
' counting, enumeration and the save flag all defer to ClsCamposTextos, and the constructor passes
' its arguments straight through, so all setup is done by the base.
Imports NotarnetConfig.NotarnetConfig

Namespace Textos
Public Class ClsCamposEscrituras
    Inherits ClsCamposTextos

    ''' <summary>
    ''' No state of its own is set up; the link and ini objects go unchanged to the ClsCamposTextos
    ''' constructor.
    ''' </summary>
    Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As ClsIni)
        MyBase.New(en, ini)
    End Sub

    ''' <summary>
    ''' This property is declared Shadows rather than Overrides, so it runs only when the caller's
    ''' reference is typed as ClsCamposEscrituras. Through a ClsCamposTextos reference the base
    ''' property runs instead, which gives the same value because this one only forwards.
    ''' </summary>
    Public Shadows Property GuardarCambiosInmediatamente As Boolean
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

    ''' <summary>
    ''' Because this is the Default property, coll("Fecha") and coll.CampoPorNombre("Fecha") are the
    ''' same call. Because it overrides, the named properties below reach the base through this
    ''' forwarder even when called through a base-typed reference. Whatever the base returns for an
    ''' unknown name is passed back unchanged.
    ''' </summary>
    Default Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' The position is a Short, so only indices up to 32767 can be passed.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    Public Overrides ReadOnly Property NumeroCampos As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' A new ClsConstantesCampos is created on every read and only its C_TIPOGES member is
    ''' returned. This is the one value that tells this collection apart from its sibling classes,
    ''' which return C_TIPOLEG, C_TIPO198, C_TIPONOT, C_TIPOOBJ, C_TIPOOPE or C_TIPOHER.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada As String
        Get
            Return New ClsConstantesCampos().C_TIPOGES
        End Get
    End Property

    ''' <summary>
    ''' Each property from here down is a thin alias whose lookup key is the string literal, not the
    ''' property name. Renaming a property keeps it working, while changing a literal makes it find
    ''' a different field or none. Names such as CodigoConcepto, NombreNotario, NumeroObjetos and
    ''' Signado also appear in other collection classes, but each call searches only this instance's
    ''' fields.
    ''' </summary>
    Public ReadOnly Property TipoDocumento As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoDocumento")
        End Get
    End Property

    Public ReadOnly Property Bases As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Bases")
        End Get
    End Property

    Public ReadOnly Property CodigoConcepto As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CodigoConcepto")
        End Get
    End Property

    Public ReadOnly Property CodigoNotario As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CodigoNotario")
        End Get
    End Property

    Public ReadOnly Property DocEnPreparacion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DocEnPreparacion")
        End Get
    End Property

    Public ReadOnly Property Fecha As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Fecha")
        End Get
    End Property

    Public ReadOnly Property IVAEscritura As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("IVAEscritura")
        End Get
    End Property

    Public ReadOnly Property NOMBRECONCEPTOESCRITURA As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NOMBRECONCEPTOESCRITURA")
        End Get
    End Property

    Public ReadOnly Property NombreNotario As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NombreNotario")
        End Get
    End Property

    Public ReadOnly Property NombresAdquirentes As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NombresAdquirentes")
        End Get
    End Property

    Public ReadOnly Property NombresTransmitentes As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NombresTransmitentes")
        End Get
    End Property

    ''' <summary>
    ''' NumA, NumT, SexoA and SexoT are looked up exactly as written. They are separate keys from
    ''' the longer NumAdquirentes, NumTransmitentes, SexoAdquirentes and SexoTransmitentes, and
    ''' nothing here derives one from the other.
    ''' </summary>
    Public ReadOnly Property NumA As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumA")
        End Get
    End Property

    Public ReadOnly Property NumAdqExtranjero As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumAdqExtranjero")
        End Get
    End Property

    Public ReadOnly Property NumAdqPFiscal As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumAdqPFiscal")
        End Get
    End Property

    Public ReadOnly Property NumAdquirentes As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumAdquirentes")
        End Get
    End Property

    Public ReadOnly Property NumeroCopiasAutorizadas As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroCopiasAutorizadas")
        End Get
    End Property

    Public ReadOnly Property NumeroCopiasSimples As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroCopiasSimples")
        End Get
    End Property

    Public ReadOnly Property NumeroInmueblesTotales As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroInmueblesTotales")
        End Get
    End Property

    Public ReadOnly Property NumeroObjetos As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroObjetos")
        End Get
    End Property

    Public ReadOnly Property NumeroPeticion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroPeticion")
        End Get
    End Property

    Public ReadOnly Property NumeroProtocolo As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroProtocolo")
        End Get
    End Property

    Public ReadOnly Property NumOtorgantes As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumOtorgantes")
        End Get
    End Property

    Public ReadOnly Property NumT As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumT")
        End Get
    End Property

    Public ReadOnly Property NumTraExtranjero As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumTraExtranjero")
        End Get
    End Property

    Public ReadOnly Property NumTransmitentes As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumTransmitentes")
        End Get
    End Property

    Public ReadOnly Property NumTraPFiscal As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumTraPFiscal")
        End Get
    End Property

    Public ReadOnly Property Oficial As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Oficial")
        End Get
    End Property

    Public ReadOnly Property PresFax As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("PresFax")
        End Get
    End Property

    Public ReadOnly Property SexoA As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SexoA")
        End Get
    End Property

    Public ReadOnly Property SexoAdquirentes As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SexoAdquirentes")
        End Get
    End Property

    Public ReadOnly Property SexoOtorgantes As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SexoOtorgantes")
        End Get
    End Property

    Public ReadOnly Property SexoT As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SexoT")
        End Get
    End Property

    Public ReadOnly Property SexoTransmitentes As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SexoTransmitentes")
        End Get
    End Property

    Public ReadOnly Property Signado As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Signado")
        End Get
    End Property

    Public ReadOnly Property Sustituto As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Sustituto")
        End Get
    End Property

    Public ReadOnly Property SustitutoMotivo As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SustitutoMotivo")
        End Get
    End Property

    Public ReadOnly Property SustitutoSexo As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SustitutoSexo")
        End Get
    End Property

    Public ReadOnly Property SustitutoSignado As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SustitutoSignado")
        End Get
    End Property

    ''' <summary>
    ''' The substitute group (Sustituto, SustitutoMotivo, SustitutoSexo, SustitutoSignado,
    ''' CiudadSustituto, CodigoNotarioSustituto) is read one field at a time, so reading all of them
    ''' costs one base search per property read.
    ''' </summary>
    Public ReadOnly Property CiudadSustituto As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CiudadSustituto")
        End Get
    End Property

    Public ReadOnly Property CodigoNotarioSustituto As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CodigoNotarioSustituto")
        End Get
    End Property

    Public ReadOnly Property Tasa As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Tasa")
        End Get
    End Property

    Public ReadOnly Property TipoConcepto As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoConcepto")
        End Get
    End Property

    Public ReadOnly Property TotalEscritura As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TotalEscritura")
        End Get
    End Property

    Public ReadOnly Property TotalImpuestos As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TotalImpuestos")
        End Get
    End Property

    Public ReadOnly Property Idioma As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Idioma")
        End Get
    End Property

    ''' <summary>
    ''' Like the save flag, this method is declared Shadows. A call on a ClsCamposEscrituras
    ''' variable binds here and a call on a base-typed variable binds to the base method, and both
    ''' yield the base enumerator.
    ''' </summary>
    Public Shadows Function GetEnumerator() As IEnumerator
        Return MyBase.GetEnumerator
    End Function


End Class
End Namespace
