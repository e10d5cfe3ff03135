' Holds the directory-administrator settings kept in the "AdministradorDirectorios" section of the
' Notaruta ini, which it reaches through the parent's InisNotarnet. It hands out one entry object
' per fixed directory id, creating it on first use and caching it. Each entry then reads and
' writes its own keys through this object's InisNotarnet.
Option Explicit On 
Option Strict On

<ComClass(ClsAdministradorDirectorios.ClassId, ClsAdministradorDirectorios.InterfaceId, ClsAdministradorDirectorios.EventsId)> _
Public Class ClsAdministradorDirectorios

#Region "GUID de COM"
    Public Const ClassId As String = "6f45cb4e-27d9-4568-91b4-5a0e3eee3cbf"
    Public Const InterfaceId As String = "d3c725a5-4e0a-49d4-b17c-c747a5dbddfc"
    Public Const EventsId As String = "e8f9b880-6a2f-444c-990c-6940822db579"
#End Region

    Private _Parent As EnlaceNotarnet

    Private _Entradas As New Dictionary(Of Integer, ClsAdministradorDirectorios_Entrada)

    Public Sub New(ByVal parent As EnlaceNotarnet)
        _Parent = parent
    End Sub

    Public ReadOnly Property Entrada(ByVal idx As AdmDirDirectoriosFijos) As ClsAdministradorDirectorios_Entrada
        Get
            ' The entry is built on first request only, so later reads for the same id return the
            ' same cached object.
            If Not _Entradas.ContainsKey(CInt(idx)) Then _Entradas.Add(CInt(idx), New ClsAdministradorDirectorios_Entrada(Me, CInt(idx)))
            Return _Entradas(CInt(idx))
        End Get
    End Property

    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property


    Public Property UsedFlag() As String
        Get
            ' Passes "" as the default for when the ini has no UsedFlag key.
            Return InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "UsedFlag", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "UsedFlag", value)
        End Set
    End Property

End Class
