<System.Runtime.InteropServices.Guid("80C854B8-95B4-436E-A04E-FACFB7F11C74")> _
Public Interface ClsOVC


    Property FechaOvcNotarnet() As String

    ''' <summary>
    ''' Indica si ya se verificó hoy si existían actualizaciones
    ''' </summary>
    Function RevisadaHoy() As Boolean

    ''' <summary>
    ''' Indica que hoy ya se ha verificado si existe actualización de la OVC
    ''' </summary>
    Sub AsignarRevisionHoy()


    ''' <summary>
    ''' Read-only paths, so clients can't redirect the folder or installer through this interface.
    ''' </summary>
    ReadOnly Property CarpetaOVC() As String
    ReadOnly Property PathInstalador() As String

    ''' <summary>
    ''' ByRef lets these functions write the version or error text into the caller's variable while
    ''' returning a Boolean.
    ''' </summary>
    Function ObtenerVersionInstalada(ByRef strVersionInstalada As String) As Boolean
    Function ObtenerVersionServidor(ByRef strVersionServidor As String) As Boolean
    Function InstalarActualizar(ByRef strMensajeError As String) As Boolean
    Function DescargarActualizacion(ByRef strMensajeError As String) As Boolean

End Interface
