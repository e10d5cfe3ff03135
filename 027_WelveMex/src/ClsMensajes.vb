' Reads and writes the texts for AlProtocolo and AlaCopia in the Mensajes section of the local
' configuration ini, with "" for a missing entry.
Imports System.Runtime.InteropServices
Imports IWelveMex

<ComClass()> _
Public Class ClsMensajes
    Implements IWelveMex.ClsMensajes
    Private _parent As ClsEnlaceNotarnet = Nothing

    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' This class uses ConfLocal, not the shared ConfGeneral, so these texts are per machine.
    ''' </summary>
    Public Property AlProtocolo() As String Implements IWelveMex.ClsMensajes.AlProtocolo
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("Mensajes", "AlProtocolo", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.ConfLocal.WriteEntry("Mensajes", "AlProtocolo", Value)
        End Set
    End Property

    Public Property AlaCopia() As String Implements IWelveMex.ClsMensajes.AlaCopia
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("Mensajes", "AlaCopia", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.ConfLocal.WriteEntry("Mensajes", "AlaCopia", Value)
        End Set
    End Property
End Class
