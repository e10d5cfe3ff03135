''' <summary>
''' Wraps a PelleVan.ClsOVC for COM clients, forwarding each method and property to the instance
''' given to the constructor. The Boolean-returning methods report their outcome only through the
''' value and ByRef strings the inner object provides. The wrapper adds no retries, ordering or
''' checks between them. Any sequence among DescargarActualizacion, InstalarActualizar and the
''' version queries is left to the caller and the inner object.
''' </summary>
<ComClass("78db2306-0378-480e-8ebb-c06740627ad2", "9e609443-60dd-4fb5-8952-25d88e4a0401", "7a8825a9-86bc-43e3-95a4-f46cb1dc6978")>
Public Class OVC

    Public Const ClassId As String = "78db2306-0378-480e-8ebb-c06740627ad2"
    Public Const InterfaceId As String = "9e609443-60dd-4fb5-8952-25d88e4a0401"
    Public Const EventsId As String = "7a8825a9-86bc-43e3-95a4-f46cb1dc6978"

    Private _obj As PelleVan.ClsOVC

    Public Sub New(ByVal obj As PelleVan.ClsOVC)
        _obj = obj
    End Sub

    ''' <summary>
    ''' AsignarRevisionHoy and RevisadaHoy both go to the same inner instance, and the wrapper
    ''' stores neither date nor flag itself.
    ''' </summary>
    Public Sub AsignarRevisionHoy()
        _obj.AsignarRevisionHoy()
    End Sub

    Public ReadOnly Property CarpetaOVC() As String
        Get
            Return _obj.CarpetaOVC
        End Get
    End Property

    Public Function DescargarActualizacion(ByRef strMensajeError As String) As Boolean
        Return _obj.DescargarActualizacion(strMensajeError)
    End Function

    ''' <summary>
    '''  Propiedad que devuelve el parámetro de la sección OVC.
    ''' </summary>
    Public Property FechaOvcNotarnet() As String
        Get
            Return _obj.FechaOvcNotarnet
        End Get
        Set(ByVal value As String)
            _obj.FechaOvcNotarnet = value
        End Set
    End Property

    Public Function InstalarActualizar(ByRef strMensajeError As String) As Boolean
        Return _obj.InstalarActualizar(strMensajeError)
    End Function

    ''' <summary>
    ''' The version string is handed to the inner call, and the wrapper returns its Boolean without
    ''' inspecting the string.
    ''' </summary>
    Public Function ObtenerVersionInstalada(ByRef strVersionInstalada As String) As Boolean
        Return _obj.ObtenerVersionInstalada(strVersionInstalada)
    End Function

    Public Function ObtenerVersionServidor(ByRef strVersionServidor As String) As Boolean
        Return _obj.ObtenerVersionServidor(strVersionServidor)
    End Function

    Public ReadOnly Property PathInstalador() As String
        Get
            Return _obj.PathInstalador
        End Get
    End Property

    Public Function RevisadaHoy() As Boolean
        Return _obj.RevisadaHoy()
    End Function
End Class
