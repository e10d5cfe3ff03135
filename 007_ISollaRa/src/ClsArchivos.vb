''' <summary>
''' Declares, under a fixed COM Guid, file paths exposed as strings, most read-only and a few
''' settable. It also declares three functions, each taking a file name string and returning a
''' string built from it. Implementers have to supply every member, and COM clients bind to the
''' members under this Guid.
''' </summary>
<System.Runtime.InteropServices.Guid("B0CDD2A6-8CA5-4BB4-8FDE-E572C57EB495")> _
Public Interface ClsArchivos

    ReadOnly Property Estacion() As String
    ReadOnly Property NotarioMdb() As String
    ReadOnly Property ContabilidadMdb() As String
    ReadOnly Property NotarnetConfigMdb() As String
    ReadOnly Property BuzonMdb() As String
    ReadOnly Property ExpedientesMdb() As String
    ReadOnly Property CvMdb() As String
    ReadOnly Property BasesDatosNotarnetMdb() As String
    Property RutaWinWordIni() As String
    Property BdControlIntervenciones() As String
    ReadOnly Property Mdw() As String
    Property NiuXmlOutPut() As String
    Property NiuXsd() As String
    Function ConstruirNombrePeticion(ByVal strNombreArchivo As String) As String
    Function ConstruirNombreRemision(ByVal strNombreArchivo As String) As String
    Function ConstruirNombreDocPrep(ByVal strNombreArchivo As String) As String

End Interface
