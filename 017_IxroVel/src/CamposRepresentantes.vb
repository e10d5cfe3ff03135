''' <summary>
''' Exposes the fields of an inner PelleVan.Textos.ClsCamposRepresentantes object to COM clients
''' through a thin forwarding layer. The constructor stores the inner object, and every member reads
''' or writes through it, so this class keeps no state of its own beyond that reference. Field
''' properties pass each inner result through CastCacheHelper.CastCache, which gives callers the
''' CampoTextos type. NumeroCampos, ConstanteAsociada and GuardarCambiosInmediatamente return inner
''' values unchanged. The ComClass attribute repeats the three GUID constants declared below, and
''' the two copies must stay identical.
''' </summary>
<ComClass("17a6dfe0-f9b4-4e13-bd84-dc94a6a447b1", "0ff1eaab-2b19-4d59-a469-6d40d3b08eec", _
"6aa7248e-88b5-401f-99e8-8d1214f892a0")> _
Public Class CamposRepresentantes
    Implements System.Collections.IEnumerable

#Region "Constantes"
    ''' <summary>
    ''' These constants copy the ComClass GUIDs in the same order: class, interface, events. COM
    ''' clients bind by these identifiers, so changing one breaks clients built against the old
    ''' value.
    ''' </summary>
    Public Const ClassId As String = "17a6dfe0-f9b4-4e13-bd84-dc94a6a447b1"
    Public Const InterfaceId As String = "0ff1eaab-2b19-4d59-a469-6d40d3b08eec"
    Public Const EventsId As String = "6aa7248e-88b5-401f-99e8-8d1214f892a0"
#End Region

    ''' <summary>
    ''' Holds every field and setting this class exposes. It is set only by the constructor and is
    ''' dereferenced by every member, so it must not be Nothing.
    ''' </summary>
    Private _obj As PelleVan.Textos.ClsCamposRepresentantes 'Objeto original

#Region "Constructor"
    ''' <summary>
    ''' Stores obj with no null check. Passing Nothing succeeds here, but the first member access
    ''' then throws NullReferenceException.
    ''' </summary>
    Public Sub New(ByVal obj As PelleVan.Textos.ClsCamposRepresentantes)
        _obj = obj
    End Sub

#End Region


