' Persists the last list format chosen in two date-related forms as plain strings in the ConfLocal
' ini, each under its own section with key ListaFormato. The ini set is fetched from the parent on
' every access, so the values follow the parent's current configuration root.
Option Strict On

Imports System.Runtime.InteropServices
Imports ISollaRa

<ComClass("0DADC94E-296F-4684-9DE1-85B2B1D86D64", "CA1B0754-77B6-4D8C-A97C-8A0995F83762", "37789347-A13E-44EC-B11E-94E3CE98D925")>
Public Class ClsUltimoValorUsado
    Implements ISollaRa.ClsUltimoValorUsado

    Private _parent As ClsEnlaceLorvivex = Nothing

    ''' <summary>
    ''' Friend, so instances are created only by code in this assembly that supplies the owning
    ''' ClsEnlaceLorvivex.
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

    Public Property CalculadoraFechas_ListaFormato As String _
        Implements ISollaRa.ClsUltimoValorUsado.CalculadoraFechas_ListaFormato
        Get
            Return InisLorvivex.ConfLocal.ReadEntry(
                "CalculadoraFechas", "ListaFormato", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.ConfLocal.WriteEntry(
                "CalculadoraFechas", "ListaFormato", value)
        End Set
    End Property

    Public Property PedirFecha_ListaFormato As String _
        Implements ISollaRa.ClsUltimoValorUsado.PedirFecha_ListaFormato
        Get
            Return InisLorvivex.ConfLocal.ReadEntry("PedirFecha", "ListaFormato", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.ConfLocal.WriteEntry("PedirFecha", "ListaFormato", value)
        End Set
    End Property

End Class
