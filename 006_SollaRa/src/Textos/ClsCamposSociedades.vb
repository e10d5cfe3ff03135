' Gives typed, named access to the text fields whose names begin with "Soc_". The class holds no
' state: the constructor forwards its two arguments to ClsCamposTextos, and the lookup, count and
' enumeration overrides delegate straight back to the base so that they can be bound to the
' ISollaRa.Textos interface members. Each named property resolves its field by passing its own
' name as a literal to CampoPorNombre. ConstanteAsociada returns C_TIPOSOC, which marks this field
' set apart from its siblings that share the same base.
Imports ISollaRa.Textos
Imports IBelneTro

Namespace Textos

''' <summary>
''' These are the COM class, interface and event GUIDs. Existing COM registrations depend on them,
''' so they must stay fixed and must differ from the ones used by the sibling field classes.
''' </summary>
<ComClass("AEFF731D-7580-4530-A79D-DE2750880C2F", "D1E283E3-61A9-4935-8BF4-431CF9F350A3", "AA7F24EA-A1CC-4520-8152-ACCE8680769E")> _
Public Class ClsCamposSociedades
    Inherits ClsCamposTextos
    Implements ISollaRa.Textos.ClsCamposSociedades

    ''' <summary>
    ''' The arguments pass through unchanged. This class keeps nothing of its own, so every field it
    ''' returns comes from the base built from these two objects.
    ''' </summary>
    Public Sub New(ByVal en As ClsEnlaceLorvivex, ByVal ini As ClsIni)
        MyBase.New(en, ini)
    End Sub
    ''' <summary>
    ''' This override only forwards to the base. It is here to satisfy the CampoPorNombre member of
    ''' the interface, and every Soc_ property below reads through it.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTextos.CampoPorNombre
        Get

            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' The Short parameter limits ids to -32768 through 32767. How an id maps to a field is decided
    ''' by the base.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTextos.CampoPorId
        Get

            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' This count comes from the base and is independent of how many Soc_ properties are declared
    ''' in this class.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos As Integer Implements ISollaRa.Textos.ClsCamposTextos.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' A fresh ClsConstantesCampos is built on every read. Only C_TIPOSOC is taken from it, in the
    ''' same place where the representatives class takes C_TIPOREP.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements ISollaRa.Textos.ClsCamposTextos.ConstanteAsociada
        Get
            Dim objConstantecampos As New ClsConstantesCampos
            ConstanteAsociada = objConstantecampos.C_TIPOSOC

        End Get
    End Property

    ''' <summary>
    ''' Each property passes a literal equal to its own name and performs a new lookup on every
    ''' read; nothing is cached.
    ''' </summary>
    Public ReadOnly Property Soc_CapitalSocial() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_CapitalSocial
        Get
            Soc_CapitalSocial = CampoPorNombre("Soc_CapitalSocial")
        End Get
    End Property

    ''' <summary>
    ''' The CNAE fields come in _Codigo and _Texto pairs, at category level and at full level. Each
    ''' half is fetched separately, and this class does not keep a code and its text consistent with
    ''' each other.
    ''' </summary>
    Public ReadOnly Property Soc_CNAE_Categoria_Codigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_CNAE_Categoria_Codigo
        Get
            Soc_CNAE_Categoria_Codigo = CampoPorNombre("Soc_CNAE_Categoria_Codigo")
        End Get
    End Property

    Public ReadOnly Property Soc_CNAE_Categoria_Texto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_CNAE_Categoria_Texto
        Get
            Soc_CNAE_Categoria_Texto = CampoPorNombre("Soc_CNAE_Categoria_Texto")
        End Get
    End Property

    Public ReadOnly Property Soc_CNAE_Codigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_CNAE_Codigo
        Get
            Soc_CNAE_Codigo = CampoPorNombre("Soc_CNAE_Codigo")
        End Get
    End Property

    Public ReadOnly Property Soc_CNAE_Texto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_CNAE_Texto
        Get
            Soc_CNAE_Texto = CampoPorNombre("Soc_CNAE_Texto")
        End Get
    End Property

    ''' <summary>
    ''' The Soc_Desembolso_ group is a set of independent lookups under a shared prefix, and no
    ''' grouping object is built here.
    ''' </summary>
    Public ReadOnly Property Soc_Desembolso_CCC() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_Desembolso_CCC
        Get
            Soc_Desembolso_CCC = CampoPorNombre("Soc_Desembolso_CCC")
        End Get
    End Property

    Public ReadOnly Property Soc_Desembolso_Certificador() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_Desembolso_Certificador
        Get
            Soc_Desembolso_Certificador = CampoPorNombre("Soc_Desembolso_Certificador")
        End Get
    End Property

    Public ReadOnly Property Soc_Desembolso_Dinero() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_Desembolso_Dinero
        Get
            Soc_Desembolso_Dinero = CampoPorNombre("Soc_Desembolso_Dinero")
        End Get
    End Property

    Public ReadOnly Property Soc_Desembolso_Entidad_CIF() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_Desembolso_Entidad_CIF
        Get
            Soc_Desembolso_Entidad_CIF = CampoPorNombre("Soc_Desembolso_Entidad_CIF")
        End Get
    End Property

    Public ReadOnly Property Soc_Desembolso_Entidad_Codigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_Desembolso_Entidad_Codigo
        Get
            Soc_Desembolso_Entidad_Codigo = CampoPorNombre("Soc_Desembolso_Entidad_Codigo")
        End Get
    End Property

    Public ReadOnly Property Soc_Desembolso_Entidad_Nombre() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_Desembolso_Entidad_Nombre
        Get
            Soc_Desembolso_Entidad_Nombre = CampoPorNombre("Soc_Desembolso_Entidad_Nombre")
        End Get
    End Property

    Public ReadOnly Property Soc_Desembolso_FechaEjecucion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_Desembolso_FechaEjecucion
        Get
            Soc_Desembolso_FechaEjecucion = CampoPorNombre("Soc_Desembolso_FechaEjecucion")
        End Get
    End Property

    Public ReadOnly Property Soc_Desembolso_OtrosBienes() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_Desembolso_OtrosBienes
        Get
            Soc_Desembolso_OtrosBienes = CampoPorNombre("Soc_Desembolso_OtrosBienes")
        End Get
    End Property

    Public ReadOnly Property Soc_FechaInicioOpSociales() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_FechaInicioOpSociales
        Get
            Soc_FechaInicioOpSociales = CampoPorNombre("Soc_FechaInicioOpSociales")
        End Get
    End Property

    ''' <summary>
    ''' _Numero, _NumInicial and _NumFinal are three separate fields. Any relation among them, such
    ''' as a final number not being below the initial one, is not checked in this class.
    ''' </summary>
    Public ReadOnly Property Soc_Participaciones_Numero() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_Participaciones_Numero
        Get
            Soc_Participaciones_Numero = CampoPorNombre("Soc_Participaciones_Numero")
        End Get
    End Property

    Public ReadOnly Property Soc_Participaciones_NumFinal() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_Participaciones_NumFinal
        Get
            Soc_Participaciones_NumFinal = CampoPorNombre("Soc_Participaciones_NumFinal")
        End Get
    End Property

    Public ReadOnly Property Soc_Participaciones_NumInicial() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_Participaciones_NumInicial
        Get
            Soc_Participaciones_NumInicial = CampoPorNombre("Soc_Participaciones_NumInicial")
        End Get
    End Property

    ''' <summary>
    ''' The administration and contribution groups each come as Codigo, Notas and Texto triples.
    ''' Each of those is one lookup with no link to the other two.
    ''' </summary>
    Public ReadOnly Property Soc_SistemaAdministracion_Codigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_SistemaAdministracion_Codigo
        Get
            Soc_SistemaAdministracion_Codigo = CampoPorNombre("Soc_SistemaAdministracion_Codigo")
        End Get
    End Property

    Public ReadOnly Property Soc_SistemaAdministracion_Notas() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_SistemaAdministracion_Notas
        Get
            Soc_SistemaAdministracion_Notas = CampoPorNombre("Soc_SistemaAdministracion_Notas")
        End Get
    End Property

    Public ReadOnly Property Soc_SistemaAdministracion_Texto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_SistemaAdministracion_Texto
        Get
            Soc_SistemaAdministracion_Texto = CampoPorNombre("Soc_SistemaAdministracion_Texto")
        End Get
    End Property

    Public ReadOnly Property Soc_TipoAportacion_Codigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_TipoAportacion_Codigo
        Get
            Soc_TipoAportacion_Codigo = CampoPorNombre("Soc_TipoAportacion_Codigo")
        End Get
    End Property

    Public ReadOnly Property Soc_TipoAportacion_Notas() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_TipoAportacion_Notas
        Get
            Soc_TipoAportacion_Notas = CampoPorNombre("Soc_TipoAportacion_Notas")
        End Get
    End Property

    Public ReadOnly Property Soc_TipoAportacion_Texto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposSociedades.Soc_TipoAportacion_Texto
        Get
            Soc_TipoAportacion_Texto = CampoPorNombre("Soc_TipoAportacion_Texto")
        End Get
    End Property

    ''' <summary>
    ''' The enumeration is the base's own, so For Each visits the base's fields in the base's order.
    ''' That may include fields with no Soc_ property here.
    ''' </summary>
    Public Overrides Function GetEnumerator() As IEnumerator Implements ISollaRa.Textos.ClsCamposTextos.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function
End Class
End Namespace
