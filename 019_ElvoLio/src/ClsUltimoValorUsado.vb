' Exposes to COM the last formats used by two date dialogs, each stored as a string in the local
' configuration under its own section with the key ListaFormato. Every read and write goes back
' through the parent link's settings object on each call. Nothing is cached here, so the value
' follows whatever configuration root the parent currently holds.
Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices

''' <summary>
''' The ComClass identifiers are the constants below.
''' </summary>
<ComClass(ElvoLio.ClsUltimoValorUsado.ClassId, _
          ElvoLio.ClsUltimoValorUsado.InterfaceId, _
          ElvoLio.ClsUltimoValorUsado.EventsId)> _
Public Class ClsUltimoValorUsado

    Public Const ClassId As String = "7b846fed-0c7c-436c-9309-ee3e5d56fa37"
    Public Const InterfaceId As String = "e9f16575-d1ce-4d85-a3f6-8e0f16ab1203"
    Public Const EventsId As String = "e0fb2ed9-728f-4400-9caa-a8dc136e12b0"

    Private _parent As EnlaceNotarnet = Nothing

    ''' <summary>
    ''' The constructor is Friend, so COM clients cannot create this class and instances come from
    ''' the parent link. That parent must not be Nothing, or every property access fails.
    ''' </summary>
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

    Public Property CalculadoraFechas_ListaFormato() As String
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("CalculadoraFechas", "ListaFormato", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfLocal.WriteEntry("CalculadoraFechas", "ListaFormato", value)
        End Set
    End Property

    Public Property PedirFecha_ListaFormato() As String
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("PedirFecha", "ListaFormato", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfLocal.WriteEntry("PedirFecha", "ListaFormato", value)
        End Set
    End Property

End Class
