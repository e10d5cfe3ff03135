' Enumerations marked with fixed GUIDs, which the imported Guid attribute supplies, give COM
' clients a stable identity for each enum type. Where a value is not written out, it follows from
' the previous member plus one.
Imports System.Runtime.InteropServices


<Guid("CCEDAC1F-54AC-467B-8B77-44BD6BBCDE98")> _
Public Enum AdmDirDirectoriosFijos

    ''' <summary>
    ''' Protocolos is 0 and CopiasAutorizasdas is 1. The explicit values that follow restart the
    ''' count several times.
    ''' </summary>
    Protocolos
    CopiasAutorizasdas
    'Reservado para Reg_Modelo
    Modelos = 16
    ''' <summary>
    ''' FaxPeticiones and FaxRemisiones continue from here as 11 and 12.
    ''' </summary>
    Fax = 10
    FaxPeticiones
    FaxRemisiones
    Bancos = 17
    Ayuda = 2
    Procuradores = 18
    Apoderados = 19
    Sociedades = 20
    Estatutos = 21
    'carpetas a nivel de documento
    Parrafos = 35
    Parrafos_AdvertenciasEspeciales
    Parrafos_Campos
    Parrafos_Compraventa
    Parrafos_Fincas
    Parrafos_Fiscalidad
    Parrafos_Inmuebles
    Parrafos_Respuestas
    Parrafos_Partes
    Parrafos_Sociedades
    Parrafos_Titularidades
    Parrafos_EncabezamientosCierres
    'Documentos
    Trabajo = 13
    DocumentosPreparacion
    DocumentosComun
    'FORMULARIOS
    'NO HAY PLANTILLAS O DOCUMENTOS POR CARPETAS DENTRO DEL FORMULARIO
End Enum



<Guid("0DF4EAFD-1763-41B9-8FAA-F89C8856CC2F")> _
Public Enum EnumActLey10_2010
    Si = 1
    No = 0
    Personalizado = 2
End Enum


<Guid("2DA0B4ED-28B3-4DEB-825E-29BCE39A6C4A")> _
Public Enum EnumBaseDatos
    Notario
    NotarnetConfig
End Enum


<Guid("E041D083-3B12-4DD0-B09F-E3C39A238D5D")> _
Public Enum TipoDocImpExp
    None
    Escritura
    Expediente
    Poliza
End Enum