#Region "Métodos y Propiedades Heredados"
    ''' <summary>
    ''' The Int16 parameter limits ids to -32768..32767. The id reaches the inner lookup unchanged,
    ''' and whatever that lookup returns goes through CastCache, so behaviour for an unknown id is
    ''' decided there and not here.
    ''' </summary>
    Public ReadOnly Property CampoPorId(ByVal id As Int16) As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorId(id))
        End Get
    End Property


    ''' <summary>
    ''' Follows the same path as CampoPorId. The name is handed on untouched, so matching rules such
    ''' as case sensitivity belong to the inner object.
    ''' </summary>
    Public ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorNombre(strnombreCampo))
        End Get
    End Property

    ''' <summary>
    ''' Returned straight from the inner object with no CastCache step, because it is a String and
    ''' not a field.
    ''' </summary>
    Public ReadOnly Property ConstanteAsociada() As String
        Get
            Return _obj.ConstanteAsociada()
        End Get
    End Property

    ''' <summary>
    ''' CType converts _obj to ClsCamposTextos before taking its enumerator, so the inner object
    ''' must be of that type at run time or the conversion throws InvalidCastException. Items come
    ''' straight from the inner enumerator and never pass through CastCache. For Each therefore
    ''' yields what the inner enumerator yields, not the CampoTextos values returned by the named
    ''' properties.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return CType(_obj, PelleVan.Textos.ClsCamposTextos).GetEnumerator
    End Function

    ''' <summary>
    ''' The flag lives only in the inner object and this property stores nothing. Reading it right
    ''' after a set returns whatever the inner setter kept.
    ''' </summary>
    Public Property GuardarCambiosInmediatamente() As Boolean
        Get
            Return _obj.GuardarCambiosInmediatamente
        End Get
        Set(ByVal Value As Boolean)
            _obj.GuardarCambiosInmediatamente = Value
        End Set
    End Property

    ''' <summary>
    ''' The count comes from the inner object and is not derived from the named Pod properties
    ''' listed here.
    ''' </summary>
    Public ReadOnly Property NumeroCampos() As Integer
        Get
            Return _obj.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' Each Pod property forwards to the inner member of the same name and wraps the result with
    ''' CastCache. Names, including their exact spelling, must match the inner class because they
    ''' are bound at compile time. They are also the names COM clients see, so renaming one breaks
    ''' those clients.
    ''' </summary>
    Public ReadOnly Property PodCaducidad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodCaducidad)
        End Get
    End Property

    Public ReadOnly Property PodCargo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodCargo)
        End Get
    End Property

    Public ReadOnly Property PodDniRepresentado() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodDniRepresentado)
        End Get
    End Property

    Public ReadOnly Property PodDniRepresentante() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodDniRepresentante)
        End Get
    End Property


    Public ReadOnly Property PodDomicilioEspecial() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodDomicilioEspecial)
        End Get
    End Property

    Public ReadOnly Property PodFacultades() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodFacultades)
        End Get
    End Property

    ''' <summary>
    ''' Each PodFalcultad_ field comes paired with a _Limite field. The two are fetched
    ''' independently, so a caller that needs the limit must read the second property as well.
    ''' </summary>
    Public ReadOnly Property PodFalcultad_Avales() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodFalcultad_Avales)
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_Avales_Limite() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodFalcultad_Avales_Limite)
        End Get
    End Property


    Public ReadOnly Property PodFalcultad_AvalesTerceros() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodFalcultad_AvalesTerceros)
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_AvalesTerceros_Limite() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodFalcultad_AvalesTerceros_Limite)
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_Contratos() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodFalcultad_Contratos)
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_Contratos_Limite() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodFalcultad_Contratos_Limite)
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_Creditos() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodFalcultad_Creditos)
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_Creditos_Limite() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodFalcultad_Creditos_Limite)
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_Letras() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodFalcultad_Letras)
        End Get
    End Property


    Public ReadOnly Property PodFalcultad_Letras_Limite() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodFalcultad_Letras_Limite)
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_OperarBancos() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodFalcultad_OperarBancos)
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_OperarBancos_Limite() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodFalcultad_OperarBancos_Limite)
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_Prestamos() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodFalcultad_Prestamos)
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_Prestamos_Limite() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodFalcultad_Prestamos_Limite)
        End Get
    End Property

    Public ReadOnly Property PodFecha() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodFecha)
        End Get
    End Property

    Public ReadOnly Property PodMunicipioEspecial() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodMunicipioEspecial)
        End Get
    End Property

    Public ReadOnly Property PodNotario() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodNotario)
        End Get
    End Property

    Public ReadOnly Property PodNotas() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodNotas)
        End Get
    End Property

    Public ReadOnly Property PodPoblacion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodPoblacion)
        End Get
    End Property

    Public ReadOnly Property PodPoder() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodPoder)
        End Get
    End Property

    Public ReadOnly Property PodProtocolo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodProtocolo)
        End Get
    End Property

    Public ReadOnly Property PodProvinciaEspecial() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodProvinciaEspecial)
        End Get
    End Property

    Public ReadOnly Property PodRegistro() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodRegistro)
        End Get
    End Property

    ''' <summary>
    ''' The PodRegMercantil_ properties are eight separate fields sharing a prefix: Fecha, Folio,
    ''' General, Hoja, Inscripcion, Lugar, Seccion and Tomo. Each is fetched on its own, and nothing
    ''' here combines them.
    ''' </summary>
    Public ReadOnly Property PodRegMercantil_Fecha() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodRegMercantil_Fecha)
        End Get
    End Property

    Public ReadOnly Property PodRegMercantil_Folio() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodRegMercantil_Folio)
        End Get
    End Property


    Public ReadOnly Property PodRegMercantil_General() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodRegMercantil_General)
        End Get
    End Property


    Public ReadOnly Property PodRegMercantil_Hoja() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodRegMercantil_Hoja)
        End Get
    End Property

    Public ReadOnly Property PodRegMercantil_Inscripcion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodRegMercantil_Inscripcion)
        End Get
    End Property


    Public ReadOnly Property PodRegMercantil_Lugar() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodRegMercantil_Lugar)
        End Get
    End Property

    Public ReadOnly Property PodRegMercantil_Seccion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodRegMercantil_Seccion)
        End Get
    End Property

    ''' <summary>
    ''' This is the last forwarding property. A new field needs both a matching inner member and a
    ''' property here; without that property it can be reached only through CampoPorId,
    ''' CampoPorNombre or enumeration.
    ''' </summary>
    Public ReadOnly Property PodRegMercantil_Tomo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PodRegMercantil_Tomo)
        End Get
    End Property

#End Region

End Class
