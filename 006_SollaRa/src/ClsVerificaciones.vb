' Stores and returns several recorded dates as plain strings without parsing them. Most are kept
' in the ConfGeneral ini and the backup date in the ConfLocal ini. Each access goes back to the
' parent for the ini set, so a change of configuration root is picked up without recreating this
' object. The ActiveX registration date is not kept here but forwarded to the parent's ActiveX
' helper.
Option Strict On

Imports System.Runtime.InteropServices
Imports ISollaRa

<ComClass("8B0DBAB4-E4FF-4236-B9FD-6A2D0183B9D2", "9E77EC9B-D214-4F81-9B69-87EFE188614A", "151FB785-278E-40CB-885C-BB021647B344")>
Public Class ClsVerificaciones
    Implements ISollaRa.ClsVerificaciones

    Private _parent As ClsEnlaceLorvivex = Nothing

    ''' <summary>
    ''' Friend, so only code in this assembly can create it, passing the owning ClsEnlaceLorvivex.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceLorvivex)
        _parent = parent
    End Sub

    <ComVisible(False)>
    Friend ReadOnly Property InisLorvivex() As ClsInisNotarnet
        Get
            Return _parent.InisLorvivex
        End Get
    End Property

    Public Property FechaRevisarAutonumericos As String _
        Implements ISollaRa.ClsVerificaciones.FechaRevisarAutonumericos
        Get
            Return InisLorvivex.ConfGeneral.ReadEntry("Revisar-Autonumericos", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.ConfGeneral.WriteEntry("Revisar-Autonumericos", "Fecha", value)
        End Set
    End Property

    Public Property FechaRevisarClavesIndices As String _
        Implements ISollaRa.ClsVerificaciones.FechaRevisarClavesIndices
        Get
            Return InisLorvivex.ConfGeneral.ReadEntry("Revisar-claves-indices", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.ConfGeneral.WriteEntry("Revisar-claves-indices", "Fecha", value)
        End Set
    End Property

    ''' <summary>
    ''' Exposed through the interface as FechaOvcNotarnet, so interface and COM callers use that
    ''' name while the ini section is "OVC-Lorvivex".
    ''' </summary>
    Public Property FechaOvcLorvivex As String _
        Implements ISollaRa.ClsVerificaciones.FechaOvcNotarnet
        Get
            Return InisLorvivex.ConfGeneral.ReadEntry("OVC-Lorvivex", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.ConfGeneral.WriteEntry("OVC-Lorvivex", "Fecha", value)
        End Set
    End Property

    Public Property FechaCopiaSeguridadInis As String _
        Implements ISollaRa.ClsVerificaciones.FechaCopiaSeguridadInis
        Get
            ' Uses ConfLocal, unlike the three dates above, which share ConfGeneral; each of them
            ' reads as an empty string when absent.
            Return InisLorvivex.ConfLocal.ReadEntry("Copia-Seguridad-Inis", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.ConfLocal.WriteEntry("Copia-Seguridad-Inis", "Fecha", value)
        End Set
    End Property

    Public Property FechaRegistroActiveX As String _
        Implements ISollaRa.ClsVerificaciones.FechaRegistroActiveX
        Get
            ' Read through the parent's ActiveX property on each call, so it follows the helper
            ' rebuilt by the latest root change.
            Return _parent.ActiveX.FechaRegistroActiveX
        End Get
        Set(ByVal value As String)
            _parent.ActiveX.FechaRegistroActiveX = value
        End Set
    End Property

End Class
