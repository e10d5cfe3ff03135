' Declares two enumerations, each tagged with a fixed GUID.
Imports System.Runtime.InteropServices

<Guid("02A3BCD2-B15C-47E7-B346-F5E988D9451F")> _
Public Enum TipoDocImpExp
    ''' <summary>
    ''' No explicit values are given, so None is 0 and the others follow as 1, 2 and 3.
    ''' </summary>
    None
    Escritura
    Expediente
    Poliza
End Enum

<Guid("DFA72AC8-648C-45AC-B315-1DFA9113FBF9")> _
Public Enum AdmDirDirectoriosFijos
    ''' <summary>
    ''' Values are explicit and do not follow declaration order, so callers must use the numbers
    ''' shown; Parrafos and its sub-entries take 35 through 46.
    ''' </summary>
    Protocolos = 0
    CopiasAutorizasdas = 1
    Modelos = 16
    Fax = 10
    FaxPeticiones = 11
    FaxRemisiones = 12
    Bancos = 17
    Ayuda = 2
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
    Trabajo = 13
    DocumentosPreparacion = 14
    DocumentosComun = 15

End Enum
