Imports PrileMex.Textos

Namespace Textos
''' <summary>
''' The fields of ICamposOperaciones: each property is the field of that name in its field file.
''' </summary>
<Microsoft.VisualBasic.ComClass("557BB24C-75B1-479C-9696-958EB6A82568", "0AF2C928-1B44-43BD-A510-F8BEC3E75FE0", "837DA5BE-3073-44AC-8789-DCA69E704949")> _
Public Class ClsCamposOperaciones
    Inherits ClsCamposTextos
    Implements IPrileMex.Textos.ICamposOperaciones

    ''' <summary>
    ''' This property is mapped to both ICamposTextos and ICamposOperaciones, and the base holds the
    ''' only copy of the flag.
    ''' </summary>
    Public Overloads Overrides Property GuardarCambiosInmediatamente() As Boolean Implements IPrileMex.Textos.ICamposTextos.GuardarCambiosInmediatamente, IPrileMex.Textos.ICamposOperaciones.GuardarCambiosInmediatamente
        Get
            ' Reads are delegated to the base, so every interface sees one value.
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            ' The setter passes the value to the base without checks.
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

    ''' <summary>
    ''' Every named property below calls Me.CampoPorNombre, which dispatches here by virtual call
    ''' and then to the base.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorNombre, IPrileMex.Textos.ICamposOperaciones.CampoPorNombre
        Get
            ' The name is passed unchanged. Behaviour for unknown names is the base's.
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' The Short id is forwarded unchanged, and no named property uses this path.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorId, IPrileMex.Textos.ICamposOperaciones.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' This is the base's count for this instance, not the number of properties declared here.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements IPrileMex.Textos.ICamposTextos.NumeroCampos, IPrileMex.Textos.ICamposOperaciones.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' Returning C_TIPOOPE is what sets this collection apart from the other field collections.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property ConstanteAsociada() As String Implements IPrileMex.Textos.ICamposTextos.ConstanteAsociada, IPrileMex.Textos.ICamposOperaciones.ConstanteAsociada
        Get
            ' Each read builds a new ClsConstantesCampos only to fetch this one member.
            Return New ClsConstantesCampos().C_TIPOOPE
        End Get
    End Property

    ''' <summary>
    ''' This is mapped only to ICamposOperaciones.GetEnumerator and hides the base method by
    ''' signature.
    ''' </summary>
    Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements IPrileMex.Textos.ICamposOperaciones.GetEnumerator
        ' The base enumerator is handed back unchanged.
        Return MyBase.GetEnumerator
    End Function

    ''' <summary>
    ''' This key differs from NumeroCopiasAutorizadas in the deeds collection. Each resolves in its
    ''' own object.
    ''' </summary>
    ReadOnly Property Autorizadas() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Autorizadas
        Get
            Return Me.CampoPorNombre("Autorizadas")
        End Get
    End Property

    ''' <summary>
    ''' The key "Base" differs from "Bases" in ClsCamposEscrituras and from "BaseMutualista" below.
    ''' </summary>
    ReadOnly Property Base() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Base
        Get
            Return Me.CampoPorNombre("Base")
        End Get
    End Property

    ''' <summary>
    ''' This is a separate lookup and is not derived from Base.
    ''' </summary>
    ReadOnly Property BaseMutualista() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.BaseMutualista
        Get
            Return Me.CampoPorNombre("BaseMutualista")
        End Get
    End Property

    ''' <summary>
    ''' Each read performs a fresh lookup. Nothing is cached.
    ''' </summary>
    ReadOnly Property Cedulas() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Cedulas
        Get
            Return Me.CampoPorNombre("Cedulas")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from the combined CodigoCategoriaCodigoConcepto key.
    ''' </summary>
    ReadOnly Property CodigoCategoria() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.CodigoCategoria
        Get
            Return Me.CampoPorNombre("CodigoCategoria")
        End Get
    End Property

    ''' <summary>
    ''' This is its own field. This class does not build it from CodigoCategoria and CodigoConcepto.
    ''' </summary>
    ReadOnly Property CodigoCategoriaCodigoConcepto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.CodigoCategoriaCodigoConcepto
        Get
            Return Me.CampoPorNombre("CodigoCategoriaCodigoConcepto")
        End Get
    End Property

    ''' <summary>
    ''' This is the same key string as in ClsCamposEscrituras but resolved on this instance.
    ''' </summary>
    ReadOnly Property CodigoConcepto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.CodigoConcepto
        Get
            Return Me.CampoPorNombre("CodigoConcepto")
        End Get
    End Property

    ''' <summary>
    ''' Underscores are part of the key and are passed literally.
    ''' </summary>
    ReadOnly Property Coefi_copi() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Coefi_copi
        Get
            Return Me.CampoPorNombre("Coefi_copi")
        End Get
    End Property

    ''' <summary>
    ''' This key differs from Coefi_copi only by its suffix and is looked up separately.
    ''' </summary>
    ReadOnly Property Coefi_copi_Simple() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Coefi_copi_Simple
        Get
            Return Me.CampoPorNombre("Coefi_copi_Simple")
        End Get
    End Property

    ''' <summary>
    ''' This is another underscore key, sent as written.
    ''' </summary>
    ReadOnly Property Coefi_folio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Coefi_folio
        Get
            Return Me.CampoPorNombre("Coefi_folio")
        End Get
    End Property

    ''' <summary>
    ''' "Coefic" is not a prefix match for the Coefi_* keys. Lookup is by the whole name.
    ''' </summary>
    ReadOnly Property Coefic() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Coefic
        Get
            Return Me.CampoPorNombre("Coefic")
        End Get
    End Property

    ''' <summary>
    ''' The getter is a pure forward with no side effects in this class.
    ''' </summary>
    ReadOnly Property Diligencias() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Diligencias
        Get
            Return Me.CampoPorNombre("Diligencias")
        End Get
    End Property

    ''' <summary>
    ''' The value object is returned as is. No numeric handling happens here.
    ''' </summary>
    ReadOnly Property Fijo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Fijo
        Get
            Return Me.CampoPorNombre("Fijo")
        End Get
    End Property

    ''' <summary>
    ''' The underscore key is passed literally.
    ''' </summary>
    ReadOnly Property Folios_Descontar() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Folios_Descontar
        Get
            Return Me.CampoPorNombre("Folios_Descontar")
        End Get
    End Property

    ''' <summary>
    ''' This returns the field, not a parsed payment value.
    ''' </summary>
    ReadOnly Property FormaDePago() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.FormaDePago
        Get
            Return Me.CampoPorNombre("FormaDePago")
        End Get
    End Property

    ''' <summary>
    ''' Each access repeats the name search.
    ''' </summary>
    ReadOnly Property Grupo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Grupo
        Get
            Return Me.CampoPorNombre("Grupo")
        End Get
    End Property

    ''' <summary>
    ''' The literal is passed exactly as written, so it must match the field name as it stands.
    ''' </summary>
    ReadOnly Property Instrument() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Instrument
        Get
            Return Me.CampoPorNombre("Instrument")
        End Get
    End Property

    ''' <summary>
    ''' This is separate from NombreEscritura below and from the deeds collection's all-capitals
    ''' concept key.
    ''' </summary>
    ReadOnly Property NombreConcepto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.NombreConcepto
        Get
            Return Me.CampoPorNombre("NombreConcepto")
        End Get
    End Property

    ''' <summary>
    ''' This is an independent lookup, unrelated in this class to NombreConcepto.
    ''' </summary>
    ReadOnly Property NombreEscritura() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.NombreEscritura
        Get
            Return Me.CampoPorNombre("NombreEscritura")
        End Get
    End Property

    ''' <summary>
    ''' The whole ICampoTextos is returned for the caller to use.
    ''' </summary>
    ReadOnly Property Notas() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Notas
        Get
            Return Me.CampoPorNombre("Notas")
        End Get
    End Property

    ''' <summary>
    ''' This key differs from NumeroInmueblesTotales in ClsCamposEscrituras.
    ''' </summary>
    ReadOnly Property NumeroInmuebles() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.NumeroInmuebles
        Get
            Return Me.CampoPorNombre("NumeroInmuebles")
        End Get
    End Property

    ''' <summary>
    ''' The same key appears in ClsCamposEscrituras, but this call reads this instance only.
    ''' </summary>
    ReadOnly Property NumeroObjetos() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.NumeroObjetos
        Get
            Return Me.CampoPorNombre("NumeroObjetos")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from TipoM038 below, and the two are not linked here.
    ''' </summary>
    ReadOnly Property NumM038() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.NumM038
        Get
            Return Me.CampoPorNombre("NumM038")
        End Get
    End Property

    ''' <summary>
    ''' This key differs from "Parte1" in ClsCamposLegitimaciones.
    ''' </summary>
    ReadOnly Property Parte() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Parte
        Get
            Return Me.CampoPorNombre("Parte")
        End Get
    End Property

    ''' <summary>
    ''' This returns the field object. No path is built or checked here.
    ''' </summary>
    ReadOnly Property RutaModelos() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.RutaModelos
        Get
            Return Me.CampoPorNombre("RutaModelos")
        End Get
    End Property

    ''' <summary>
    ''' This key differs from NumeroCopiasSimples in the deeds collection.
    ''' </summary>
    ReadOnly Property Simples() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Simples
        Get
            Return Me.CampoPorNombre("Simples")
        End Get
    End Property

    ''' <summary>
    ''' Each read repeats the lookup through the overridden CampoPorNombre.
    ''' </summary>
    ReadOnly Property Testimonios() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Testimonios
        Get
            Return Me.CampoPorNombre("Testimonios")
        End Get
    End Property

    ''' <summary>
    ''' The underscore key is sent literally.
    ''' </summary>
    ReadOnly Property Tipo_Iva() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Tipo_Iva
        Get
            Return Me.CampoPorNombre("Tipo_Iva")
        End Get
    End Property

    ''' <summary>
    ''' This is an independent key from NumM038.
    ''' </summary>
    ReadOnly Property TipoM038() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.TipoM038
        Get
            Return Me.CampoPorNombre("TipoM038")
        End Get
    End Property

    ''' <summary>
    ''' This is separate from BaseMutualista and is fetched on its own.
    ''' </summary>
    ReadOnly Property TipoMutualidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.TipoMutualidad
        Get
            Return Me.CampoPorNombre("TipoMutualidad")
        End Get
    End Property

    ''' <summary>
    ''' The literal is used exactly as written.
    ''' </summary>
    ReadOnly Property Tramitente() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOperaciones.Tramitente
        Get
            Return Me.CampoPorNombre("Tramitente")
        End Get
    End Property

    ''' <summary>
    ''' This is the only constructor, so callers must supply the link and ini objects. All state
    ''' lives in the base.
    ''' </summary>
    Public Sub New(ByVal en As PrileMex.ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub
End Class
End Namespace
