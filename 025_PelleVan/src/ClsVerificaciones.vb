' Exposes the dates of periodic maintenance checks as string properties, each mapped to a section
' with the key "Fecha" in the Notarnet configuration files. Most of them go to the general
' configuration. The INI backup date lives in the local configuration, and the ActiveX
' registration date is handed to the parent's ActiveX object. Values are stored and returned as
' raw strings with no date parsing here, and an absent entry reads as empty.
Imports System

Public Class ClsVerificaciones

#Region " Variables miembro "

    Dim _parent As ClsEnlaceNotarnet = Nothing

#End Region

#Region " Constructores "

    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        MyBase.New()
        _parent = parent
    End Sub

#End Region

#Region " Propiedades "

    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            ' This is resolved through the parent on every access rather than cached.
            Return _parent.InisNotarnet
        End Get
    End Property

    Public Property FechaRevisarAutonumericos() As String
        Get
            Return Me.InisNotarnet.ConfGeneral.ReadEntry("Revisar-Autonumericos", "Fecha", "")
        End Get
        Set(ByVal Value As String)
            Me.InisNotarnet.ConfGeneral.WriteEntry("Revisar-Autonumericos", "Fecha", Value)
        End Set
    End Property

    Public Property FechaRevisarClavesIndices() As String
        Get
            Return Me.InisNotarnet.ConfGeneral.ReadEntry("Revisar-claves-indices", "Fecha", "")
        End Get
        Set(ByVal Value As String)
            Me.InisNotarnet.ConfGeneral.WriteEntry("Revisar-claves-indices", "Fecha", Value)
        End Set
    End Property

    Public Property FechaOvcNotarnet() As String
        Get
            Return Me.InisNotarnet.ConfGeneral.ReadEntry("OVC-Notarnet", "Fecha", "")
        End Get
        Set(ByVal Value As String)
            Me.InisNotarnet.ConfGeneral.WriteEntry("OVC-Notarnet", "Fecha", Value)
        End Set
    End Property

    Public Property FechaCopiaSeguridadInis() As String
        Get
            ' Unlike the other dates, this one is kept in ConfLocal, so it is separate from the
            ' ConfGeneral entries.
            Return Me.InisNotarnet.ConfLocal.ReadEntry("Copia-Seguridad-Inis", "Fecha", "")
        End Get
        Set(ByVal Value As String)
            Me.InisNotarnet.ConfLocal.WriteEntry("Copia-Seguridad-Inis", "Fecha", Value)
        End Set
    End Property

    Public Property FechaRegistroActiveX() As String
        Get
            ' There is no INI access here; both get and set pass straight to the parent's ActiveX
            ' object.
            Return Me._parent.ActiveX.FechaRegistroActiveX
        End Get
        Set(ByVal Value As String)
            Me._parent.ActiveX.FechaRegistroActiveX = Value
        End Set
    End Property

    Public Property FechaUrlCodigosPostales() As String
        Get
            Return Me.InisNotarnet.ConfGeneral.ReadEntry("comprobacion-url-codigos-postales", "Fecha", "")
        End Get
        Set(ByVal Value As String)
            Me.InisNotarnet.ConfGeneral.WriteEntry("comprobacion-url-codigos-postales", "Fecha", Value)
        End Set
    End Property

#End Region

End Class
