' Reads and writes print counters in the Contadores settings store, using the counter name as the
' section and the fixed keys SERIE and FOLIO within it. Values pass through as strings in both
' directions. No numbering or incrementing happens here, so callers must compute the next folio
' themselves.
Imports System.Runtime.InteropServices

<ComClass("74A123FB-17A8-41CB-BFE9-8C7140790466", "9D905847-90E2-4BF5-BA33-F94B48BC1807", "995DE260-B9C4-4674-87A6-F8308B1F4680")> _
Public Class ClsContadoresImpresion
    Implements IPrileMex.IContadoresImpresion

#Region "Declaraciones variables internas"

    Private _Parent As ClsEnlaceNotarnet = Nothing

#End Region

#Region "Inicializacion"

    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _Parent = parent
    End Sub

#End Region


#Region "Propiedades privadas"
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            ' The store is obtained from the owning ClsEnlaceNotarnet on each call rather than
            ' held locally.
            Return _Parent.InisNotarnet
        End Get
    End Property
#End Region

#Region "Miembros de la interfaz"
    Property Serie(ByVal strNombreContador As String) As String Implements IPrileMex.IContadoresImpresion.Serie
        Get
            ' An unknown counter name reads through the empty-string fallback passed to ReadEntry.
            Return InisNotarnet.Contadores.ReadEntry(strNombreContador, "SERIE", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Contadores.WriteEntry(strNombreContador, "SERIE", Value)
        End Set
    End Property

    Property Folio(ByVal strNombreContador As String) As String Implements IPrileMex.IContadoresImpresion.Folio
        Get
            Return InisNotarnet.Contadores.ReadEntry(strNombreContador, "FOLIO", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Contadores.WriteEntry(strNombreContador, "FOLIO", Value)
        End Set
    End Property
#End Region

End Class
