Imports System.Runtime.InteropServices
''' <summary>
''' Interface para organizar la tabla que son fechas de las cosas que verifica Notarnet.
'''</summary>
<Guid("2BDF57D7-5A21-4A03-8D8E-53045B8F0ED6")> _
Public Interface IVerificaciones
    ''' <summary>
    ''' Every date here is typed as String, so this interface leaves the format to whoever writes
    ''' and reads the value.
    ''' </summary>
    Property FechaRevisarAutonumericos() As String
    Property FechaRevisarClavesIndices() As String
    ''' <summary>
    ''' IOVC declares a FechaOvcNotarnet member of the same name.
    ''' </summary>
    Property FechaOvcNotarnet() As String
    Property FechaCopiaSeguridadInis() As String
    Property FechaRegistroActiveX() As String
    Property FechaUrlCodigosPostales() As String

End Interface
