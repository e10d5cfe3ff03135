' Gives named access to the C_TIPOOPE field collection, where each property reads one field by its
' literal key through the overridden default CampoPorNombre. That property forwards to
' ClsCamposTextos, and the count, positional access, enumerator and save flag forward the same
' way. ConstanteAsociada returns the only class-specific value.
Imports NotarnetConfig.NotarnetConfig
Namespace Textos
Public Class ClsCamposOperaciones
    Inherits ClsCamposTextos

    ''' <summary>
    ''' Every property below returns the field object, not its text, and for a name the collection
    ''' lacks it returns whatever the base gives. Reading several fields costs one base search per
    ''' property read.
    ''' </summary>
    Public ReadOnly Property Autorizadas As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Autorizadas")
        End Get
    End Property

    Public ReadOnly Property Base As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Base")
        End Get
    End Property

    Public ReadOnly Property BaseMutualista As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("BaseMutualista")
        End Get
    End Property

    Public ReadOnly Property Cedulas As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Cedulas")
        End Get
    End Property

    Public ReadOnly Property CodigoCategoria As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CodigoCategoria")
        End Get
    End Property

    ''' <summary>
    ''' CodigoCategoriaCodigoConcepto is its own key; it is not built here from CodigoCategoria and
    ''' CodigoConcepto.
    ''' </summary>
    Public ReadOnly Property CodigoCategoriaCodigoConcepto As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CodigoCategoriaCodigoConcepto")
        End Get
    End Property

    Public ReadOnly Property CodigoConcepto As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CodigoConcepto")
        End Get
    End Property

    ''' <summary>
    ''' Keys are matched as written, underscores included, so Coefi_copi, Coefi_copi_Simple,
    ''' Coefi_folio and Coefic are four distinct lookups. Folios_Descontar and Tipo_Iva must
    ''' likewise keep their underscores.
    ''' </summary>
    Public ReadOnly Property Coefi_copi As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Coefi_copi")
        End Get
    End Property

    Public ReadOnly Property Coefi_copi_Simple As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Coefi_copi_Simple")
        End Get
    End Property

    Public ReadOnly Property Coefi_folio As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Coefi_folio")
        End Get
    End Property

    Public ReadOnly Property Coefic As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Coefic")
        End Get
    End Property

    Public ReadOnly Property Diligencias As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Diligencias")
        End Get
    End Property

    Public ReadOnly Property Fijo As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Fijo")
        End Get
    End Property

    Public ReadOnly Property Folios_Descontar As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Folios_Descontar")
        End Get
    End Property

    Public ReadOnly Property FormaDePago As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("FormaDePago")
        End Get
    End Property

    Public ReadOnly Property Grupo As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Grupo")
        End Get
    End Property

    Public ReadOnly Property Instrument As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Instrument")
        End Get
    End Property

    Public ReadOnly Property NombreConcepto As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NombreConcepto")
        End Get
    End Property

    Public ReadOnly Property NombreEscritura As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NombreEscritura")
        End Get
    End Property

    Public ReadOnly Property Notas As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Notas")
        End Get
    End Property

    Public ReadOnly Property NumeroInmuebles As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroInmuebles")
        End Get
    End Property

    ''' <summary>
    ''' NumeroObjetos also exists in ClsCamposEscrituras, but each class resolves it only against
    ''' its own instance's fields.
    ''' </summary>
    Public ReadOnly Property NumeroObjetos As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroObjetos")
        End Get
    End Property

    Public ReadOnly Property NumM038 As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumM038")
        End Get
    End Property

    Public ReadOnly Property Parte As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Parte")
        End Get
    End Property

    Public ReadOnly Property RutaModelos As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("RutaModelos")
        End Get
    End Property

    Public ReadOnly Property Simples As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Simples")
        End Get
    End Property

    Public ReadOnly Property Testimonios As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Testimonios")
        End Get
    End Property

    Public ReadOnly Property Tipo_Iva As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Tipo_Iva")
        End Get
    End Property

    Public ReadOnly Property TipoM038 As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoM038")
        End Get
    End Property

    Public ReadOnly Property TipoMutualidad As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoMutualidad")
        End Get
    End Property

    Public ReadOnly Property Tramitente As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Tramitente")
        End Get
    End Property


    ''' <summary>
    ''' This only forwards the link and ini objects to the base constructor and sets up nothing
    ''' else.
    ''' </summary>
    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As ClsIni)
        MyBase.New(en, ini)
    End Sub

    ''' <summary>
    ''' Both coll("Base") and Me.CampoPorNombre in the properties above land here and are then
    ''' passed to the base lookup.
    ''' </summary>
    Default Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' The position is a Short, so it can be at most 32767.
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

    Public Overrides ReadOnly Property ConstanteAsociada As String
        Get
            ' A fresh ClsConstantesCampos is created per read, and only its C_TIPOOPE member is
            ' returned.
            Return New ClsConstantesCampos().C_TIPOOPE
        End Get
    End Property

    ''' <summary>
    ''' This method is declared Shadows, so base-typed callers get the base enumerator, which is
    ''' also what this one returns.
    ''' </summary>
    Public Shadows Function GetEnumerator() As IEnumerator
        Return MyBase.GetEnumerator
    End Function

    ''' <summary>
    ''' This property overrides rather than shadows, so it also forwards when the flag is set
    ''' through base-typed references.
    ''' </summary>
    Public Overrides Property GuardarCambiosInmediatamente As Boolean
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

End Class
End Namespace
