' Exposes two collections of text fields to COM clients by wrapping objects from PelleVan.Textos:
' one set of fields for deeds and one for legitimations. Each wrapper holds one inner collection,
' which it receives through its constructor. Every member reads from or writes to that inner
' object. Members that return a field pass the inner value through CastCacheHelper.CastCache to
' get a CampoTextos. The String, Integer and Boolean members and the enumerator are returned as
' the inner object gives them. Neither class keeps any state of its own besides the wrapped
' reference.
Imports System.Runtime.InteropServices

''' <summary>
''' The ComClass attribute publishes this class, its default interface and its events interface
''' under the three GUID constants below. COM clients bind to those values, so they must stay fixed
''' once the component is registered.
''' </summary>
<ComClass(CamposEscrituras.ClassId, CamposEscrituras.InterfaceId, CamposEscrituras.EventsId)> _
Public Class CamposEscrituras

    Implements IEnumerable

    ''' <summary>
    ''' These GUIDs are distinct from the ones of CamposLegitimaciones. Reusing one of them for
    ''' another class would make the two registrations collide.
    ''' </summary>
    Public Const ClassId As String = "afa1bfb6-2272-447e-bcde-4d4bf3e6e22e"
    Public Const InterfaceId As String = "bc082b92-ebd3-4401-8f25-657fc5d06fa1"
    Public Const EventsId As String = "84262ce5-5fa7-4d77-af59-a6909a04bcd9"

    ''' <summary>
    ''' This is the wrapped deed-field collection. It is set only by the constructor and is never
    ''' checked for Nothing, so every member below dereferences it directly.
    ''' </summary>
    Private _obj As PelleVan.Textos.ClsCamposEscrituras

    ''' <summary>
    ''' The only constructor needs an existing inner collection, so instances are built on the .NET
    ''' side around an object that already exists. If obj is Nothing, the wrapper is still created,
    ''' but the first member call throws NullReferenceException.
    ''' </summary>
    Public Sub New(ByVal obj As PelleVan.Textos.ClsCamposEscrituras)
        _obj = obj
    End Sub

