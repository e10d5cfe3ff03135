Imports PrileMex.Textos

Namespace Textos
''' <summary>
''' The fields of ICamposEscrituras: each property is the field of that name in its field file.
''' </summary>
<Microsoft.VisualBasic.ComClass("C0D6AF20-1561-409F-859A-455DB4527362", "1C3FE711-7E76-49A8-BCB7-A6C50B3DAA5B", "E10AB3B3-CAA1-4ABC-A1C4-D7E126C97F49")> _
Public Class ClsCamposEscrituras
    Inherits ClsCamposTextos
    Implements IPrileMex.Textos.ICamposEscrituras

    ''' <summary>
    ''' Declared Overloads Overrides and mapped to both the ICamposTextos and ICamposEscrituras
    ''' members, so a caller holding either interface reaches this one accessor. Overrides compiles
    ''' only because ClsCamposTextos marks the base property Overridable.
    ''' </summary>
    Public Overloads Overrides Property GuardarCambiosInmediatamente() As Boolean Implements IPrileMex.Textos.ICamposTextos.GuardarCambiosInmediatamente, IPrileMex.Textos.ICamposEscrituras.GuardarCambiosInmediatamente
        Get
            ' This class keeps no copy of the flag. The getter reads the base's value, so the
            ' result is the same whichever interface or reference type the caller uses.
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            ' The value goes straight to the base, which owns the flag and decides what it
            ' affects.
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

    ''' <summary>
    ''' This override matters beyond the two interfaces. Every named property below calls
    ''' Me.CampoPorNombre, which dispatches here by virtual call and then on to the base.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorNombre, IPrileMex.Textos.ICamposEscrituras.CampoPorNombre
        Get
            ' The name is passed unchanged, with no trimming or case folding. What an unknown or
            ' empty name produces is decided by the base lookup.
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' Looks a field up by a Short id and is mapped to both interfaces, like the name lookup. No
    ''' named property in this class uses it.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorId, IPrileMex.Textos.ICamposEscrituras.CampoPorId
        Get
            ' The id is forwarded as given. Any range checking belongs to the base.
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' The count comes from the base for this instance and is not tied to how many named properties
    ''' this class declares.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements IPrileMex.Textos.ICamposTextos.NumeroCampos, IPrileMex.Textos.ICamposEscrituras.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' The sibling field collections share this shape. Their versions of this member differ only in
    ''' which constant they return: C_TIPOLEG, C_TIPOOPE or C_TIPOOTO.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property ConstanteAsociada() As String Implements IPrileMex.Textos.ICamposTextos.ConstanteAsociada, IPrileMex.Textos.ICamposEscrituras.ConstanteAsociada
        Get
            ' A new ClsConstantesCampos is built on every read just to take C_TIPOGES from it, so
            ' repeated reads create repeated instances.
            Return New ClsConstantesCampos().C_TIPOGES
        End Get
    End Property

    ''' <summary>
    ''' Overloads without Overrides hides the base GetEnumerator by signature. It is mapped only to
    ''' the ICamposEscrituras member, so enumerating through that interface lands here.
    ''' </summary>
    Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements IPrileMex.Textos.ICamposEscrituras.GetEnumerator
        ' The base enumerator is returned as is, so the items and their order are whatever the
        ' base yields.
        Return MyBase.GetEnumerator
    End Function

    ''' <summary>
    ''' Each read runs a fresh lookup through the overridden CampoPorNombre. Nothing is cached on
    ''' this object.
    ''' </summary>
    ReadOnly Property TipoDocumento() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.TipoDocumento
        Get
            Return Me.CampoPorNombre("TipoDocumento")
        End Get
    End Property

    ''' <summary>
    ''' The key "Bases" differs by one letter from the "Base" key read by ClsCamposOperaciones. They
    ''' are separate lookups on separate objects.
    ''' </summary>
    ReadOnly Property Bases() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.Bases
        Get
            Return Me.CampoPorNombre("Bases")
        End Get
    End Property

    ''' <summary>
    ''' ClsCamposOperaciones reads the same key string, but this call resolves only against this
    ''' instance.
    ''' </summary>
    ReadOnly Property CodigoConcepto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.CodigoConcepto
        Get
            Return Me.CampoPorNombre("CodigoConcepto")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from CodigoNotarioSustituto further down, and neither property reads
    ''' the other.
    ''' </summary>
    ReadOnly Property CodigoNotario() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.CodigoNotario
        Get
            Return Me.CampoPorNombre("CodigoNotario")
        End Get
    End Property

    ''' <summary>
    ''' The literal must match the field's name. Renaming the property alone leaves the lookup key
    ''' unchanged.
    ''' </summary>
    ReadOnly Property DocEnPreparacion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.DocEnPreparacion
        Get
            Return Me.CampoPorNombre("DocEnPreparacion")
        End Get
    End Property

    ''' <summary>
    ''' Returns the field object, not a date value. Any conversion is left to the caller through
    ''' ICampoTextos.
    ''' </summary>
    ReadOnly Property Fecha() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.Fecha
        Get
            Return Me.CampoPorNombre("Fecha")
        End Get
    End Property

    ''' <summary>
    ''' The mixed-case literal is passed exactly as written.
    ''' </summary>
    ReadOnly Property IVAEscritura() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.IVAEscritura
        Get
            Return Me.CampoPorNombre("IVAEscritura")
        End Get
    End Property

    ''' <summary>
    ''' Unlike its neighbours, this key is all capitals. It is sent as written, so whether it
    ''' matches depends on how the base compares names.
    ''' </summary>
    ReadOnly Property NOMBRECONCEPTOESCRITURA() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NOMBRECONCEPTOESCRITURA
        Get
            Return Me.CampoPorNombre("NOMBRECONCEPTOESCRITURA")
        End Get
    End Property

    ''' <summary>
    ''' No fallback key is tried here if the lookup finds nothing.
    ''' </summary>
    ReadOnly Property NombreNotario() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NombreNotario
        Get
            Return Me.CampoPorNombre("NombreNotario")
        End Get
    End Property

    ''' <summary>
    ''' NombresAdquirentes, NumAdquirentes and SexoAdquirentes are three independent lookups with no
    ''' shared state in this class.
    ''' </summary>
    ReadOnly Property NombresAdquirentes() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NombresAdquirentes
        Get
            Return Me.CampoPorNombre("NombresAdquirentes")
        End Get
    End Property

    ''' <summary>
    ''' This parallels NombresAdquirentes but uses its own key and its own lookup.
    ''' </summary>
    ReadOnly Property NombresTransmitentes() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NombresTransmitentes
        Get
            Return Me.CampoPorNombre("NombresTransmitentes")
        End Get
    End Property

    ''' <summary>
    ''' The short key "NumA" is unrelated here to "NumAdquirentes". Each is looked up on its own.
    ''' </summary>
    ReadOnly Property NumA() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NumA
        Get
            Return Me.CampoPorNombre("NumA")
        End Get
    End Property

    ''' <summary>
    ''' The base result is returned with no null check or validation in this class.
    ''' </summary>
    ReadOnly Property NumAdqExtranjero() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NumAdqExtranjero
        Get
            Return Me.CampoPorNombre("NumAdqExtranjero")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from NumTraPFiscal below, and the two properties share no lookup.
    ''' </summary>
    ReadOnly Property NumAdqPFiscal() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NumAdqPFiscal
        Get
            Return Me.CampoPorNombre("NumAdqPFiscal")
        End Get
    End Property

    ''' <summary>
    ''' The whole ICampoTextos is returned, so callers use that interface's members on it directly.
    ''' </summary>
    ReadOnly Property NumAdquirentes() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NumAdquirentes
        Get
            Return Me.CampoPorNombre("NumAdquirentes")
        End Get
    End Property

    ''' <summary>
    ''' This key differs from the "Autorizadas" key of ClsCamposOperaciones. Each resolves in its
    ''' own collection.
    ''' </summary>
    ReadOnly Property NumeroCopiasAutorizadas() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NumeroCopiasAutorizadas
        Get
            Return Me.CampoPorNombre("NumeroCopiasAutorizadas")
        End Get
    End Property

    ''' <summary>
    ''' This key is likewise separate from the "Simples" key used by the operations collection.
    ''' </summary>
    ReadOnly Property NumeroCopiasSimples() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NumeroCopiasSimples
        Get
            Return Me.CampoPorNombre("NumeroCopiasSimples")
        End Get
    End Property

    ''' <summary>
    ''' This key is distinct from "NumeroInmuebles" in ClsCamposOperaciones, and nothing here
    ''' relates the two values.
    ''' </summary>
    ReadOnly Property NumeroInmueblesTotales() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NumeroInmueblesTotales
        Get
            Return Me.CampoPorNombre("NumeroInmueblesTotales")
        End Get
    End Property

    ''' <summary>
    ''' ClsCamposOperaciones.NumeroObjetos uses the same key string, but each read goes to a
    ''' different instance.
    ''' </summary>
    ReadOnly Property NumeroObjetos() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NumeroObjetos
        Get
            Return Me.CampoPorNombre("NumeroObjetos")
        End Get
    End Property

    ''' <summary>
    ''' The property has no setter, so the field object cannot be replaced through this class, only
    ''' used.
    ''' </summary>
    ReadOnly Property NumeroPeticion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NumeroPeticion
        Get
            Return Me.CampoPorNombre("NumeroPeticion")
        End Get
    End Property

    ''' <summary>
    ''' Reading this inside a loop repeats the name search on every pass.
    ''' </summary>
    ReadOnly Property NumeroProtocolo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NumeroProtocolo
        Get
            Return Me.CampoPorNombre("NumeroProtocolo")
        End Get
    End Property

    ''' <summary>
    ''' Despite its name, this reads a field of this collection, not anything from
    ''' ClsCamposOtorgantes.
    ''' </summary>
    ReadOnly Property NumOtorgantes() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NumOtorgantes
        Get
            Return Me.CampoPorNombre("NumOtorgantes")
        End Get
    End Property

    ''' <summary>
    ''' This key is distinct from NumTransmitentes and NumTraExtranjero below.
    ''' </summary>
    ReadOnly Property NumT() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NumT
        Get
            Return Me.CampoPorNombre("NumT")
        End Get
    End Property

    ''' <summary>
    ''' This mirrors NumAdqExtranjero with its own literal key.
    ''' </summary>
    ReadOnly Property NumTraExtranjero() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NumTraExtranjero
        Get
            Return Me.CampoPorNombre("NumTraExtranjero")
        End Get
    End Property

    ''' <summary>
    ''' This count is held as its own field and is not derived here from NombresTransmitentes.
    ''' </summary>
    ReadOnly Property NumTransmitentes() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NumTransmitentes
        Get
            Return Me.CampoPorNombre("NumTransmitentes")
        End Get
    End Property

    ''' <summary>
    ''' This mirrors NumAdqPFiscal above with an independent lookup.
    ''' </summary>
    ReadOnly Property NumTraPFiscal() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.NumTraPFiscal
        Get
            Return Me.CampoPorNombre("NumTraPFiscal")
        End Get
    End Property

    ''' <summary>
    ''' The getter is a pure forward: it has no side effects in this class beyond the base lookup.
    ''' </summary>
    ReadOnly Property Oficial() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.Oficial
        Get
            Return Me.CampoPorNombre("Oficial")
        End Get
    End Property

    ''' <summary>
    ''' The key is passed case-sensitively as written, like every literal in this class.
    ''' </summary>
    ReadOnly Property PresFax() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.PresFax
        Get
            Return Me.CampoPorNombre("PresFax")
        End Get
    End Property

    ''' <summary>
    ''' The short key "SexoA" is separate from "SexoAdquirentes" below.
    ''' </summary>
    ReadOnly Property SexoA() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.SexoA
        Get
            Return Me.CampoPorNombre("SexoA")
        End Get
    End Property

    ''' <summary>
    ''' This is an independent lookup, not a combination of SexoA values.
    ''' </summary>
    ReadOnly Property SexoAdquirentes() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.SexoAdquirentes
        Get
            Return Me.CampoPorNombre("SexoAdquirentes")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from OtorSexo in ClsCamposOtorgantes, which lives in another
    ''' collection.
    ''' </summary>
    ReadOnly Property SexoOtorgantes() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.SexoOtorgantes
        Get
            Return Me.CampoPorNombre("SexoOtorgantes")
        End Get
    End Property

    ''' <summary>
    ''' The short key "SexoT" is distinct from "SexoTransmitentes".
    ''' </summary>
    ReadOnly Property SexoT() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.SexoT
        Get
            Return Me.CampoPorNombre("SexoT")
        End Get
    End Property

    ''' <summary>
    ''' This is looked up on its own, with no link in this class to NumTransmitentes.
    ''' </summary>
    ReadOnly Property SexoTransmitentes() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.SexoTransmitentes
        Get
            Return Me.CampoPorNombre("SexoTransmitentes")
        End Get
    End Property

    ''' <summary>
    ''' This key differs from "SustitutoSignado", and the two are read independently.
    ''' </summary>
    ReadOnly Property Signado() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.Signado
        Get
            Return Me.CampoPorNombre("Signado")
        End Get
    End Property

    ''' <summary>
    ''' This key is also a prefix of the next four keys, but the lookup is by the whole name, not by
    ''' prefix.
    ''' </summary>
    ReadOnly Property Sustituto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.Sustituto
        Get
            Return Me.CampoPorNombre("Sustituto")
        End Get
    End Property

    ''' <summary>
    ''' Named keys are not grouped, so Sustituto and SustitutoMotivo are fetched separately.
    ''' </summary>
    ReadOnly Property SustitutoMotivo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.SustitutoMotivo
        Get
            Return Me.CampoPorNombre("SustitutoMotivo")
        End Get
    End Property

    ''' <summary>
    ''' This is an independent key. This class does not check it against Sustituto.
    ''' </summary>
    ReadOnly Property SustitutoSexo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.SustitutoSexo
        Get
            Return Me.CampoPorNombre("SustitutoSexo")
        End Get
    End Property

    ''' <summary>
    ''' This is separate from "Signado" above, although both end in the same word.
    ''' </summary>
    ReadOnly Property SustitutoSignado() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.SustitutoSignado
        Get
            Return Me.CampoPorNombre("SustitutoSignado")
        End Get
    End Property

    ''' <summary>
    ''' This key puts Sustituto last, unlike the Sustituto* keys above, so a search by that prefix
    ''' misses it.
    ''' </summary>
    ReadOnly Property CiudadSustituto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.CiudadSustituto
        Get
            Return Me.CampoPorNombre("CiudadSustituto")
        End Get
    End Property

    ''' <summary>
    ''' This key extends CodigoNotario with a suffix, but it is a distinct field and lookup.
    ''' </summary>
    ReadOnly Property CodigoNotarioSustituto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.CodigoNotarioSustituto
        Get
            Return Me.CampoPorNombre("CodigoNotarioSustituto")
        End Get
    End Property

    ''' <summary>
    ''' The rate is returned as a field object. No arithmetic is done in this class.
    ''' </summary>
    ReadOnly Property Tasa() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.Tasa
        Get
            Return Me.CampoPorNombre("Tasa")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from CodigoConcepto and from the operations collection's
    ''' NombreConcepto.
    ''' </summary>
    ReadOnly Property TipoConcepto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.TipoConcepto
        Get
            Return Me.CampoPorNombre("TipoConcepto")
        End Get
    End Property

    ''' <summary>
    ''' This class computes no total. It returns whatever field the base holds under this name.
    ''' </summary>
    ReadOnly Property TotalEscritura() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.TotalEscritura
        Get
            Return Me.CampoPorNombre("TotalEscritura")
        End Get
    End Property

    ''' <summary>
    ''' This is likewise fetched, not summed from other fields here.
    ''' </summary>
    ReadOnly Property TotalImpuestos() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.TotalImpuestos
        Get
            Return Me.CampoPorNombre("TotalImpuestos")
        End Get
    End Property

    ''' <summary>
    ''' This key differs from OtorIdioma in ClsCamposOtorgantes.
    ''' </summary>
    ReadOnly Property Idioma() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposEscrituras.Idioma
        Get
            Return Me.CampoPorNombre("Idioma")
        End Get
    End Property

    ''' <summary>
    ''' This is the only constructor. With no parameterless one declared, instances need a
    ''' ClsEnlaceNotarnet and a ClsIni.
    ''' </summary>
    Public Sub New(ByVal en As PrileMex.ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        ' The subclass adds no setup or fields, so all state lives in the base, and any exception
        ' from the base constructor propagates unchanged.
        MyBase.New(en, ini)
    End Sub
End Class
End Namespace
