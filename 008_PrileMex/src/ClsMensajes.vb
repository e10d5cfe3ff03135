' Exposes two message texts to COM, kept in the Mensajes section of the parent's local
' configuration. Each property reads or writes through ClsIni on every access, so nothing is
' cached in this class.
Imports IPrileMex
<Microsoft.VisualBasic.ComClass("348BEEBA-3999-4BAF-8861-8D70670DA072", "6C7B98F4-12E1-4550-A33B-7387ACE1B0A8", "ADC256F7-38F5-4389-8670-798A7CA81D3C")> _
Public Class ClsMensajes
    Implements IMensajes


#Region "Inicializaciones"
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property


    Private _parent As ClsEnlaceNotarnet = Nothing

    ''' <summary>
    ''' Every property reaches the configuration through this parent, so it must be set before any
    ''' property is used.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub
#End Region


    Property AlProtocolo() As String Implements IPrileMex.IMensajes.AlProtocolo
        Get
            ' A missing key comes back as an empty string.
            Return InisNotarnet.ConfLocal.ReadEntry("Mensajes", "AlProtocolo", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfLocal.WriteEntry("Mensajes", "AlProtocolo", value)
        End Set
    End Property
    Property AlaCopia() As String Implements IPrileMex.IMensajes.AlaCopia
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("Mensajes", "AlaCopia", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfLocal.WriteEntry("Mensajes", "AlaCopia", value)
        End Set
    End Property

End Class
