' Reads and writes print counters kept in the Contadores settings reached through the parent, with
' one section per counter name holding a SERIE entry and a FOLIO entry. Both are parameterized
' properties, so a caller writes Serie("Facturas") = "A". Values pass through as strings with no
' caching or validation, and advancing a folio is left to the caller.
Imports System.Runtime.InteropServices

<Guid("4A45A6B4-9024-4706-A517-F3CE30A3E7BA"), _
ComClass("4A45A6B4-9024-4706-A517-F3CE30A3E7BA", "A94681C7-0D17-4627-AE4C-B5594FC6A5EF", _
 "11D6401A-170F-4189-AA4D-4374DD94AD1A")> _
Public Class ClsContadoresImpresion

    Public Const ClassId As String = "4A45A6B4-9024-4706-A517-F3CE30A3E7BA"
    Public Const InterfaceId As String = "A94681C7-0D17-4627-AE4C-B5594FC6A5EF"
    Public Const EventsId As String = "11D6401A-170F-4189-AA4D-4374DD94AD1A"

    Dim _Parent As EnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        MyBase.New()
        _Parent = parent
    End Sub

    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' The argument names the settings section, so Serie("Facturas") reads key SERIE under section
    ''' Facturas.
    ''' </summary>
    Public Property Serie(ByVal strNombreContador As String) As String
        Get
            Return InisNotarnet.Contadores.ReadEntry(strNombreContador, "SERIE", "")

        End Get
        Set(ByVal Value As String)
            InisNotarnet.Contadores.WriteEntry(strNombreContador, "SERIE", Value)

        End Set

    End Property

    ''' <summary>
    ''' The folio is stored and returned as text, so callers must convert it before doing any
    ''' arithmetic.
    ''' </summary>
    Public Property Folio(ByVal strNombreContador As String) As String
        Get
            Return InisNotarnet.Contadores.ReadEntry(strNombreContador, "FOLIO", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Contadores.WriteEntry(strNombreContador, "FOLIO", Value)
        End Set
    End Property
End Class
