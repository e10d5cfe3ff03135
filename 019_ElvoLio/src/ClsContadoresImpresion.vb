' Exposes a SERIE and a FOLIO value for each named counter, stored in the parent's Contadores
' settings. The counter name is the section and SERIE or FOLIO is the key. Values pass through as
' strings, with no parsing or incrementing here.
Imports System.Runtime.InteropServices

<ComClass(ClsContadoresImpresion.ClassId, ClsContadoresImpresion.InterfaceId, ClsContadoresImpresion.EventsId)> _
Public Class ClsContadoresImpresion

    Public Const ClassId As String = "be3f0899-34d4-46da-852e-bee69e92d475"
    Public Const InterfaceId As String = "26f52bd6-fc80-447e-b32f-3c5232cbb6f6"
    Public Const EventsId As String = "66279fd1-1d9e-4bae-9630-546507ac7ba5"

    Private _Parent As EnlaceNotarnet = Nothing

    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _Parent = parent
    End Sub

    <ComVisible(False)> Friend ReadOnly Property InisNotarnet As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' The index picks the section; for example, Serie("A") reads key SERIE under section "A", and
    ''' setting Folio("A") writes key FOLIO in that same section.
    ''' </summary>
    Public Property Serie(strNombreContador As String) As String
        Get
            Return Me.InisNotarnet.Contadores.ReadEntry(strNombreContador, "SERIE", "")
        End Get
        Set(ByVal strValue As String)
            Me.InisNotarnet.Contadores.WriteEntry(strNombreContador, "SERIE", strValue)
        End Set
    End Property

    Public Property Folio(strNombreContador As String) As String
        Get
            Return Me.InisNotarnet.Contadores.ReadEntry(strNombreContador, "FOLIO", "")
        End Get
        Set(ByVal strValue As String)
            ' Stores whatever string is given. Any numeric meaning or ordering of folios is up to
            ' the caller.
            Me.InisNotarnet.Contadores.WriteEntry(strNombreContador, "FOLIO", strValue)
        End Set
    End Property

End Class
