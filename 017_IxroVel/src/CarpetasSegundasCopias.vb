''' <summary>
''' Exposes one PelleVan.CarpetasSegundasCopias object to COM. DocUni is read-only, while Imagenes
''' and Modelos forward both their reads and their writes to that object.
''' </summary>
<ComClass(CarpetasSegundasCopias.ClassId, CarpetasSegundasCopias.InterfaceId, CarpetasSegundasCopias.EventsId)> _
Public Class CarpetasSegundasCopias

    Public Const ClassId As String = "87169498-438d-44a1-93fc-8aeb93684d1f"
    Public Const InterfaceId As String = "4e69c40c-3e35-4195-92fb-60650e559b01"
    Public Const EventsId As String = "ed3e91ec-638d-4604-a45b-9bb3d4d45d65"

    Private _obj As PelleVan.CarpetasSegundasCopias

    ''' <summary>
    ''' Nothing checks obj for Nothing, so a missing object only fails on first property access.
    ''' Without a parameterless constructor, COM clients cannot create this class themselves.
    ''' </summary>
    Public Sub New(obj As PelleVan.CarpetasSegundasCopias)
        _obj = obj
    End Sub

    Public ReadOnly Property DocUni As CarpetasDocUni
        Get
            ' The child object is passed through CastCacheHelper.CastCache and returned as the
            ' CarpetasDocUni type declared here.
            Return CastCacheHelper.CastCache(_obj.DocUni)
        End Get
    End Property
    Public Property Imagenes As String
        Get
            Return _obj.Imagenes
        End Get
        Set(value As String)
            _obj.Imagenes = value
        End Set
    End Property
    Public Property Modelos As String
        Get
            Return _obj.Modelos
        End Get
        Set(value As String)
            _obj.Modelos = value
        End Set
    End Property
End Class
