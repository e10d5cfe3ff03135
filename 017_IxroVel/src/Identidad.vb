Option Strict On

Imports System.Runtime.InteropServices

''' <summary>
''' Se trata de una gestión de nivel 1 (es meramente un puente con lo que hay y nuevo. Es decir,
''' una prueba para realizarlo en alta o en baja :) ... habrá que ver cómo va todo.
''' </summary>
<ComClass(Identidad.ClassId, Identidad.InterfaceId, Identidad.EventsId)> _
Public Class Identidad

#Region "COM GUIDs"
    ''' <summary>
    ''' This is the only class here with a parameterless constructor, so it is the one COM clients
    ''' create directly. Its GUIDs must stay fixed.
    ''' </summary>
    Public Const ClassId As String = "defddabd-d0c1-4fea-aa35-523ec26834b2"
    Public Const InterfaceId As String = "6666359a-3a11-49d7-ae9c-9e033f82f695"
    Public Const EventsId As String = "76d869ca-781f-44de-9881-75b1e8ec5921"
#End Region

    Private _obj As PelleVan.ClsIdentidad

    Public Sub New()
        ' Each New builds its own library object. The other wrappers are reached through the
        ' read-only properties below.
        _obj = New PelleVan.ClsIdentidad()
    End Sub


    ReadOnly Property Archivos() As ArchivosIdentidad
        Get
            Return CastCacheHelper.CastCache(_obj.Archivos)
        End Get
    End Property

    ReadOnly Property Carpetas() As CarpetasIdentidad
        Get
            Return CastCacheHelper.CastCache(_obj.Carpetas)
        End Get
    End Property

    Property DirectorioRaizConf() As String
        Get
            Return _obj.DirectorioRaizConf
        End Get
        Set(ByVal value As String)
            ' This is the one settable value on this object. Everything else is exposed as
            ' read-only sub-objects.
            _obj.DirectorioRaizConf = value
        End Set
    End Property

    ReadOnly Property Notaria() As Notaria
        Get
            Return CastCacheHelper.CastCache(_obj.Notaria)
        End Get
    End Property

    ReadOnly Property Notarios() As Notarios
        Get
            Return CastCacheHelper.CastCache(_obj.Notarios)
        End Get
    End Property

    ReadOnly Property Otros() As OtrosIdentidad
        Get
            Return CastCacheHelper.CastCache(_obj.Otros)
        End Get
    End Property
End Class
