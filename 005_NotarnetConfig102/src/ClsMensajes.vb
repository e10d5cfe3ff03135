Imports System.Runtime.InteropServices

<ComClass(ClsMensajes.ClassId, ClsMensajes.InterfaceId, ClsMensajes.EventsId)>
Public Class ClsMensajes

#Region "Id's COM"
    ' Claves de los GUID de los diversos tipos de interfaz de la clase:
    Public Const ClassId As String = "db65f951-514f-4f37-8f94-5bb54358e488"
    Public Const InterfaceId As String = "e6117b9e-027d-4880-9416-5dffdfdfd2e3"
    Public Const EventsId As String = "b497cf50-ce77-46c3-9ee1-e8b6fb366eed"
#End Region

    Private _parent As EnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
    End Sub
    ''' <summary>
    ''' Every member reads through the parent, so the parent passed to the constructor must be set.
    ''' </summary>
    <ComVisible(False)> Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Both messages are stored in the Mensajes section of the local configuration, under a key
    ''' equal to the property name.
    ''' </summary>
    Public Property AlProtocolo As String
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("Mensajes", "AlProtocolo")
        End Get
        Set(value As String)
            InisNotarnet.ConfLocal.WriteEntry("Mensajes", "AlProtocolo", value)
        End Set
    End Property


    ''' <summary>
    ''' Mensajes que se le ponen al posible cliente al ser transformado o copiado del documento desiado a otro
    ''' </summary>
    Public Property AlaCopia As String
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("Mensajes", "AlaCopia")
        End Get
        Set(value As String)
            InisNotarnet.ConfLocal.WriteEntry("Mensajes", "AlaCopia", value)
        End Set
    End Property


End Class
