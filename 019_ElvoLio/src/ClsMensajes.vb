' Exposes two message texts, AlProtocolo and AlaCopia, stored under the "Mensajes" section of the
' local configuration INI, which is reached through the parent's InisNotarnet. Each property reads
' and writes the entry of its own name, with no caching or validation.
Imports System.Runtime.InteropServices
<ComClass(ClsMensajes.ClassId, ClsMensajes.InterfaceId, ClsMensajes.EventsId)> _
Public Class ClsMensajes

    Public Const ClassId As String = "fd94e2e2-d595-4269-8d0c-5a30654eca11"
    Public Const InterfaceId As String = "61574ba7-71af-490a-93d5-e1bf8bb33d38"
    Public Const EventsId As String = "f9b53f30-6602-4caa-a2ec-068bc080a0c1"

    Private _parent As EnlaceNotarnet = Nothing

    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
    End Sub

    <ComVisible(False)> Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    Public Property AlProtocolo() As String
        Get
            ' Unlike ClsImpExp, there is no check here for an uninitialised ConfLocal, and no
            ' default value is passed to ReadEntry.
            Return InisNotarnet.ConfLocal.ReadEntry("Mensajes", "AlProtocolo")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.ConfLocal.WriteEntry("Mensajes", "AlProtocolo", Value)
        End Set
    End Property

    Public Property AlaCopia() As String
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("Mensajes", "AlaCopia")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.ConfLocal.WriteEntry("Mensajes", "AlaCopia", Value)
        End Set
    End Property
End Class
