' Exposes the dates of several checks as plain strings, each stored under key Fecha in its own
' section of one of the parent's configuration files. Three of them live in ConfGeneral and
' FechaCopiaSeguridadInis lives in ConfLocal. FechaRegistroActiveX is forwarded to the parent's
' ActiveX object instead of a file. Nothing is parsed or validated, so the text format is whatever
' callers write.
Imports System.Runtime.InteropServices

<ComClass(ClsVerificaciones.ClassId, ClsVerificaciones.InterfaceId, ClsVerificaciones.EventsId)> _
Public Class ClsVerificaciones

    Public Const ClassId As String = "7DBE092C-2B81-4340-A250-30C1792BC06C"
    Public Const InterfaceId As String = "7ECC8E0D-CBA7-4EC6-BD71-18BA1EB582FD"
    Public Const EventsId As String = "B37982AE-D4FC-4477-B2BD-D683D1585115"

    Private _parent As EnlaceNotarnet = Nothing

    Friend Sub New(parent As EnlaceNotarnet)
        MyBase.New()
        _parent = parent
    End Sub

    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            ' Looked up through the parent on every access, so after the parent's configuration
            ' root is replaced these properties use the new files.
            Return _parent.InisNotarnet
        End Get
    End Property

    Public Property FechaRevisarAutonumericos() As String
        Get
            Return Me.InisNotarnet.ConfGeneral.ReadEntry("Revisar-Autonumericos", "Fecha", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.ConfGeneral.WriteEntry("Revisar-Autonumericos", "Fecha", value)
        End Set
    End Property

    Public Property FechaRevisarClavesIndices() As String
        Get
            Return Me.InisNotarnet.ConfGeneral.ReadEntry("Revisar-claves-indices", "Fecha", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.ConfGeneral.WriteEntry("Revisar-claves-indices", "Fecha", value)
        End Set
    End Property

    Public Property FechaOvcNotarnet() As String
        Get
            Return Me.InisNotarnet.ConfGeneral.ReadEntry("OVC-Notarnet", "Fecha", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.ConfGeneral.WriteEntry("OVC-Notarnet", "Fecha", value)
        End Set
    End Property

    ''' <summary>
    ''' Kept in ConfLocal, unlike the three dates above, which share ConfGeneral.
    ''' </summary>
    Public Property FechaCopiaSeguridadInis() As String
        Get
            Return Me.InisNotarnet.ConfLocal.ReadEntry("Copia-Seguridad-Inis", "Fecha", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.ConfLocal.WriteEntry("Copia-Seguridad-Inis", "Fecha", value)
        End Set
    End Property

    Public Property FechaRegistroActiveX() As String
        Get
            ' No ini access here; the parent's constructor always creates ActiveX before this
            ' object can be reached.
            Return _parent.ActiveX.FechaRegistroActiveX
        End Get
        Set(ByVal value As String)
            _parent.ActiveX.FechaRegistroActiveX = value
        End Set
    End Property

End Class
