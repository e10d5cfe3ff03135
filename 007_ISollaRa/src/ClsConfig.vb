' Declares three COM-visible enumerations, each pinned to a fixed GUID: a three-state setting, a
' document kind, and the numbered fixed folders.
Imports System.Runtime.InteropServices

<Guid("E403A0AF-26B9-463D-A5A3-7DBF97A71E73")> _
Public Enum EnumActLey10_2010 As Integer
    Si = 1
    ''' <summary>
    ''' No is 0, so a field of this type left unassigned reads as No.
    ''' </summary>
    No = 0
    Personalizado = 2
End Enum

<Guid("73562EC1-48DF-4593-A08B-74CF9887DB12")> _
Public Enum TipoDocImpExp
    ''' <summary>
    ''' None is 0, the value a new variable of this type holds until it is assigned.
    ''' </summary>
    None = 0
    Escritura = 1
    Expediente = 2
    Poliza = 3
End Enum

''' <summary>
''' The fixed folders of the folder administrator ([AdministradorDirectorios] in Notaruta.ini), by
''' the numbers the other generations give them.
''' </summary>
<Guid("AFF0E119-0D3C-41AF-A42C-ACD160EFE482")> _
Public Enum AdmDirDirectoriosFijos As Integer
    Protocolos = 0
    CopiasAutorizadas = 1
    Ayuda = 2
    ''' <summary>
    ''' Numbering jumps from 2 to 10 here and from 21 to 35 further down.
    ''' </summary>
    Fax = 10
    Peticiones = 11
    Remisiones = 12
    Trabajo = 13
    DocumentosPreparacion = 14
    DocumentosComun = 15
    Modelos = 16
    Bancos = 17
    Procuradores = 18
    Apoderados = 19
    Sociedades = 20
    Estatutos = 21
    Parrafos_Historico = 35
    Parrafos_Advertencias = 36
    Parrafos_Campos = 37
    Parrafos_Compraventas = 38
    Parrafos_Fincas = 39
    Parrafos_Fiscalidad = 40
    Parrafos_Inmuebles = 41
    Parrafos_Respuestas = 42
    Parrafos_Partes = 43
    Parrafos_Sociedades = 44
    Parrafos_Titularidad = 45
    Parrafos_EncabezamientosyCierres = 46
End Enum
