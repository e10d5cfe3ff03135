''' <summary>
''' Declares, under a fixed COM Guid, the folder contract. It has sub-objects for grouped folder
''' sets, many string folder paths (some read-only, some settable), a folder addressed by name, and
''' operations to check the folders, open a configuration and assign the server root. The two checks
''' differ in shape: VerificarCarpetasNoIU hands its findings back through three ByRef string
''' arrays, while VerificarCarpetas takes nothing and returns only a Boolean.
''' </summary>
<System.Runtime.InteropServices.Guid("9F1EA53B-9EE7-4634-B868-9701CB5773F7")> _
Public Interface ClsCarpetas

    ReadOnly Property DocUni() As ClsCarpetasDocUni
    ReadOnly Property Parrafos() As ClsCarpetasParrafos
    ReadOnly Property Modelos() As ClsCarpetasModelos
    ReadOnly Property AdministradorDirectorios() As ClsAdministradorDirectorios
    ReadOnly Property Instalar() As ClsCarpetasInstalar
    ReadOnly Property RaizServidor() As String
    Property Datos() As String
    Property Fax() As String
    ReadOnly Property Peticiones() As String
    ReadOnly Property Remisiones() As String
    Property Protocolos() As String
    ReadOnly Property Windows() As String
    Property Gestion() As String
    Property DocumentosPreparacion() As String
    Property Procuradores() As String
    Property Bancos() As String
    Property Sociedades() As String
    Property Apoderados() As String
    Property DocumentosComun() As String
    Property Trabajo() As String
    Property InisWeb() As String
    Property Estatutos() As String
    Property CopiasAutorizadas() As String
    Property Ayuda() As String
    ReadOnly Property M600() As String
    ReadOnly Property ComunicacionesBlanqueo() As String
    ReadOnly Property RaizCopiaSeguridad() As String
    ReadOnly Property ArchivosAdicionales() As String
    ReadOnly Property Log() As String
    Property Textos() As String
    ReadOnly Property OVC() As String
    ReadOnly Property CopiaSeguridad() As String
    ReadOnly Property Seguridad() As String
    Property TextosInicioWord() As String
    ''' <summary>
    ''' Indexed by a name string, so a caller can read or write any folder chosen at run time
    ''' instead of a fixed member.
    ''' </summary>
    Property Carpeta(ByVal strNombre As String) As String
    ''' <summary>
    ''' The three arrays are ByRef outputs; the caller passes variables and reads back the error,
    ''' warning and ignored groups after the call.
    ''' </summary>
    Function VerificarCarpetasNoIU(ByRef resultError As String(), ByRef resultAviso As String(), ByRef resultIgnorar As String()) As Boolean
    Function VerificarCarpetas() As Boolean
    Sub AbrirConfDirectorios()
    Function AsignarRutaRaizServidor(ByVal strPathRaizServidor As String) As Boolean

End Interface
