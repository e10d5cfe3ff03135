' Declares two COM-visible integer enumerations, each with a fixed GUID. One identifies the fixed
' and flexible folders by number, and the other names the document kinds for import and export,
' with None as zero.
Option Explicit On
Option Strict On

<System.Runtime.InteropServices.Guid("07B164D8-D48F-422d-9629-CDDC5A87B9C1")> _
Public Enum AdmDirDirectoriosFijos As Integer
    Protocolos = 0
    CopiasAutorizasdas = 1
    ''' <summary>
    ''' Members are not in numeric order and some numbers are skipped. Each value is explicit, so
    ''' moving lines changes nothing, but editing a number changes what callers receive.
    ''' </summary>
    Modelos = 16
    Fax = 10
    FaxPeticiones = 11
    FaxRemisiones = 12
    Bancos = 17
    'Directorio ayuda HTML de Notarnet
    Ayuda = 2

    'Antiguos directorios variables (o configurables)
    Procuradores = 18
    Apoderados = 19
    Sociedades = 20
    Estatutos = 21

    Parrafos = 35
    Parrafos_AdvertenciasEspeciales = 36
    Parrafos_Campos = 37
    Parrafos_Compraventa = 38
    Parrafos_Fincas = 39
    Parrafos_Fiscalidad = 40
    Parrafos_Inmuebles = 41
    Parrafos_Respuestas = 42
    Parrafos_Partes = 43
    Parrafos_Sociedades = 44
    Parrafos_Titularidades = 45
    Parrafos_EncabezamientosCierres = 46

    'Directorios FLEXIBLES de Notarnet
    'Con nombre fijo y ubicación variable
    Trabajo = 13
    DocumentosPreparacion = 14
    DocumentosComun = 15

End Enum



<System.Runtime.InteropServices.Guid("8F47C35D-8A23-46d8-AFC0-B875C6A9CCB8")> _
Public Enum TipoDocImpExp As Integer
    None = 0
    Escritura = 1
    Expediente = 2
    Poliza = 3
End Enum
