' Provides the same kind of COM-visible field collection as ClsCamposRepresentantes over
' ClsCamposTextos, with the ClsIni passed on to the base constructor. The name and id lookups, the
' count and enumeration all forward to the base class. ConstanteAsociada reports C_TIPOSOC, and
' each Soc_ property is a fixed-name shortcut through CampoPorNombre.
Imports ClsIni = DalneRel.ClsIni

Namespace Textos
''' <summary>
''' COM registration uses this class's own three GUIDs, distinct from those of
''' ClsCamposRepresentantes, so both classes can be registered side by side.
''' </summary>
<ComClass(ClsCamposSociedades.ClassId, ClsCamposSociedades.InterfaceId, ClsCamposSociedades.EventsId)>  _
Public Class ClsCamposSociedades
    Inherits ClsCamposTextos

    ''' <summary>
    ''' Changing any of these alters the COM identity and breaks clients bound to the previous
    ''' value.
    ''' </summary>
    Public Const ClassId As String = "50014471-80d4-455f-8d5d-d64d9230fd1d"
    Public Const InterfaceId As String = "d36d23ef-8efd-46fd-bbfa-7af3d61ce589"
    Public Const EventsId As String = "5e808cb7-f022-4d85-9316-4f6247bd176f"

    ''' <summary>
    ''' The class keeps no state of its own, and ini goes unchanged to the base constructor.
    ''' </summary>
    Public Sub New(ByVal ini As ClsIni)
        MyBase.New(ini)
    End Sub

    ''' <summary>
    ''' Every Soc_ property below routes through this override, so a change here affects each of
    ''' them.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property


    ''' <summary>
    ''' The base class interprets the ids, and this class adds no mapping of its own.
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
    ''' A new ClsConstantesCampos is created on each read to return C_TIPOSOC. This is the generic
    ''' override whose result differs from ClsCamposRepresentantes, which returns C_TIPOREP.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada As String

        Get
            Dim objConstantes As New ClsConstantesCampos
            Return objConstantes.C_TIPOSOC
        End Get
    End Property


    ''' <summary>
    ''' Each shortcut passes a literal field name, and that string, not the property name, has to
    ''' match the stored field name for the lookup to find it.
    ''' </summary>
    Public ReadOnly Property Soc_CapitalSocial() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_CapitalSocial")
        End Get
    End Property
    ''' <summary>
    ''' The code and text fields of the CNAE, SistemaAdministracion and TipoAportacion groups are
    ''' looked up separately, and nothing here keeps a code in step with its text.
    ''' </summary>
    Public ReadOnly Property Soc_CNAE_Categoria_Codigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_CNAE_Categoria_Codigo")
        End Get
    End Property
    Public ReadOnly Property Soc_CNAE_Categoria_Texto() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_CNAE_Categoria_Texto")
        End Get
    End Property
    Public ReadOnly Property Soc_CNAE_Codigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_CNAE_Codigo")
        End Get
    End Property
    Public ReadOnly Property Soc_CNAE_Texto() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_CNAE_Texto")
        End Get
    End Property
    ''' <summary>
    ''' The Soc_Desembolso_ fields are independent lookups, and none is computed from another.
    ''' </summary>
    Public ReadOnly Property Soc_Desembolso_CCC() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_Desembolso_CCC")
        End Get
    End Property
    Public ReadOnly Property Soc_Desembolso_Certificador() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_Desembolso_Certificador")
        End Get
    End Property
    Public ReadOnly Property Soc_Desembolso_Dinero() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_Desembolso_Dinero")
        End Get
    End Property
    Public ReadOnly Property Soc_Desembolso_Entidad_CIF() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_Desembolso_Entidad_CIF")
        End Get
    End Property
    Public ReadOnly Property Soc_Desembolso_Entidad_Codigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_Desembolso_Entidad_Codigo")
        End Get
    End Property
    Public ReadOnly Property Soc_Desembolso_Entidad_Nombre() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_Desembolso_Entidad_Nombre")
        End Get
    End Property
    Public ReadOnly Property Soc_Desembolso_FechaEjecucion() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_Desembolso_FechaEjecucion")
        End Get
    End Property
    Public ReadOnly Property Soc_Desembolso_OtrosBienes() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_Desembolso_OtrosBienes")
        End Get
    End Property
    Public ReadOnly Property Soc_FechaInicioOpSociales() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_FechaInicioOpSociales")
        End Get
    End Property
    ''' <summary>
    ''' Numero, NumInicial and NumFinal are three separate fields, and this class checks no relation
    ''' between them.
    ''' </summary>
    Public ReadOnly Property Soc_Participaciones_Numero() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_Participaciones_Numero")
        End Get
    End Property
    Public ReadOnly Property Soc_Participaciones_NumFinal() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_Participaciones_NumFinal")
        End Get
    End Property
    Public ReadOnly Property Soc_Participaciones_NumInicial() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_Participaciones_NumInicial")
        End Get
    End Property
    Public ReadOnly Property Soc_SistemaAdministracion_Codigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_SistemaAdministracion_Codigo")
        End Get
    End Property
    Public ReadOnly Property Soc_SistemaAdministracion_Notas() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_SistemaAdministracion_Notas")
        End Get
    End Property
    Public ReadOnly Property Soc_SistemaAdministracion_Texto() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_SistemaAdministracion_Texto")
        End Get
    End Property
    Public ReadOnly Property Soc_TipoAportacion_Codigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_TipoAportacion_Codigo")
        End Get
    End Property
    Public ReadOnly Property Soc_TipoAportacion_Notas() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_TipoAportacion_Notas")
        End Get
    End Property
    Public ReadOnly Property Soc_TipoAportacion_Texto() As ClsCampoTextos
        Get
            Return CampoPorNombre("Soc_TipoAportacion_Texto")
        End Get
    End Property

    ''' <summary>
    ''' For Each iterates the base collection's items, not these named Soc_ properties.
    ''' </summary>
    Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
        Return MyBase.GetEnumerator
    End Function

End Class
End Namespace
