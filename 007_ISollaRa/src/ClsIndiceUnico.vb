''' <summary>
''' Declares a COM-visible interface holding update dates, the time and version of an update
''' attempt, a flag to ignore server updates, a folder set and a read-only path.
''' </summary>
<System.Runtime.InteropServices.Guid("3FD94E28-DDFD-44A3-9355-3F3AC7F5B06C")> _
Public Interface ClsIndiceUnico

    Property FechaActualizarNIU() As String
    Property IgnorarActualizacionServidor() As Boolean

    Property IntentoActualizar_FechaHora() As String
    Property IntentoActualizar_Version() As String

    ReadOnly Property Carpetas() As ClsCarpetasIndiceUnico

    ReadOnly Property PathUtlRegistroNIU() As String

End Interface
