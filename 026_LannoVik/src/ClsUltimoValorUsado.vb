' Reads and writes two format lists as text in the parent's ConfLocal file, under the sections
' CalculadoraFechas and PedirFecha with key ListaFormato. Every access goes straight to the file,
' so nothing is cached here.
Imports System.Runtime.InteropServices

<ComClass(ClsUltimoValorUsado.ClassId, ClsUltimoValorUsado.InterfaceId, ClsUltimoValorUsado.EventsId)> _
Public Class ClsUltimoValorUsado

    Public Const ClassId As String = "54790EAA-C7C4-4315-92D9-1016F8676B5E"
    Public Const InterfaceId As String = "33F9A95A-9502-4B75-B4BF-927FAAEBDBD4"
    Public Const EventsId As String = "57B04D6C-897C-45E3-B644-BBE6B45F8928"

    Private _parent As EnlaceNotarnet = Nothing

    Friend Sub New(parent As EnlaceNotarnet)
        MyBase.New()
        _parent = parent
    End Sub

    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            ' Resolved through the parent on every call rather than stored, so a later change of
            ' the parent's configuration root is picked up on the next access.
            Return _parent.InisNotarnet
        End Get
    End Property

    Public Property CalculadoraFechas_ListaFormato() As String
        Get
            Return Me.InisNotarnet.ConfLocal.ReadEntry("CalculadoraFechas", "ListaFormato", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.ConfLocal.WriteEntry("CalculadoraFechas", "ListaFormato", value)
        End Set
    End Property

    Public Property PedirFecha_ListaFormato() As String
        Get
            Return Me.InisNotarnet.ConfLocal.ReadEntry("PedirFecha", "ListaFormato", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.ConfLocal.WriteEntry("PedirFecha", "ListaFormato", value)
        End Set
    End Property

  End Class
