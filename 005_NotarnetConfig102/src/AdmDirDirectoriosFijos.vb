' Defines a COM-visible set of fixed directory identifiers whose numbers are assigned explicitly
' and are not in declaration order, so callers must rely on each stated value rather than on
' position.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.Guid("D030C407-0767-416C-9C33-D93905E03440")> _
Public Enum AdmDirDirectoriosFijos
    Protocolos = 0
    CopiasAutorizasdas = 1
    ''' <summary>
    ''' Modelos takes 16 although declared third; the values 3 to 9 and 22 to 34 are not assigned to
    ''' any member.
    ''' </summary>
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
