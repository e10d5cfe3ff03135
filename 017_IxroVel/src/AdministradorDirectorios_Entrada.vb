' Exposes one directory entry to COM as a thin pass-through over a wrapped
' PelleVan.ClsAdministradorDirectorios_Entrada, the kind of object returned by the administrator's
' Entrada property. Name, path and extension are read and written directly on the wrapped object,
' so a change is visible at once to anyone else holding it, while EsFija has no setter.
Option Strict On
Option Explicit On

<ComClass(AdministradorDirectorios_Entrada.ClassId, AdministradorDirectorios_Entrada.InterfaceId, AdministradorDirectorios_Entrada.EventsId)> _
Public Class AdministradorDirectorios_Entrada
    Public Const ClassId As String = "f53ae23f-e96c-4a49-ba9c-7c8591efc6f6"
    Public Const InterfaceId As String = "1985664a-d841-4922-b2af-844115beb459"
    Public Const EventsId As String = "60df0cc1-30fc-4f14-b991-bcb38ebbcad1"
    Private _obj As PelleVan.ClsAdministradorDirectorios_Entrada
    ''' <summary>
    ''' A Nothing argument is stored as is, and each property then throws NullReferenceException on
    ''' first use.
    ''' </summary>
    Public Sub New(ByVal obj As PelleVan.ClsAdministradorDirectorios_Entrada)
        _obj = obj
    End Sub
    Public ReadOnly Property EsFija As Boolean
        Get
            EsFija = _obj.EsFija
        End Get
    End Property
    Public Property Extension As String
        Get
            Extension = _obj.Extension
        End Get
        Set(ByVal value As String)
            _obj.Extension = value
        End Set
    End Property
    Public Property Nombre As String
        Get
            Nombre = _obj.Nombre
        End Get
        Set(ByVal value As String)
            _obj.Nombre = value
        End Set
    End Property
    Public Property Path As String
        Get
            Path = _obj.Path
        End Get
        Set(ByVal value As String)
            _obj.Path = value
        End Set
    End Property


End Class
