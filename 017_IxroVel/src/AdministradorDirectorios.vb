' Exposes a directory administrator to COM by forwarding every call to a wrapped
' PelleVan.ClsAdministradorDirectorios held in _obj, keeping no state of its own. Entries are
' fetched by an AdmDirDirectoriosFijos index, and both the index going in and the entry coming out
' pass through CastCacheHelper.CastCache.
Option Strict On
Option Explicit On


<ComClass(AdministradorDirectorios.ClassId, AdministradorDirectorios.InterfaceId, AdministradorDirectorios.EventsId)> _
Public Class AdministradorDirectorios
    Public Const ClassId As String = "34187d9e-8415-4f22-adee-2c71890dfa70"
    Public Const InterfaceId As String = "8d85dbff-3e98-421c-b490-f62c0553de93"
    Public Const EventsId As String = "5ca3c962-9f41-40a3-b028-dd727a6edd90"
    Private _obj As PelleVan.ClsAdministradorDirectorios
    Public Sub New(ByVal obj As PelleVan.ClsAdministradorDirectorios)
        _obj = obj
    End Sub
    Public ReadOnly Property Entrada(ByVal idx As AdmDirDirectoriosFijos) As AdministradorDirectorios_Entrada
        Get
            Return CastCacheHelper.CastCache(_obj.Entrada(CastCacheHelper.CastCache(idx)))
        End Get
    End Property
    Public Property UsedFlag() As String
        Get
            UsedFlag = _obj.UsedFlag
        End Get
        Set(ByVal value As String)
            _obj.UsedFlag = value
        End Set
    End Property


End Class
