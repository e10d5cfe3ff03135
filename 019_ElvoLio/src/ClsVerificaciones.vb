' Exposes to COM the dates of periodic checks as strings. Three of them are kept in the general
' configuration and the backup date in the local one, each under its own section with the key
' Fecha. The ActiveX registration date is delegated to the parent's ActiveX object. Nothing is
' cached: each access goes back to the parent link, so the values follow its current
' configuration.
Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices

''' <summary>
''' The literals in ComClass must stay equal to the constants below.
''' </summary>
<ComClass("9bf90ea6-4fa0-46df-9225-30ae282f6c11", "2abd61b5-7961-46af-90af-df02d57259fa", "07f2a302-8bde-40aa-ad1f-b83477b8947e")> _
Public Class ClsVerificaciones
    Public Const ClassId As String = "9bf90ea6-4fa0-46df-9225-30ae282f6c11"
    Public Const InterfaceId As String = "2abd61b5-7961-46af-90af-df02d57259fa"
    Public Const EventsId As String = "07f2a302-8bde-40aa-ad1f-b83477b8947e"

    Private _parent As EnlaceNotarnet = Nothing

    Friend Sub New(ByVal parent As EnlaceNotarnet)
        MyBase.New()
        _parent = parent
    End Sub

    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    Public Property FechaRevisarAutonumericos() As String
        Get
            Return InisNotarnet.ConfGeneral.ReadEntry("Revisar-Autonumericos", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Revisar-Autonumericos", "Fecha", value)
        End Set
    End Property

    Public Property FechaRevisarClavesIndices() As String
        Get
            Return InisNotarnet.ConfGeneral.ReadEntry("Revisar-claves-indices", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Revisar-claves-indices", "Fecha", value)
        End Set
    End Property

    Public Property FechaOvcNotarnet() As String
        Get
            Return InisNotarnet.ConfGeneral.ReadEntry("OVC-Notarnet", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfGeneral.WriteEntry("OVC-Notarnet", "Fecha", value)
        End Set
    End Property

    ''' <summary>
    ''' Unlike the three dates above, this one is stored through ConfLocal rather than ConfGeneral,
    ''' so it lives in a different settings store from them.
    ''' </summary>
    Public Property FechaCopiaSeguridadInis() As String
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("Copia-Seguridad-Inis", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfLocal.WriteEntry("Copia-Seguridad-Inis", "Fecha", value)
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes pass straight through to the parent's ActiveX object each time. This
    ''' property keeps no value of its own and depends on the parent having built that object.
    ''' </summary>
    Public Property FechaRegistroActiveX() As String
        Get
            Return _parent.ActiveX.FechaRegistroActiveX
        End Get
        Set(ByVal value As String)
            _parent.ActiveX.FechaRegistroActiveX = value
        End Set
    End Property

End Class
