' Declares an INI accessor built on ClsIni. It adds Boolean–String conversion, existence checks
' for sections and entries, reading, writing and deleting, the file path and an Otros view of one
' section. Unlike the other interfaces in this document, neither interface in this file carries a
' Guid attribute. ILorvivexIniSeccionOtros exposes that section's values as named String
' properties.
Imports IBelneTro

''' <summary>
''' Because this interface inherits ClsIni, every implementer must also provide all of ClsIni's
''' members.
''' </summary>
Public Interface ILorvivexIni
    Inherits ClsIni
    ''' <summary>
    ''' These two convert between Boolean and the String form used for stored values, so callers can
    ''' turn String settings into flags and back.
    ''' </summary>
    Function BoolFromStr(ByVal strValor As String) As Boolean
    Function StrFromBool(ByVal bValor As Boolean) As String

    ReadOnly Property Path As String
    ReadOnly Property Exists As Boolean

    Function ExisteEntrada(ByVal sSection As String, ByVal sEntry As String) As Boolean
    Function ExisteSeccion(ByVal sSection As String) As Boolean
    ''' <summary>
    ''' Overloads keeps any same-named ClsIni members visible next to these instead of hiding them
    ''' by name.
    ''' </summary>
    Overloads Sub DeleteKey(ByVal sSection As String, Optional ByVal sKey As String = "")
    Sub DeleteSection(ByVal sSection As String)

    ''' <summary>
    ''' sDefault is Optional, so callers that omit it get the declared default compiled into their
    ''' call.
    ''' </summary>
    Overloads Function ReadEntry(ByVal sSection As String, ByVal sKeyName As String, Optional ByVal sDefault As String = "") As String
    Overloads Sub WriteEntry(ByVal sSection As String, ByVal sKeyName As String, ByVal sValue As String)
    Function ReadSection(ByVal sSection As String) As String()
    Function ReadSections() As String()

    ''' <summary>
    ''' backSlash is Optional and False unless the caller passes True.
    ''' </summary>
    Function AppPath(Optional ByVal backSlash As Boolean = False) As String


    ReadOnly Property Otros As ILorvivexIniSeccionOtros

End Interface

''' <summary>
''' Every value here is a String, including sizes and flags such as TamañoLetra or Botonesgrandes.
''' Many Ruta names parallel folder properties of ICarpetasELorvivex and ICarpetasPolizas, such as
''' RutaDatos and RutaFinal.
''' </summary>
Public Interface ILorvivexIniSeccionOtros
    Property RutaModelos As String
    Property RutaWord As String
    Property RutaFax As String
    Property RutaProtocolos As String
    Property RutaDatos As String
    Property RutaConsejo As String
    Property RutaWindows As String
    Property RutaGestion As String
    Property RutaDocumentosPreparacion As String
    Property RutaProcuradores As String
    Property RutaBancos As String
    Property RutaSociedades As String
    Property RutaApoderados As String
    Property RutaDocumentosComun As String

    Property RutaTrabajo As String
    Property RutaInisWeb As String
    Property RutaEstatutos As String
    Property Botonesgrandes As String
    Property NOTARIOS As String
    Property ETIQUETAS As String
    Property TipoLetra As String
    Property TamañoLetra As String
    Property Interlineado As String
    Property EnPuntos As String
    Property SelloEncabezado As String
    Property SelloEnFirma As String
    Property RutaCopiasAutorizadas As String
    Property RutaAyuda As String
    Property RutaPolizasModelos As String
    Property RutaConfiguradorEscan As String
    Property RutaAyudaEscan As String
    Property Tabulaciones As String
    Property PrimeraLinea As String
    Property RutaFinal As String
End Interface