#Region "IEnumerable Implementation"

    ''' <summary>
    ''' Enumeration is handed straight to the inner collection. For Each over this wrapper yields
    ''' whatever that enumerator yields, without the CastCache step that the named properties apply.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements IEnumerable.GetEnumerator
        Return _obj.GetEnumerator()
    End Function

#End Region

    ''' <summary>
    ''' Each CampoTextos property from here down follows this shape. It reads the same-named member
    ''' of the inner collection and returns the result of CastCacheHelper.CastCache on it. To add a
    ''' field, the inner class must already expose a member of that name.
    ''' </summary>
    Public ReadOnly Property Bases() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Bases)
        End Get
    End Property

    ''' <summary>
    ''' The Short id is passed through unchanged, so the wrapper allows only values from -32768 to
    ''' 32767. Whether an id is valid, and what comes back for an unknown one, is decided by the
    ''' inner CampoPorId before the result reaches CastCache.
    ''' </summary>
    Public Readonly Property CampoPorId(ByVal id As Short) As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorId(id))
        End Get
    End Property

    ''' <summary>
    ''' The field name is forwarded exactly as given. This wrapper does no trimming or case change,
    ''' and any lookup rules belong to the inner CampoPorNombre.
    ''' </summary>
    Public ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorNombre(strnombreCampo))
        End Get
    End Property

    Public ReadOnly Property CiudadSustituto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CiudadSustituto)
        End Get
    End Property

    Public ReadOnly Property CodigoConcepto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CodigoConcepto)
        End Get
    End Property

    Public ReadOnly Property CodigoNotario() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CodigoNotario)
        End Get
    End Property

    Public ReadOnly Property CodigoNotarioSustituto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CodigoNotarioSustituto)
        End Get
    End Property

    ''' <summary>
    ''' This returns a plain String, so it bypasses CastCache and gives back the inner value as is.
    ''' </summary>
    Public ReadOnly Property ConstanteAsociada() As String
        Get
            Return _obj.ConstanteAsociada
        End Get
    End Property

    Public ReadOnly Property DocEnPreparacion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.DocEnPreparacion)
        End Get
    End Property


    Public ReadOnly Property Fecha() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Fecha)
        End Get
    End Property

    ''' <summary>
    ''' This is the only writable member of the class. Both the getter and the setter go straight to
    ''' the inner object, and the wrapper stores no copy of the flag. A value set here is the value
    ''' the inner object reads back on its next access.
    ''' </summary>
    Public Property GuardarCambiosInmediatamente() As Boolean
        Get
            Return _obj.GuardarCambiosInmediatamente
        End Get
        Set(ByVal Value As Boolean)
            _obj.GuardarCambiosInmediatamente = Value
        End Set
    End Property


    Public ReadOnly Property Idioma() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Idioma)
        End Get
    End Property


    Public ReadOnly Property IVAEscritura() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.IVAEscritura)
        End Get
    End Property

    Public ReadOnly Property NOMBRECONCEPTOESCRITURA() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NOMBRECONCEPTOESCRITURA)
        End Get
    End Property

    Public ReadOnly Property NombreNotario() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NombreNotario)
        End Get
    End Property

    Public ReadOnly Property NombresAdquirentes() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NombresAdquirentes)
        End Get
    End Property

    Public ReadOnly Property NombresTransmitentes() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NombresTransmitentes)
        End Get
    End Property


    Public ReadOnly Property NumA() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumA)
        End Get
    End Property


    Public ReadOnly Property NumAdqExtranjero() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumAdqExtranjero)
        End Get
    End Property

    Public ReadOnly Property NumAdqPFiscal() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumAdqPFiscal)
        End Get
    End Property

    Public ReadOnly Property NumAdquirentes() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumAdquirentes)
        End Get
    End Property

    ''' <summary>
    ''' The count comes from the inner collection itself. It does not depend on how many field
    ''' properties this wrapper declares, so adding or removing a property here does not change it.
    ''' </summary>
    Public ReadOnly Property NumeroCampos() As Integer
        Get
            Return _obj.NumeroCampos
        End Get
    End Property

    Public ReadOnly Property NumeroCopiasAutorizadas() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumeroCopiasAutorizadas)
        End Get
    End Property

    Public ReadOnly Property NumeroCopiasSimples() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumeroCopiasSimples)
        End Get
    End Property

    Public ReadOnly Property NumeroInmueblesTotales() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumeroInmueblesTotales)
        End Get
    End Property

    Public ReadOnly Property NumeroObjetos() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumeroObjetos)
        End Get
    End Property

    Public ReadOnly Property NumeroPeticion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumeroPeticion)
        End Get
    End Property

    Public ReadOnly Property NumeroProtocolo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumeroProtocolo)
        End Get
    End Property


    Public ReadOnly Property NumOtorgantes() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumOtorgantes)
        End Get
    End Property

    Public ReadOnly Property NumT() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumT)
        End Get
    End Property

    Public ReadOnly Property NumTraExtranjero() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumTraExtranjero)
        End Get
    End Property

    Public ReadOnly Property NumTransmitentes() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumTransmitentes)
        End Get
    End Property

    Public ReadOnly Property NumTraPFiscal() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumTraPFiscal)
        End Get
    End Property

    Public ReadOnly Property Oficial() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Oficial)
        End Get
    End Property

    Public ReadOnly Property PresFax() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PresFax)
        End Get
    End Property


    Public ReadOnly Property SexoA() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.SexoA)
        End Get
    End Property

    Public ReadOnly Property SexoAdquirentes() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.SexoAdquirentes)
        End Get
    End Property

    Public ReadOnly Property SexoOtorgantes() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.SexoOtorgantes)
        End Get
    End Property

    Public ReadOnly Property SexoT() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.SexoT)
        End Get
    End Property

    Public ReadOnly Property SexoTransmitentes() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.SexoTransmitentes)
        End Get
    End Property

    Public ReadOnly Property Signado() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Signado)
        End Get
    End Property

    Public ReadOnly Property Sustituto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Sustituto)
        End Get
    End Property

    Public ReadOnly Property SustitutoMotivo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.SustitutoMotivo)
        End Get
    End Property

    Public ReadOnly Property SustitutoSexo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.SustitutoSexo)
        End Get
    End Property

    Public ReadOnly Property SustitutoSignado() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.SustitutoSignado)
        End Get
    End Property


    Public ReadOnly Property Tasa() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Tasa)
        End Get
    End Property


    Public ReadOnly Property TipoConcepto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoConcepto)
        End Get
    End Property


    Public ReadOnly Property TipoDocumento() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoDocumento)
        End Get
    End Property


    Public ReadOnly Property TotalEscritura() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TotalEscritura)
        End Get
    End Property

    ''' <summary>
    ''' This is the last named field on the deed side. It follows the same CastCache forwarding as
    ''' the other properties, so a COM client reaches it by its name here, not through
    ''' CampoPorNombre.
    ''' </summary>
    Public ReadOnly Property TotalImpuestos() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TotalImpuestos)
        End Get
    End Property


