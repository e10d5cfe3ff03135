' Gives COM callers one object per fixed directory id plus a shared flag, all backed by the
' Notaruta settings reached through the parent link. Entrada creates each
' ClsAdministradorDirectorios_Entrada on first request and caches it, so repeated lookups return
' the same instance. Each entry then reads its values back through this class's InisNotarnet
' property. UsedFlag is not cached: every get and set goes straight to the settings store.
Imports System.Runtime.InteropServices

<ComClass(ClsAdministradorDirectorios.ClassId, ClsAdministradorDirectorios.InterfaceId, ClsAdministradorDirectorios.EventsId)> _
Public Class ClsAdministradorDirectorios

#Region "Construcción del ClassID"
    ''' <summary>
    ''' COM registration identifiers for the class, its interface and its events. Changing them
    ''' makes this a different type to clients already registered against them.
    ''' </summary>
    Public Const ClassId As String = "dd0a924c-ef56-41a5-8bfe-2e71a4a66580"
    Public Const InterfaceId As String = "ebdfcdf3-cad3-4111-85a7-66696b4df504"
    Public Const EventsId As String = "cbac854c-c8bb-4344-892f-4c25555052d9"
#End Region

#Region "Constructor y Destructor de Clase"
    Public Sub New(ByVal parent As EnlaceNotarnet)
        _Parent = parent
    End Sub
#End Region

    Private _Parent As EnlaceNotarnet
    Private _Entradas As New Generic.Dictionary(Of Integer, ClsAdministradorDirectorios_Entrada)

    Public ReadOnly Property Entrada(ByVal idx As AdmDirDirectoriosFijos) As ClsAdministradorDirectorios_Entrada
        Get
            ' The enum key is stored as its Integer value, so idx and the entry's _Id stay the
            ' same number.
            If Not _Entradas.ContainsKey(idx) Then
                _Entradas.Add(idx, New ClsAdministradorDirectorios_Entrada(Me, idx))
            End If
            Return _Entradas(idx)
        End Get
    End Property

    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property

    Public Property UsedFlag() As String
        Get
            Return InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "UsedFlag", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "UsedFlag", value)
        End Set
    End Property

End Class
