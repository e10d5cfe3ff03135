''' <summary>
''' Lists the fixed directories by explicit integer codes; the numbers are not sequential, so each
''' member keeps its own value regardless of its position.
''' </summary>
Public Enum AdmDirDirectoriosFijos

    Protocolos = 0
    CopiasAutorizasdas = 1 '20191119 añadido para segundas copias de archivo
    Modelos = 16
    Ayuda = 2
    Fax = 10
    FaxPeticiones = 11
    FaxRemisiones = 12
    Trabajo = 13
    DocumentosPreparacion = 14
    DocumentosComun = 15
    Bancos = 17
    Procuradores = 18
    Apoderados = 19
    Sociedades = 20
    Estatutos = 21
    ''' <summary>
    ''' Parrafos and its sub-folders use the consecutive block 35 to 46.
    ''' </summary>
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

End Enum
