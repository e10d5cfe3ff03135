' Stores two message texts, AlProtocolo and AlaCopia, under the Mensajes section of the local
' configuration obtained from the parent link, and reads an empty string when a key is absent.
Imports System.Runtime.InteropServices
Imports ISollaRa

<ComClass("D6886248-3BDD-415C-B33A-E60F6529EE59", "1DA88BDF-8DAB-4A29-AAA4-0A62B65F1E29", "56FCD9A0-B200-4552-9CB2-62B4831F05C5")> _
Public Class ClsMensajes
    Implements ISollaRa.ClsMensajes
    Private _parent As ClsEnlaceLorvivex = Nothing

    Friend Sub New(ByVal parent As ClsEnlaceLorvivex)
        _parent = parent
    End Sub
    <ComVisible(False)> _
    Friend ReadOnly Property InisLorvivex() As ClsInisNotarnet
        Get
            Return _parent.InisLorvivex
        End Get
    End Property

    Public Property AlProtocolo() As String Implements ISollaRa.ClsMensajes.AlProtocolo
        Get
            ' ConfLocal is used without a Nothing check, so it must be loaded before either
            ' property is read or written.
            Return InisLorvivex.ConfLocal.ReadEntry("Mensajes", "AlProtocolo", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.ConfLocal.WriteEntry("Mensajes", "AlProtocolo", Value)
        End Set
    End Property

    Public Property AlaCopia() As String Implements ISollaRa.ClsMensajes.AlaCopia
        Get
            Return InisLorvivex.ConfLocal.ReadEntry("Mensajes", "AlaCopia", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.ConfLocal.WriteEntry("Mensajes", "AlaCopia", Value)
        End Set
    End Property
End Class
