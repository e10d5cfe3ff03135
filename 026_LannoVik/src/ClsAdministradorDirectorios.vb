' Maps numbered directory entries onto keys of the "AdministradorDirectorios" section of the
' Notaruta settings file, which is reached through the parent's InisNotarnet. The manager hands
' out one cached entry object per fixed directory id. Each entry reads and writes its name, path
' and extension under keys built from that id, so it holds nothing in memory except the id. Both
' classes are exposed to COM, and the entry needs its manager because every access goes back
' through it to the settings file.
Imports System.Runtime.InteropServices

''' <summary>
''' The three GUID constants give the COM class, its interface and its events interface fixed
''' identities; changing them makes this a different class to COM clients that are already
''' registered.
''' </summary>
<ComClass(ClsAdministradorDirectorios.ClassId, ClsAdministradorDirectorios.InterfaceId, ClsAdministradorDirectorios.EventsId)> _
Public Class ClsAdministradorDirectorios

    Public Const ClassId As String = "97FD26CA-D21C-4864-ACCB-E574F406588A"
    Public Const InterfaceId As String = "ABDCDF4D-3B21-4174-B9CD-E55A2D162C56"
    Public Const EventsId As String = "1D90A1AB-5D8B-4E06-A8F4-7DE34420CAD2"

    Private _Parent As EnlaceNotarnet
    Public Sub New(ByVal parent As EnlaceNotarnet)
        _Parent = parent
    End Sub

    Dim _Entradas As New Dictionary(Of Integer, ClsAdministradorDirectorios_Entrada)
    ''' <summary>
    ''' Creates the entry for an id on first request and caches it, so repeated calls with the same
    ''' id return the same object; the enum value is stored under its Integer key.
    ''' </summary>
    Public ReadOnly Property Entrada(ByVal idx As AdmDirDirectoriosFijos) As ClsAdministradorDirectorios_Entrada
        Get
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

    ''' <summary>
    ''' Campo usado
    ''' </summary>
    Public Property UsedFlag() As String
        Get
            ' Returns an empty string when the key is absent from the section.
            Return InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "UsedFlag", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "UsedFlag", value)
        End Set
    End Property

End Class

<ComClass(ClsAdministradorDirectorios_Entrada.ClassId, ClsAdministradorDirectorios_Entrada.InterfaceId, ClsAdministradorDirectorios_Entrada.EventsId)> _
Public Class ClsAdministradorDirectorios_Entrada

    Public Const ClassId As String = "FF4F831E-515C-4F88-8FF8-095B609322A5"
    Public Const InterfaceId As String = "35BFD737-412F-431C-A827-EA9B34A6774A"
    Public Const EventsId As String = "47B146C1-2EE5-4F97-8FD5-AB56479B3004"

    Private _AdmDir As ClsAdministradorDirectorios = Nothing
    Private _Id As Integer = 0
    Public Sub New(ByVal admDir As ClsAdministradorDirectorios, ByVal id As Integer)
        _AdmDir = admDir
        _Id = id
    End Sub

    ''' <summary>
    ''' Esta entrada en el administrador de documentos
    ''' </summary>
    Public Property Nombre() As String
        Get
            ' The key is the prefix followed by the id, so entry 3 uses DirName3; DirPath and
            ' DirExt follow the same pattern, and a missing key reads as an empty string.
            Return _AdmDir.InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "DirName" & _Id, "")
        End Get
        Set(ByVal value As String)
            _AdmDir.InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "DirName" & _Id, value)
        End Set
    End Property

    ''' <summary>
    ''' Ruta en la que pertenece
    ''' </summary>
    Public Property Path() As String
        Get
            Return _AdmDir.InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "DirPath" & _Id, "")
        End Get
        Set(ByVal value As String)
            _AdmDir.InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "DirPath" & _Id, value)
        End Set
    End Property

    ''' <summary>
    ''' Extensión del archivo de la lista
    ''' </summary>
    Public Property Extension() As String
        Get
            Return _AdmDir.InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "DirExt" & _Id, "")
        End Get
        Set(ByVal value As String)
            _AdmDir.InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "DirExt" & _Id, value)
        End Set
    End Property
    ''' <summary>
    ''' True only when the id equals a value of AdmDirDirectoriosFijos; entries built through the
    ''' public constructor with any other Integer report False.
    ''' </summary>
    Public ReadOnly Property EsFija() As Boolean
        Get
            For Each val As Integer In [Enum].GetValues(GetType(AdmDirDirectoriosFijos))
                If _Id = val Then
                    Return True
                End If
            Next
            Return False
        End Get
    End Property

End Class
