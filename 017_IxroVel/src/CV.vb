''' <summary>
''' Wraps a PelleVan.ClsCV for COM, forwarding three read-only string properties and one lookup
''' method to the instance passed to the constructor.
''' </summary>
<ComClass("9bca4c69-5996-4f15-87df-3941da5d75c0", "9eca76bc-6a29-4973-a633-11f36209d391", "77860bb7-d65f-44fd-bd2d-a4122909b252")>
Public Class CV

    Public Const ClassId As String = "9bca4c69-5996-4f15-87df-3941da5d75c0"
    Public Const InterfaceId As String = "9eca76bc-6a29-4973-a633-11f36209d391"
    Public Const EventsId As String = "77860bb7-d65f-44fd-bd2d-a4122909b252"

    Private _obj As PelleVan.ClsCV

    Public Sub New(ByVal obj As PelleVan.ClsCV)
        _obj = obj
    End Sub

    Public ReadOnly Property BasesDatosNotarnetMdb() As String
        Get
            Return _obj.BasesDatosNotarnetMdb
        End Get
    End Property

    Public ReadOnly Property DirectorioCv() As String
        Get
            Return _obj.DirectorioCv
        End Get
    End Property

    ''' <summary>
    ''' Both strUrl and strMensajeError go to the inner call unchanged. The Boolean result comes
    ''' from the inner call, and the wrapper sets neither string itself.
    ''' </summary>
    Public Function ObtenerUrlActualizaciones(ByRef strUrl As String, ByRef strMensajeError As String) As Boolean
        Return _obj.ObtenerUrlActualizaciones(strUrl, strMensajeError)
    End Function

    Public ReadOnly Property PathCvMdb() As String
        Get
            Return _obj.PathCvMdb
        End Get
    End Property

End Class
