' Exposes two message texts stored under section "Mensajes" of ConfiguracionLocal through the
' parent's INI set. Each get and set goes straight to the file object, and nothing is cached in
' the instance.
Imports System.Runtime.InteropServices
Imports LorvaRa

<ComClass(ClsMensajes.ClassId, ClsMensajes.InterfaceId, ClsMensajes.EventsId)> _
Public Class ClsMensajes

#Region "Fundamentos del componente COM"
    Public Const ClassId As String = "4EFB924A-44D2-4A7B-AD6E-29989C90A775"
    Public Const InterfaceId As String = "FE0D0E82-5F9E-41A4-A762-ED4FC2EB6897"
    Public Const EventsId As String = "69A48B6A-1FB0-4E63-A069-753CE6C98F06"
#End Region

#Region "Constructores de la clase"
    Private _parent As EnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
    End Sub
#End Region

#Region "Propiedades"
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

#End Region

#Region "Propiedades de ConfiguracionLocal.ini"
    ''' <summary>
    ''' Reads key AlProtocolo with an empty-string default. Unlike the ConfGeneral accesses in
    ''' ClsImpExp, there is no check for ConfLocal being Nothing.
    ''' </summary>
    Public Property AlProtocolo() As String
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("Mensajes", "AlProtocolo", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfLocal.WriteEntry("Mensajes", "AlProtocolo", value)
        End Set
    End Property

    ''' <summary>
    ''' Works the same way as AlProtocolo, but on key AlaCopia of the same section.
    ''' </summary>
    Public Property AlaCopia() As String
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("Mensajes", "AlaCopia", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfLocal.WriteEntry("Mensajes", "AlaCopia", value)
        End Set
    End Property
#End Region

#Region "Propiedades de ConfiguracionGeneral.ini"
    ' No se usa ninguna propiedad específica
#End Region

End Class
