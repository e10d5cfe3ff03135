' Gives COM callers access to the fields of a PelleVan.Textos.ClsCamposOperaciones, using a single
' wrapped reference received in the constructor. Each field property returns the wrapped member
' after CastCacheHelper.CastCache turns it into a CampoTextos. Lookup by name also goes through
' CastCache. The field count, the associated constant, the immediate-save flag and enumeration are
' forwarded without conversion. This class neither caches nor validates anything, so every call
' reaches the wrapped object.
Imports System.Runtime.InteropServices
''' <summary>
''' The ComClass attribute builds the COM class and events interfaces from the three constants
''' below. IEnumerable gives COM clients For Each support over the wrapped collection.
''' </summary>
<ComClass(CamposOperaciones.ClassId, CamposOperaciones.InterfaceId, CamposOperaciones.EventsId)> _
Public Class CamposOperaciones
    Implements IEnumerable

    ''' <summary>
    ''' These GUIDs identify the class and its interfaces in the registry. Editing them breaks
    ''' existing COM clients that were compiled against these values.
    ''' </summary>
    Public Const ClassId As String = "10d92ca7-8b7b-49ca-a360-9a07ebfd2e02"
    Public Const InterfaceId As String = "dc32999e-51bb-45eb-86ce-83bb5cfa83e6"
    Public Const EventsId As String = "01291272-2fba-434c-ab5c-eea7af242be8"

    ''' <summary>
    ''' This is the wrapped library object, and every member delegates to it. It is assigned only in
    ''' New and is never checked for Nothing.
    ''' </summary>
    Private _obj As PelleVan.Textos.ClsCamposOperaciones

#Region "Constructors"
    ''' <summary>
    ''' Because the only constructor requires the library object, COM cannot create this class by
    ''' itself. An instance must be built on the .NET side and passed out.
    ''' </summary>
    Public Sub New(ByVal obj As PelleVan.Textos.ClsCamposOperaciones)
        _obj = obj
    End Sub
#End Region

    Public ReadOnly Property Autorizadas() As CampoTextos
        Get
            ' Each call reads the wrapped field anew and converts it through
            ' CastCacheHelper.CastCache. The same applies to every CampoTextos property below.
            Return CastCacheHelper.CastCache(_obj.Autorizadas)
        End Get
    End Property

    Public ReadOnly Property Base() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Base)
        End Get
    End Property

    Public ReadOnly Property BaseMutualista() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.BaseMutualista)
        End Get
    End Property

    ''' <summary>
    ''' COM callers do not see this Short-keyed lookup and must use CampoPorNombre. The wrapped
    ''' object decides the result for ids it does not know.
    ''' </summary>
    <ComVisible(False)> _
    Public ReadOnly Property CampoPorId(ByVal id As Short) As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorId(id))
        End Get
    End Property

    Public ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As CampoTextos
        Get
            ' The field name string is forwarded without trimming or case changes. Any matching
            ' rules belong to the wrapped object's CampoPorNombre.
            Return CastCacheHelper.CastCache(_obj.CampoPorNombre(strnombreCampo))
        End Get
    End Property

    Public ReadOnly Property Cedulas() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Cedulas)
        End Get
    End Property

    Public ReadOnly Property CodigoCategoria() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CodigoCategoria)
        End Get
    End Property

    Public ReadOnly Property CodigoCategoriaCodigoConcepto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CodigoCategoriaCodigoConcepto)
        End Get
    End Property

    Public ReadOnly Property CodigoConcepto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CodigoConcepto)
        End Get
    End Property

    Public ReadOnly Property Coefi_copi() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Coefi_copi)
        End Get
    End Property

    Public ReadOnly Property Coefi_copi_Simple() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Coefi_copi_Simple)
        End Get
    End Property

    Public ReadOnly Property Coefi_folio() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Coefi_folio)
        End Get
    End Property

    Public ReadOnly Property Coefic() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Coefic)
        End Get
    End Property

    Public ReadOnly Property ConstanteAsociada() As String
        Get
            ' This is a plain String from the wrapped object, with no CastCache conversion
            ' applied.
            Return _obj.ConstanteAsociada
        End Get
    End Property

    Public ReadOnly Property Diligencias() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Diligencias)
        End Get
    End Property

    Public ReadOnly Property Fijo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Fijo)
        End Get
    End Property

    Public ReadOnly Property Folios_Descontar() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Folios_Descontar)
        End Get
    End Property

    Public ReadOnly Property FormaDePago() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.FormaDePago)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        ' The library's own enumerator is returned, so For Each loops see the wrapped object's
        ' items rather than CampoTextos wrappers.
        Return _obj.GetEnumerator()
    End Function

    Public ReadOnly Property Grupo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Grupo)
        End Get
    End Property

    Public Property GuardarCambiosInmediatamente() As Boolean
        Get
            Return _obj.GuardarCambiosInmediatamente
        End Get
        Set(ByVal Value As Boolean)
            ' Setting this flag changes the wrapped object's own setting. This wrapper keeps no
            ' copy, so the getter always reflects the wrapped value.
            _obj.GuardarCambiosInmediatamente = Value
        End Set
    End Property

    Public ReadOnly Property Instrument() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Instrument)
        End Get
    End Property

    Public ReadOnly Property NombreConcepto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NombreConcepto)
        End Get
    End Property

    Public ReadOnly Property NombreEscritura() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NombreEscritura)
        End Get
    End Property

    Public ReadOnly Property Notas() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Notas)
        End Get
    End Property

    Public ReadOnly Property NumeroCampos() As Integer
        Get
            ' The Integer is passed through from the wrapped object. It does not count the
            ' properties this class declares.
            Return _obj.NumeroCampos
        End Get
    End Property

    Public ReadOnly Property NumeroInmuebles() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumeroInmuebles)
        End Get
    End Property

    Public ReadOnly Property NumeroObjetos() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumeroObjetos)
        End Get
    End Property

    Public ReadOnly Property NumM038() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumM038)
        End Get
    End Property

    Public ReadOnly Property Parte() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Parte)
        End Get
    End Property

    Public ReadOnly Property RutaModelos() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.RutaModelos)
        End Get
    End Property

    Public ReadOnly Property Simples() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Simples)
        End Get
    End Property

    Public ReadOnly Property Testimonios() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Testimonios)
        End Get
    End Property

    Public ReadOnly Property Tipo_Iva() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Tipo_Iva)
        End Get
    End Property

    Public ReadOnly Property TipoM038() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoM038)
        End Get
    End Property

    Public ReadOnly Property TipoMutualidad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoMutualidad)
        End Get
    End Property

    Public ReadOnly Property Tramitente() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Tramitente)
        End Get
    End Property

End Class
