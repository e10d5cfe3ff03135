Imports System.Runtime.InteropServices
Imports IPrileMex

''' <summary>
''' Settings of the unique index (NIU): update date and attempts in Configuraciongeneral.ini and
''' ConfiguracionLocal.ini, and its folders.
''' </summary>
<ComClass(ClsIndiceUnico.ClassId, ClsIndiceUnico.InterfaceId, ClsIndiceUnico.EventsId)> _
Public Class ClsIndiceUnico
    Implements IIndiceUnico

    ''' <summary>
    ''' Each setting is read from or written to an INI object that is fetched through the parent's
    ''' InisNotarnet on every access. Nothing is cached here, so a value changed elsewhere shows on
    ''' the next read. The three constants feed the ComClass attribute and give the class, its
    ''' interface and its events fixed COM identities; changing one makes a new identity that
    ''' clients registered against the old one won't find. The folder object is the only state kept
    ''' apart from the parent, and it is built once from that same parent.
    ''' </summary>
    Public Const ClassId As String = "5C0B7E41-2D6A-4F3B-9A85-1E7C3D9B2F60"
    Public Const InterfaceId As String = "A8E2C5D3-6B14-4F7A-8C09-3D5E7F1A2B4C"
    Public Const EventsId As String = "E1F3A5C7-9B2D-4E6F-8A0C-2B4D6F8A0C1E"

    ''' <summary>
    ''' Required: every property here dereferences it, so a Nothing parent fails on first use.
    ''' </summary>
    Private _parent As ClsEnlaceNotarnet = Nothing
    Private _CarpetasIndiceUnico As ClsCarpetasIndiceUnico = Nothing

    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
        ' Built once, so Carpetas hands out this same instance for the whole life of the object.
        _CarpetasIndiceUnico = New ClsCarpetasIndiceUnico(parent)
    End Sub

    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            ' Forwards on each call instead of holding its own reference, so the properties always
            ' use whatever INI set the parent currently returns.
            Return _parent.InisNotarnet
        End Get
    End Property

    Public Property FechaActualizarNIU() As String Implements IIndiceUnico.FechaActualizarNIU
        Get
            ' Lives in section Actualizar-NIU of the general file and returns "" when the key is
            ' absent.
            Return InisNotarnet.ConfGeneral.ReadEntry("Actualizar-NIU", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Actualizar-NIU", "Fecha", value)
        End Set
    End Property

    Public Property IgnorarActualizacionServidor() As Boolean Implements IIndiceUnico.IgnorarActualizacionServidor
        Get
            With InisNotarnet.ConfLocal
                ' A missing key reaches BoolFromStr as "", so BoolFromStr's own result for empty
                ' text sets the default here.
                Return .BoolFromStr(.ReadEntry("NIU", "IgnorarActualizacionServidor", ""))
            End With
        End Get
        Set(ByVal value As Boolean)
            With InisNotarnet.ConfLocal
                ' StrFromBool writes the text form that BoolFromStr reads back, so values set here
                ' round-trip.
                .WriteEntry("NIU", "IgnorarActualizacionServidor", .StrFromBool(value))
            End With
        End Set
    End Property

    ''' <summary>
    ''' Whatever is assigned, the moment of the assignment is stored.
    ''' </summary>
    Public Property IntentoActualizar_FechaHora() As String Implements IIndiceUnico.IntentoActualizar_FechaHora
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("NIU", "FechaHoraIntento", "")
        End Get
        Set(ByVal value As String)
            ' The incoming value is discarded. CStr(Now) writes the current date and time in the
            ' current culture's format, and the getter returns that text, not what the caller
            ' assigned.
            InisNotarnet.ConfLocal.WriteEntry("NIU", "FechaHoraIntento", CStr(Now))
        End Set
    End Property

    Public Property IntentoActualizar_Version() As String Implements IIndiceUnico.IntentoActualizar_Version
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("NIU", "VersionIntento", "")
        End Get
        Set(ByVal value As String)
            ' Unlike the timestamp beside it, this stores the caller's value exactly as given.
            InisNotarnet.ConfLocal.WriteEntry("NIU", "VersionIntento", value)
        End Set
    End Property

    Public ReadOnly Property Carpetas() As ICarpetasIndiceUnico Implements IIndiceUnico.Carpetas
        Get
            Return _CarpetasIndiceUnico
        End Get
    End Property

    Public ReadOnly Property PathUtlRegistroNIU() As String Implements IIndiceUnico.PathUtlRegistroNIU
        Get
            ' Re-reads Carpetas.Instalacion on each call. For example, an Instalacion of C:\X
            ' gives C:\X\RegistroNIU, and an empty Instalacion gives the relative name
            ' RegistroNIU.
            Return IO.Path.Combine(Carpetas.Instalacion, "RegistroNIU")
        End Get
    End Property
End Class
