Imports System.Runtime.InteropServices

''' <summary>
''' One entry n of the folder administrator: DirName n, DirPath n and DirExt n of
''' [AdministradorDirectorios] in Notaruta.ini.
''' </summary>
<Guid("B32D0C2F-8F38-4573-8BEF-8871B669F931")> _
Public Interface IAdministradorDirectorios_Entrada
    Property Nombre() As String
    Property Path() As String
    Property Extension() As String
    ReadOnly Property EsFija() As Boolean
End Interface

''' <summary>
''' The fixed entries of the folder administrator. The numbers are the n of the INI keys, the same
''' in every generation of the library.
''' </summary>
<Guid("0A3F5C21-7E64-4B9D-8C12-D4E5F6A7B8C9")> _
Public Enum AdmDirDirectoriosFijos As Integer
    Protocolos = 0
    CopiasAutorizadas = 1
    Ayuda = 2
    FAX = 10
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
    Parrafos_AdvertenciasEspeciales = 36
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
