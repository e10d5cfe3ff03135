' Exposes the unique index settings as COM properties that read and write ini entries through the
' parent's ini set, plus a folder object for the unique index that is built once in the
' constructor. The last update date goes to the general configuration ini. The ignore flag and the
' last attempt's time and version go to the per-user local ini under section NIU. The registration
' utility path comes from the installation folder of the folder object.
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports DalneRel
Imports System.Runtime.InteropServices

#Region "Comentarios del desarrollador"
'*******************************************************************************************************************************************************
'EXPLICACIÓN
'*******************************************************************************************************************************************************
' Gestion parametros Indice único notarnet
'*******************************************************************************************************************************************************
#End Region
<ComClass(ClsIndiceUnico.ClassId, ClsIndiceUnico.InterfaceId, ClsIndiceUnico.EventsId)> _
Public Class ClsIndiceUnico

#Region "ENCAPSULACION COM"
    Public Const ClassId As String = "aacdd7a9-206d-4e56-8d0d-70e2aefa588b"
    Public Const InterfaceId As String = "249cd3e6-bc4e-4e32-a87a-b642d9a26b40"
    Public Const EventsId As String = "88a475e8-6cfa-4ce9-b185-2154b97191bf"

#End Region

#Region "Encapsulacion"
    Private _parent As EnlaceNotarnet = Nothing

    Private _CarpetasIndiceUnico As ClsCarpetasIndiceUnico = Nothing
    ''' <summary>
    ''' Carpetas is built here from the same parent, so PathUtlRegistroNIU can use it as soon as the
    ''' object exists.
    ''' </summary>
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
        _CarpetasIndiceUnico = New ClsCarpetasIndiceUnico(parent)
    End Sub

    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Fecha de actualizacion correcta del nIU
    ''' </summary>
    Public Overloads Property FechaActualizarNIU() As String
        Set(ByVal value As String)
            Me.InisNotarnet.ConfGeneral.WriteEntry("Actualizar-NIU", "Fecha", value)
        End Set
        Get
            Return Me.InisNotarnet.ConfGeneral.ReadEntry("Actualizar-NIU", "Fecha", "")
        End Get
    End Property

    ''' <summary>
    ''' Ignorar actualización de serialización de notarnet con el servidor
    ''' </summary>
    Public Overloads Property IgnorarActualizacionServidor() As Boolean
        Set(ByVal value As Boolean)
            ' The flag is stored as text through ClsIni.StrFromBool and read back through
            ' ClsIni.BoolFromStr, so the stored form and the result for a missing key are whatever
            ' those helpers define.
            Me.InisNotarnet.ConfLocal.WriteEntry("NIU", "IgnorarActualizacionServidor", ClsIni.StrFromBool(value))
        End Set
        Get
            Return ClsIni.BoolFromStr(Me.InisNotarnet.ConfLocal.ReadEntry("NIU", "IgnorarActualizacionServidor", ""))
        End Get
    End Property

    Public Overloads Property IntentoActualizar_FechaHora() As String
        Set(ByVal value As String)
            ' The setter ignores the value passed in and records the current local date and time,
            ' formatted by CStr under the current culture, so any assignment stamps the moment of
            ' the attempt.
            Me.InisNotarnet.ConfLocal.WriteEntry("NIU", "FechaHoraIntento", CStr(Now))
        End Set
        Get
            Return Me.InisNotarnet.ConfLocal.ReadEntry("NIU", "FechaHoraIntento", "")
        End Get
    End Property

    Public Overloads Property IntentoActualizar_Version() As String
        Set(ByVal value As String)
            Me.InisNotarnet.ConfLocal.WriteEntry("NIU", "VersionIntento", value)
        End Set
        Get
            Return Me.InisNotarnet.ConfLocal.ReadEntry("NIU", "VersionIntento", "")
        End Get
    End Property

    ''' <summary>
    ''' Carpetas del indice único
    ''' </summary>
    Public ReadOnly Property Carpetas() As ClsCarpetasIndiceUnico
        Get
            Return _CarpetasIndiceUnico
        End Get
    End Property

    ''' <summary>
    ''' Carpeta de instalación programa indice único
    ''' </summary>
    Public ReadOnly Property PathUtlRegistroNIU() As String
        Get
            ' Path.Combine appends RegistroNIU to the installation folder; if that folder is an
            ' empty string, the result is the bare relative name RegistroNIU.
            Return IO.Path.Combine(Carpetas.Instalacion, "RegistroNIU")
        End Get
    End Property

End Class
