' Forwards the fields of an inner ClsCamposSociedades object to COM clients in the same way as the
' CamposRepresentantes wrapper: the constructor keeps the inner object and every member reads or
' writes through it. Field properties pass inner results through CastCacheHelper.CastCache to
' return CampoTextos. NumeroCampos, ConstanteAsociada and GuardarCambiosInmediatamente return
' inner values unchanged. The Imports line lets the constructor name ClsCamposSociedades without
' its namespace.
Imports PelleVan.Textos
''' <summary>
''' The three GUIDs, in order class, interface and events, must equal the constants below. COM
''' clients bind by them, so changing one breaks existing clients.
''' </summary>
<ComClass("4623cada-aac1-477e-a9c6-16bf9f5cc24b", "b4ea51ec-ee7a-45ab-8695-88bd016c953f", "cbb4b7ce-ff32-476b-8640-3f2bb0e40e40")> _
Public Class CamposSociedades
    Implements System.Collections.IEnumerable

#Region "Constantes"
    Public Const ClassId As String = "4623cada-aac1-477e-a9c6-16bf9f5cc24b"
    Public Const InterfaceId As String = "b4ea51ec-ee7a-45ab-8695-88bd016c953f"
    Public Const EventsId As String = "cbb4b7ce-ff32-476b-8640-3f2bb0e40e40"
#End Region

    ''' <summary>
    ''' Holds every field and setting exposed here. It is set only by the constructor and
    ''' dereferenced by every member, so it must not be Nothing.
    ''' </summary>
    Private _obj As PelleVan.Textos.ClsCamposSociedades 'Objeto original

#Region "Constructor"

    ''' <summary>
    ''' Stores obj with no null check. Passing Nothing succeeds here, but the first member access
    ''' then throws NullReferenceException.
    ''' </summary>
    Public Sub New(ByVal obj As ClsCamposSociedades)
        _obj = obj
    End Sub
#End Region


#Region "Métodos y Propiedades Heredados"
    ''' <summary>
    ''' The Int16 parameter limits ids to -32768..32767. Results from the inner lookup, whatever
    ''' they are, go through CastCache, so behaviour for an unknown id is decided by the inner
    ''' class.
    ''' </summary>
    Public ReadOnly Property CampoPorId(ByVal id As Int16) As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorId(id))
        End Get
    End Property


    Public ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorNombre(strnombreCampo))
        End Get
    End Property

    Public ReadOnly Property ConstanteAsociada() As String
        Get
            Return _obj.ConstanteAsociada()
        End Get
    End Property

    ''' <summary>
    ''' Unlike the CamposRepresentantes wrapper, this takes the enumerator directly with no cast.
    ''' Items still bypass CastCache, so For Each yields what the inner enumerator yields rather
    ''' than CastCache results.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return _obj.GetEnumerator
    End Function

    ''' <summary>
    ''' The flag is kept only by the inner object, and this wrapper stores no copy of it.
    ''' </summary>
    Public Property GuardarCambiosInmediatamente() As Boolean
        Get
            Return _obj.GuardarCambiosInmediatamente
        End Get
        Set(ByVal Value As Boolean)
            _obj.GuardarCambiosInmediatamente = Value
        End Set
    End Property

    Public ReadOnly Property NumeroCampos() As Integer
        Get
            Return _obj.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' Each Soc_ property forwards to the inner member of the same name and wraps the result with
    ''' CastCache. Names must match the inner class exactly, and they are also the names COM clients
    ''' see.
    ''' </summary>
    Public ReadOnly Property Soc_CapitalSocial() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_CapitalSocial)
        End Get
    End Property

    ''' <summary>
    ''' Codigo and Texto are separate fields here and again for SistemaAdministracion and
    ''' TipoAportacion below. Each is fetched independently, so keeping a code and its text
    ''' consistent is left to the inner object or the caller.
    ''' </summary>
    Public ReadOnly Property Soc_CNAE_Categoria_Codigo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_CNAE_Categoria_Codigo)
        End Get
    End Property

    Public ReadOnly Property Soc_CNAE_Categoria_Texto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_CNAE_Categoria_Texto)
        End Get
    End Property

    Public ReadOnly Property Soc_CNAE_Codigo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_CNAE_Codigo)
        End Get
    End Property

    Public ReadOnly Property Soc_CNAE_Texto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_CNAE_Texto)
        End Get
    End Property

    ''' <summary>
    ''' The Soc_Desembolso_ properties are nine independent fields sharing a prefix. None of them is
    ''' checked against the others here.
    ''' </summary>
    Public ReadOnly Property Soc_Desembolso_CCC() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_Desembolso_CCC)
        End Get
    End Property

    Public ReadOnly Property Soc_Desembolso_Certificador() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_Desembolso_Certificador)
        End Get
    End Property

    Public ReadOnly Property Soc_Desembolso_Dinero() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_Desembolso_Dinero)
        End Get
    End Property

    Public ReadOnly Property Soc_Desembolso_Entidad_CIF() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_Desembolso_Entidad_CIF)
        End Get
    End Property

    Public ReadOnly Property Soc_Desembolso_Entidad_Codigo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_Desembolso_Entidad_Codigo)
        End Get
    End Property

    Public ReadOnly Property Soc_Desembolso_Entidad_Nombre() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_Desembolso_Entidad_Nombre)
        End Get
    End Property

    Public ReadOnly Property Soc_Desembolso_FechaEjecucion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_Desembolso_FechaEjecucion)
        End Get
    End Property

    Public ReadOnly Property Soc_Desembolso_OtrosBienes() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_Desembolso_OtrosBienes)
        End Get
    End Property

    Public ReadOnly Property Soc_FechaInicioOpSociales() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_FechaInicioOpSociales)
        End Get
    End Property

    ''' <summary>
    ''' Numero, NumInicial and NumFinal are three independent fields. No relation between them is
    ''' enforced here: for example, with NumInicial 1 and NumFinal 100, nothing checks that Numero
    ''' holds 100.
    ''' </summary>
    Public ReadOnly Property Soc_Participaciones_Numero() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_Participaciones_Numero)
        End Get
    End Property

    Public ReadOnly Property Soc_Participaciones_NumFinal() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_Participaciones_NumFinal)
        End Get
    End Property

    Public ReadOnly Property Soc_Participaciones_NumInicial() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_Participaciones_NumInicial)
        End Get
    End Property

    Public ReadOnly Property Soc_SistemaAdministracion_Codigo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_SistemaAdministracion_Codigo)
        End Get
    End Property

    Public ReadOnly Property Soc_SistemaAdministracion_Notas() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_SistemaAdministracion_Notas)
        End Get
    End Property

    Public ReadOnly Property Soc_SistemaAdministracion_Texto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_SistemaAdministracion_Texto)
        End Get
    End Property

    Public ReadOnly Property Soc_TipoAportacion_Codigo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_TipoAportacion_Codigo)
        End Get
    End Property

    Public ReadOnly Property Soc_TipoAportacion_Notas() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_TipoAportacion_Notas)
        End Get
    End Property

    ''' <summary>
    ''' This is the last forwarding property. A new field needs both a matching inner member and a
    ''' property here; without that property it can be reached only through CampoPorId,
    ''' CampoPorNombre or enumeration.
    ''' </summary>
    Public ReadOnly Property Soc_TipoAportacion_Texto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Soc_TipoAportacion_Texto)
        End Get
    End Property

#End Region


End Class
