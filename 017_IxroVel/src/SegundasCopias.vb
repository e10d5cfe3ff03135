''' <summary>
''' COM-visible wrapper that builds one PelleVan.SegundasCopias in its constructor and forwards
''' every property to it. DirectorioRaizConf is read and written straight through. Carpetas,
''' Archivos, IniDatos and InisNotarnet read the matching inner member, pass it through
''' CastCacheHelper.CastCache and return it as the IxroVel type that each property declares. No
''' state is kept here apart from the inner object.
''' </summary>
<ComClass(SegundasCopias.ClassId, SegundasCopias.InterfaceId, SegundasCopias.EventsId)> _
Public Class SegundasCopias

    Public Const ClassId As String = "13ac9d9e-b240-4710-b748-bb911199120f"
    Public Const InterfaceId As String = "cf48f615-374f-4e3a-809b-5b5667185b05"
    Public Const EventsId As String = "73674af2-7a06-4ca9-b365-01b98fa3e493"


    ''' <summary>
    ''' Assigned only in the constructor, so every property call on one wrapper reaches the same
    ''' inner instance.
    ''' </summary>
    Private _Obj As PelleVan.SegundasCopias


    Public Sub New()
        Me._Obj = New PelleVan.SegundasCopias
    End Sub


    Public Property DirectorioRaizConf() As String
        Get
            Return Me._obj.DirectorioRaizConf
        End Get
        Set(ByVal value As String)
            Me._Obj.DirectorioRaizConf = value
        End Set
    End Property


    Public ReadOnly Property Carpetas() As IxroVel.CarpetasSegundasCopias
        Get
            ' The same pass through CastCache is used by the other three read-only properties.
            Return CastCacheHelper.CastCache(Me._obj.Carpetas)
        End Get
    End Property


    Public ReadOnly Property Archivos() As IxroVel.ArchivosSegundasCopias
        Get
            Return CastCacheHelper.CastCache(Me._obj.Archivos)
        End Get
    End Property


    Public ReadOnly Property IniDatos() As IxroVel.Ini
        Get
            Return CastCacheHelper.CastCache(Me._obj.IniDatos)
        End Get
    End Property


    Public ReadOnly Property InisNotarnet() As IxroVel.InisNotarnet
        Get
            Return CastCacheHelper.CastCache(Me._obj.InisNotarnet)
        End Get
    End Property

End Class
