Imports System.Runtime.InteropServices

''' <summary>
''' Paths of the general files (databases, templates, NIU files), as ClsArchivos implements them.
''' </summary>
<Guid("F5213C61-6BA8-4AEC-86BA-A124FEB5BC27")> _
Public Interface IArchivos
    ''' <summary>
    ''' The first nine paths are read-only through this interface; the four Property members that
    ''' follow can also be set by callers.
    ''' </summary>
    ReadOnly Property Estacion() As String
    ReadOnly Property ExpedientesMdb() As String
    ReadOnly Property NotarioMdb() As String
    ReadOnly Property ContabilidadMdb() As String
    ReadOnly Property NotarnetConfigMdb() As String
    ReadOnly Property BuzonMdb() As String
    ReadOnly Property Mdw() As String
    ReadOnly Property CvMdb() As String
    ReadOnly Property BasesDatosNotarnetMdb() As String
    Property RutaWinWordIni() As String
    Property BdControlIntervenciones() As String
    Property NiuXmlOutPut() As String
    Property NiuXsd() As String
    ''' <summary>
    ''' Each Construir function takes only a file name and returns a String; how that name is
    ''' combined with a folder is left to the implementation.
    ''' </summary>
    Function ConstruirNombrePeticion(ByVal strNombreArchivo As String) As String
    Function ConstruirNombreRemision(ByVal strNombreArchivo As String) As String
    Function ConstruirNombreDocPrep(ByVal strNombreArchivo As String) As String
End Interface
