Option Strict On
Option Explicit On


<ComClass(ClsContadoresImpresion.ClassId, ClsContadoresImpresion.InterfaceId, ClsContadoresImpresion.EventsId)> _
Public Class ClsContadoresImpresion
    Implements IWelveMex.ClsContadoresImpresion

#Region "Compatibilidad VB6"
    Public Const ClassId As String = "32D2E2A8-09C4-4B90-A033-68E8DE05F8C7"
    Public Const EventsId As String = "78D7BB8A-E276-4CD1-8AAD-B18B04D9E40F"
    Public Const InterfaceId As String = "935DF468-E806-4B29-A025-0E475B79ABDB"
#End Region

#Region "Declaraciones"
    '
    ' Publicador del que heredamos
    ' (No puede ser pizá un atributo público que devuelva el objeto publicador, ya que fué publicado como clase Friend)
    Private _Parent As ClsEnlaceNotarnet
#End Region

#Region "Procedimientos internos"

    ''' <summary>Inicializador de la clase. Inicializa la referencia al objeto ClsEnlaceLorvivex publicador</summary>
    ''' <param name="parent">Publicador de la clase</param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        ' Set the publisher reference
        _Parent = parent
    End Sub

    ''' <summary>Hace que el acceso a la libreria de INIS sea mas corto en el código</summary>
    ''' <remarks></remarks>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property
#End Region

#Region "Contadores"
    ''' <summary>
    ''' Each counter is its own INI section, named by strNombreContador, with the keys SERIE and
    ''' FOLIO. Values are kept as text with no numeric check or increment, and a missing entry reads
    ''' as empty.
    ''' </summary>
    Public Property Serie(ByVal strNombreContador As String) As String Implements IWelveMex.ClsContadoresImpresion.Serie
        Get
            Return InisNotarnet.Contadores.ReadEntry(strNombreContador, "SERIE", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Contadores.WriteEntry(strNombreContador, "SERIE", value)
        End Set
    End Property

    ''' <summary>
    ''' Setting Folio leaves Serie untouched. A caller that advances both must write each one.
    ''' </summary>
    Public Property Folio(ByVal strNombreContador As String) As String Implements IWelveMex.ClsContadoresImpresion.Folio
        Get
            Return InisNotarnet.Contadores.ReadEntry(strNombreContador, "FOLIO", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Contadores.WriteEntry(strNombreContador, "FOLIO", value)
        End Set
    End Property
#End Region

End Class
