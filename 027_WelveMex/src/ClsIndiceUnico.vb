Imports IWelveMex

''' <summary>
''' Exposes the unique-index settings as properties over two configuration files, and owns the
''' folder object that gives the installation path used for the registry tool.
''' </summary>
<ComClass()> _
Public Class ClsIndiceUnico
    Implements IWelveMex.ClsIndiceUnico

    Private _parent As ClsEnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
        ' The folder object is built once here with the same parent, so every read of Carpetas
        ' returns this one instance.
        _CarpetasIndiceUnico = New ClsCarpetasIndiceUnico(parent)
    End Sub
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property
    <System.Runtime.InteropServices.ComVisible(False)> _
    Public ReadOnly Property NtnLibFactory As ClsVelraNoFactory
        Get
            Return _parent.NtnLibFactory
        End Get
    End Property
    ''' <summary>
    ''' This date is kept in ConfGeneral under section "Actualizar-NIU", while the other settings
    ''' here are read and written in section "NIU" of ConfLocal, a different file.
    ''' </summary>
    Public Property FechaActualizarNIU As String Implements IWelveMex.ClsIndiceUnico.FechaActualizarNIU
        Get
            Return InisNotarnet.ConfGeneral.ReadEntry("Actualizar-NIU", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Actualizar-NIU", "Fecha", value)
        End Set
    End Property
    Public Property IgnorarActualizacionServidor As Boolean Implements IWelveMex.ClsIndiceUnico.IgnorarActualizacionServidor
        Get
            With InisNotarnet.ConfLocal
                ' The flag is stored as text, converted by the ini object's own BoolFromStr and
                ' StrFromBool, so reading and writing use the same representation.
                Return .BoolFromStr(.ReadEntry("NIU", "IgnorarActualizacionServidor", ""))
            End With
        End Get
        Set(ByVal value As Boolean)
            With InisNotarnet.ConfLocal
                .WriteEntry("NIU", "IgnorarActualizacionServidor", .StrFromBool(value))
            End With
        End Set
    End Property
    Public Property IntentoActualizar_FechaHora As String Implements IWelveMex.ClsIndiceUnico.IntentoActualizar_FechaHora
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("NIU", "FechaHoraIntento", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfLocal.WriteEntry("NIU", "FechaHoraIntento", Now)
        End Set
    End Property
    ''' <summary>
    ''' The version of the last attempt is kept beside its timestamp in the same "NIU" section, so
    ''' the two can be read together.
    ''' </summary>
    Public Property IntentoActualizar_Version As String Implements IWelveMex.ClsIndiceUnico.IntentoActualizar_Version
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("NIU", "VersionIntento", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfLocal.WriteEntry("NIU", "VersionIntento", value)
        End Set
    End Property
    Private _CarpetasIndiceUnico As ClsCarpetasIndiceUnico = Nothing
    Public ReadOnly Property Carpetas As IWelveMex.ClsCarpetasIndiceUnico Implements IWelveMex.ClsIndiceUnico.Carpetas
        Get
            Return _CarpetasIndiceUnico
        End Get
    End Property
    Public ReadOnly Property PathUtlRegistroNIU As String Implements IWelveMex.ClsIndiceUnico.PathUtlRegistroNIU
        Get
            ' Path.Combine returns "RegistroNIU" alone when Instalacion is empty, giving a path
            ' relative to the current directory; otherwise the result sits inside the installation
            ' folder.
            Return IO.Path.Combine(Carpetas.Instalacion, "RegistroNIU")
        End Get
    End Property
End Class
