' Reads and writes the series and folio of a named print counter for COM clients, storing both as
' strings in the Contadores object of the parent's InisNotarnet. The counter name is used as a
' section, with SERIE and FOLIO as its keys.
Imports System.Runtime.InteropServices


<ComClass(ClsContadoresImpresion.ClassId, ClsContadoresImpresion.InterfaceId, ClsContadoresImpresion.EventsId)> _
Public Class ClsContadoresImpresion
    Public Const ClassId As String = "3f92dca4-3f78-467d-bb40-ab444d30fd44"
    Public Const InterfaceId As String = "1e17d3e6-c134-453d-b964-525ed9053e79"
    Public Const EventsId As String = "4baa2a95-05ac-45f2-b80a-6a4447f9d248"

    Private _Parent As EnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _Parent = parent

    End Sub
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' This is a parameterized property: Serie("X") reads or writes the SERIE key of section X,
    ''' with the counter name passed through unchanged as the section name.
    ''' </summary>
    Public Property Serie(ByVal strNombreContador As String) As String
        Get
            Return InisNotarnet.Contadores.ReadEntry(strNombreContador, "SERIE", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Contadores.WriteEntry(strNombreContador, "SERIE", value)
        End Set
    End Property

    Public Property Folio(ByVal strNombreContador As String) As String
        Get
            Return InisNotarnet.Contadores.ReadEntry(strNombreContador, "FOLIO", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Contadores.WriteEntry(strNombreContador, "FOLIO", value)
        End Set
    End Property

End Class