End Class

''' <summary>
''' This class wraps the legitimation-field collection in the same way as CamposEscrituras. It has
''' the same lookup, enumeration, count and save-flag members, but a smaller set of named fields.
''' </summary>
<ComClass(CamposLegitimaciones.ClassId, CamposLegitimaciones.InterfaceId, CamposLegitimaciones.EventsId)> _
Public Class CamposLegitimaciones : Implements IEnumerable

    ''' <summary>
    ''' This class has its own three GUIDs, separate from the deed wrapper, so both classes can be
    ''' registered side by side.
    ''' </summary>
    Public Const ClassId As String = "30af5ca9-c7d4-479d-be64-4ee89ab0fa15"
    Public Const InterfaceId As String = "837bc47c-c2cb-4013-94c3-1bff6a52038d"
    Public Const EventsId As String = "a55366b0-f224-497f-8725-5d42d10f279a"

    ''' <summary>
    ''' This is the wrapped legitimation collection. It is typed as ClsCamposLegitimaciones, so a
    ''' deed collection cannot be passed to this wrapper.
    ''' </summary>
    Private _obj As PelleVan.Textos.ClsCamposLegitimaciones

    ''' <summary>
    ''' As in the deed wrapper, a Nothing argument is accepted here, and the failure appears only on
    ''' the first member call.
    ''' </summary>
    Public Sub New(ByVal obj As PelleVan.Textos.ClsCamposLegitimaciones)
        _obj = obj
    End Sub

#Region "IEnumerable Implementation"

    ''' <summary>
    ''' The inner enumerator is returned directly, so enumerated items do not pass through
    ''' CastCache.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements IEnumerable.GetEnumerator
        Return _obj.GetEnumerator()
    End Function

#End Region
    ''' <summary>
    ''' The id is limited to the Short range and goes unchanged to the inner lookup, which decides
    ''' how to handle an unknown id.
    ''' </summary>
    Public ReadOnly Property CampoPorId(ByVal id As Short) As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorId(id))
        End Get
    End Property

    ''' <summary>
    ''' The name reaches the inner CampoPorNombre without any normalisation.
    ''' </summary>
    Public ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorNombre(strnombreCampo))
        End Get
    End Property

    Public ReadOnly Property ConstanteAsociada() As String
        Get
            Return _obj.ConstanteAsociada
        End Get
    End Property

    Public ReadOnly Property DNIRepresentado1() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.DNIRepresentado1)
        End Get
    End Property

    Public ReadOnly Property FechaTestimonio() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.FechaTestimonio)
        End Get
    End Property

    ''' <summary>
    ''' The flag is read and written on the inner object on every access, so this wrapper and any
    ''' other code holding the same inner collection see one shared value.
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
    ''' This member name is used on both sides exactly as it stands. The wrapper's spelling is the
    ''' name that COM clients call, so changing it here changes the public interface.
    ''' </summary>
    Public ReadOnly Property NombreRespesentado1() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NombreRespesentado1)
        End Get
    End Property

    ''' <summary>
    ''' This is a plain Integer taken from the inner collection. As on the deed side, it does not
    ''' count the properties declared in this class.
    ''' </summary>
    Public ReadOnly Property NumeroCampos() As Integer
        Get
            Return _obj.NumeroCampos
        End Get
    End Property

    Public ReadOnly Property NumeroTestimonio() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumeroTestimonio)
        End Get
    End Property

    Public ReadOnly Property Objeto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Objeto)
        End Get
    End Property

    Public ReadOnly Property Parte1() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Parte1)
        End Get
    End Property

    Public ReadOnly Property TipoTestimonioFirmas1() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoTestimonioFirmas1)
        End Get
    End Property

    Public ReadOnly Property TipoTestimonioFirmasIguales() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoTestimonioFirmasIguales)
        End Get
    End Property

    Public ReadOnly Property TipoTestimonioFirmasPlural1() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoTestimonioFirmasPlural1)
        End Get
    End Property

    ''' <summary>
    ''' This is the last named field. Like the others, it returns the CastCache result of the inner
    ''' member with the same name.
    ''' </summary>
    Public ReadOnly Property TipoTestimonioFirmasSingular1() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoTestimonioFirmasSingular1)
        End Get
    End Property


End Class
