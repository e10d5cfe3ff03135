' Exposes to COM a read-only set of installation folder paths, each fetched on demand from a
' wrapped PelleVan.ClsCarpetasInstalar; in the shown code, instances are built by
' CarpetasENotarnet.Instalar. Nothing can be changed through this class, because no property has a
' setter and the wrapped object is fixed at construction.
Option Strict On
Option Explicit On

<ComClass(CarpetasInstalar.ClassId, CarpetasInstalar.InterfaceId, CarpetasInstalar.EventsId)> _
Public Class CarpetasInstalar
    Public Const ClassId As String = "0bb223ef-867e-4dd3-871f-a639573446d8"
    Public Const InterfaceId As String = "af83a872-904f-4660-b6e0-28ef96923831"
    Public Const EventsId As String = "644ec6d5-fdf6-4018-8500-94ef841abaa8"
    Private _obj As PelleVan.ClsCarpetasInstalar
    ''' <summary>
    ''' The wrapped object is kept as given, including Nothing, in which case every property throws
    ''' NullReferenceException when read.
    ''' </summary>
    Public Sub New(ByVal obj As PelleVan.ClsCarpetasInstalar)
        _obj = obj
    End Sub
    Public ReadOnly Property CV() As String
        Get
            CV = _obj.CV
        End Get
    End Property
    Public ReadOnly Property DescargaLocal() As String
        Get
            DescargaLocal = _obj.DescargaLocal
        End Get
    End Property
    Public ReadOnly Property Gestion() As String
        Get
            Gestion = _obj.Gestion
        End Get
    End Property
    Public ReadOnly Property Inis() As String
        Get
            Inis = _obj.Inis
        End Get
    End Property
    Public ReadOnly Property Raiz() As String
        Get
            Raiz = _obj.Raiz
        End Get
    End Property
    Public ReadOnly Property Textos() As String
        Get
            Textos = _obj.Textos
        End Get
    End Property
    Public ReadOnly Property TextosInicio() As String
        Get
            TextosInicio = _obj.TextosInicio
        End Get
    End Property
End Class
