Imports System.Runtime.InteropServices
''' <summary>
''' Interface para organizar la tabla de Otros valores de configuración de Escrituras.
'''</summary>
<Guid("F99344F5-84A1-4371-ADEF-2BDB11DDAE25")> _
Public Interface IOVC

    Property FechaOvcNotarnet() As String
    ''' <summary>
    ''' RevisadaHoy is paired with AsignarRevisionHoy, which records the revision for today.
    ''' </summary>
    Function RevisadaHoy() As Boolean
    Sub AsignarRevisionHoy()
    ReadOnly Property CarpetaOVC() As String
    ReadOnly Property PathInstalador() As String
    ''' <summary>
    ''' These functions return a Boolean. The version or error text is handed back through the ByRef
    ''' argument.
    ''' </summary>
    Function ObtenerVersionInstalada(ByRef strVersionInstalada As String) As Boolean
    Function ObtenerVersionServidor(ByRef strVersionServidor As String) As Boolean
    Function InstalarActualizar(ByRef strMensajeError As String) As Boolean
    Function DescargarActualizacion(ByRef strMensajeError As String) As Boolean
End Interface
