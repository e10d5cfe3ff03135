' Exposes the text fields of one record category as a COM-visible collection built on
' ClsCamposTextos, and hands the ClsIni it receives straight to the base constructor. The generic
' lookups are overridden only to forward to the base class, so every result comes from inherited
' storage: lookup by name, lookup by Short id, the count and enumeration. ConstanteAsociada
' reports C_TIPOREP from ClsConstantesCampos. Each named Pod property is a shortcut that passes
' one fixed name string through CampoPorNombre.
Imports ClsIni = DalneRel.ClsIni

Namespace Textos
''' <summary>
''' The ComClass attribute registers the class for COM using the three GUID constants below, as
''' class, interface and events identifiers in that order.
''' </summary>
<ComClass(ClsCamposRepresentantes.ClassId, ClsCamposRepresentantes.InterfaceId, ClsCamposRepresentantes.EventsId)>  _
Public Class ClsCamposRepresentantes
    Inherits ClsCamposTextos

    ''' <summary>
    ''' These identifiers form the class's COM identity, so changing any one of them breaks COM
    ''' clients registered against the old value.
    ''' </summary>
    Public Const ClassId As String = "b5369638-f1c5-4751-b5ff-1054f216abb7"
    Public Const InterfaceId As String = "21e94ae4-e02e-4495-a87a-580e844c3d94"
    Public Const EventsId As String = "c6a34858-f204-4f69-8991-25f6d4e43f26"

    ''' <summary>
    ''' The class keeps no state of its own, and the ini object goes unchanged to the base
    ''' constructor.
    ''' </summary>
    Public Sub New(ByVal ini As ClsIni)
        MyBase.New(ini)
    End Sub

    ''' <summary>
    ''' This adds no behaviour to the base lookup. Every Pod property below calls this override,
    ''' though, so anything added here would apply to all of them at once.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property


    ''' <summary>
    ''' The class does not define id numbering here, so whatever the base class assigns is what a
    ''' given Short id resolves to.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property
    ''' <summary>
    ''' The count is the base collection's, and the number of Pod properties declared in this class
    ''' does not limit or define it.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' A fresh ClsConstantesCampos is created on every read just to fetch C_TIPOREP. This is the
    ''' generic member whose result differs from ClsCamposSociedades, which returns C_TIPOSOC here.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada As String

        Get
            Dim objConstantes As New ClsConstantesCampos
            Return objConstantes.C_TIPOREP
        End Get
    End Property

    ''' <summary>
    ''' Each named property resolves its field by passing a string literal to CampoPorNombre. The
    ''' literal, not the property name, must match the field name the base class holds. Renaming a
    ''' property leaves the lookup intact, but editing its string changes which field comes back.
    ''' </summary>
    Public ReadOnly Property PodCaducidad() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodCaducidad")
        End Get
    End Property
    Public ReadOnly Property PodCargo() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodCargo")
        End Get
    End Property
    Public ReadOnly Property PodDniRepresentado() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodDniRepresentado")
        End Get
    End Property
    Public ReadOnly Property PodDniRepresentante() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodDniRepresentante")
        End Get
    End Property
    Public ReadOnly Property PodDomicilioEspecial() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodDomicilioEspecial")
        End Get
    End Property
    Public ReadOnly Property PodFacultades() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodFacultades")
        End Get
    End Property
    ''' <summary>
    ''' Each facultad property is paired with a _Limite property. The two are separate fields with
    ''' separate lookups, and nothing here ties a limit to its facultad. The lookup strings must
    ''' stay spelled exactly as written to keep matching.
    ''' </summary>
    Public ReadOnly Property PodFalcultad_Avales() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodFalcultad_Avales")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Avales_Limite() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodFalcultad_Avales_Limite")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_AvalesTerceros() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodFalcultad_AvalesTerceros")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_AvalesTerceros_Limite() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodFalcultad_AvalesTerceros_Limite")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Contratos() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodFalcultad_Contratos")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Contratos_Limite() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodFalcultad_Contratos_Limite")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Creditos() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodFalcultad_Creditos")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Creditos_Limite() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodFalcultad_Creditos_Limite")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Letras() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodFalcultad_Letras")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Letras_Limite() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodFalcultad_Letras_Limite")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_OperarBancos() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodFalcultad_OperarBancos")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_OperarBancos_Limite() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodFalcultad_OperarBancos_Limite")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Prestamos() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodFalcultad_Prestamos")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Prestamos_Limite() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodFalcultad_Prestamos_Limite")
        End Get
    End Property
    ''' <summary>
    ''' PodFecha, PodNotario and PodProtocolo are each their own field, read independently by name,
    ''' with no combination or formatting done in this class.
    ''' </summary>
    Public ReadOnly Property PodFecha() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodFecha")
        End Get
    End Property
    Public ReadOnly Property PodMunicipioEspecial() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodMunicipioEspecial")
        End Get
    End Property
    Public ReadOnly Property PodNotario() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodNotario")
        End Get
    End Property
    Public ReadOnly Property PodNotas() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodNotas")
        End Get
    End Property
    Public ReadOnly Property PodPoblacion() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodPoblacion")
        End Get
    End Property
    Public ReadOnly Property PodPoder() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodPoder")
        End Get
    End Property
    Public ReadOnly Property PodProtocolo() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodProtocolo")
        End Get
    End Property
    Public ReadOnly Property PodProvinciaEspecial() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodProvinciaEspecial")
        End Get
    End Property
    Public ReadOnly Property PodRegistro() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodRegistro")
        End Get
    End Property
    ''' <summary>
    ''' Each component of the PodRegMercantil_ group is a separate field with its own name lookup,
    ''' and none is derived from another.
    ''' </summary>
    Public ReadOnly Property PodRegMercantil_Fecha() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodRegMercantil_Fecha")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_Folio() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodRegMercantil_Folio")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_General() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodRegMercantil_General")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_Hoja() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodRegMercantil_Hoja")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_Inscripcion() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodRegMercantil_Inscripcion")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_Lugar() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodRegMercantil_Lugar")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_Seccion() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodRegMercantil_Seccion")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_Tomo() As ClsCampoTextos
        Get
            Return CampoPorNombre("PodRegMercantil_Tomo")
        End Get
    End Property

    ''' <summary>
    ''' Enumeration is delegated too, so a For Each over this collection yields the base class's
    ''' items rather than the named Pod properties above.
    ''' </summary>
    Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
        Return MyBase.GetEnumerator
    End Function

End Class
End Namespace
