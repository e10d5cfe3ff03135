''' <summary>
''' The root and the sections that 027_WelveMex implements and that the rest of this library did not
''' define: written from 027's Implements clauses, and, for a section whose class 027 lacks too, from
''' the members its callers use.
''' </summary>
Public Interface ClsEnlaceNotarnet
    ''' <summary>
    ''' The root exposes its identity strings and one object per section. DirectorioRaizConf and
    ''' TituloVentana are its only settable properties, so every other value here can only be read
    ''' through this interface.
    ''' </summary>
    ReadOnly Property AssemblyName() As String
    ReadOnly Property Nombre() As String
    ReadOnly Property Version() As String
    ReadOnly Property Path() As String
    Property DirectorioRaizConf() As String
    Property TituloVentana() As String
    ''' <summary>
    ''' Each section comes back through a read-only property, so callers cannot swap a section
    ''' object. They can only change the settable members that the section itself declares.
    ''' </summary>
    ReadOnly Property Carpetas() As ClsCarpetas
    ReadOnly Property Archivos() As ClsArchivos
    ReadOnly Property Otros() As ClsOtros
    ReadOnly Property Notarios() As ClsNotarios
    ReadOnly Property Notaria() As ClsNotaria
    ReadOnly Property Impresoras() As ClsImpresoras
    ''' <summary>
    ''' Unlike the other sections, Campos is typed from the Textos namespace rather than declared in
    ''' this file.
    ''' </summary>
    ReadOnly Property Campos() As Textos.ClsCampos
    ReadOnly Property ImpExp() As ClsImpExp
    ReadOnly Property Verificaciones() As ClsVerificaciones
    ReadOnly Property ActiveX() As ClsActiveX
    ReadOnly Property OVC() As ClsOVC
    ReadOnly Property CV() As ClsCV
    ReadOnly Property ConInfo() As ClsConInfo
    ReadOnly Property IndiceUnico() As ClsIndiceUnico
    ReadOnly Property Imagenes() As ClsImagenes
    ReadOnly Property ContadoresImpresion() As ClsContadoresImpresion
End Interface

''' <summary>
''' The first five properties return the nested folder groups. Of the plain strings, only Datos,
''' Gestion, Fax, Textos and DocumentosPreparacion accept assignment; the rest are read-only.
''' </summary>
Public Interface ClsCarpetas
    ReadOnly Property DocUni() As ClsCarpetasDocUni
    ReadOnly Property Parrafos() As ClsCarpetasParrafos
    ReadOnly Property Modelos() As ClsCarpetasModelos
    ReadOnly Property AdministradorDirectorios() As ClsAdministradorDirectorios
    ReadOnly Property Instalar() As ClsCarpetasInstalar
    ReadOnly Property RaizServidor() As String
    Property Datos() As String
    Property Gestion() As String
    Property Fax() As String
    Property Textos() As String
    Property DocumentosPreparacion() As String
    ReadOnly Property Peticiones() As String
    ReadOnly Property Remisiones() As String
    ReadOnly Property ArchivosAdicionales() As String
    ReadOnly Property OVC() As String
End Interface

Public Interface ClsArchivos
    ReadOnly Property Estacion() As String
    ReadOnly Property NotarioMdb() As String
    ReadOnly Property ContabilidadMdb() As String
    ReadOnly Property NotarnetConfigMdb() As String
    ReadOnly Property BuzonMdb() As String
    ReadOnly Property ExpedientesMdb() As String
    ReadOnly Property CvMdb() As String
    ReadOnly Property BasesDatosNotarnetMdb() As String
    Property RutaWinWordIni() As String
    Property BdControlIntervenciones() As String
    ReadOnly Property Mdw() As String
    Property NiuXmlOutPut() As String
    Property NiuXsd() As String
    ''' <summary>
    ''' Each builder takes a file name and returns a string. The interface fixes only that
    ''' signature, so how the result is formed is up to each implementer.
    ''' </summary>
    Function ConstruirNombrePeticion(ByVal strNombreArchivo As String) As String
    Function ConstruirNombreRemision(ByVal strNombreArchivo As String) As String
    Function ConstruirNombreDocPrep(ByVal strNombreArchivo As String) As String
End Interface

Public Interface ClsImpExp
    ''' <summary>
    ''' This parameterized property needs both arguments for reads and writes, as in
    ''' x.CorrespondenciaIdNotario(cuv, tipo) = valor, so each pair of arguments can carry its own
    ''' value.
    ''' </summary>
    Property CorrespondenciaIdNotario(ByVal strCUV As String, ByVal tipodoc As TipoDocImpExp) As String
End Interface

Public Interface ClsCV
    ReadOnly Property DirectorioCv() As String
    ReadOnly Property PathCvMdb() As String
    ReadOnly Property BasesDatosLorvivexMdb() As String
    ''' <summary>
    ''' The Boolean carries success. The ByRef strings let the implementer write the URL or the
    ''' error text back into the caller's own variables.
    ''' </summary>
    Function ObtenerUrlActualizaciones(ByRef strUrl As String, ByRef strMensajeError As String) As Boolean
End Interface

Public Interface ClsConInfo
    ''' <summary>
    ''' GetData returns a DataTable, while FillFromSQL loads a table the caller supplies and returns
    ''' an Integer. Execute returns nothing. In all three, the enum argument picks the target
    ''' database.
    ''' </summary>
    Function GetData(ByVal bd As EnumBaseDatos, ByVal strSQL As String) As Data.DataTable
    Function FillFromSQL(ByVal dataTable As Data.DataTable, ByVal bd As EnumBaseDatos, ByVal strSQL As String) As Integer
    Sub Execute(ByVal bd As EnumBaseDatos, ByVal strSQL As String)
    ReadOnly Property VersionGestionELorvivex() As String

    ''' <summary>
    ''' This enum is nested in the interface, so outside code names it ClsConInfo.EnumBaseDatos. Its
    ''' values are explicit, so reordering members keeps 0 and 1 on the same names.
    ''' </summary>
    Enum EnumBaseDatos
        Notario = 0
        LorvivexConfig = 1
    End Enum
End Interface

Public Interface ClsFormatoFecha
    ''' <summary>
    ''' It is declared as String, not Boolean, so callers compare or assign text.
    ''' </summary>
    Property QuitarAño As String
End Interface

Public Interface ClsFormatoMoneda
    Property NoRepetirEuro As String
End Interface

Public Interface ClsActiveX
    Property FechaRegistroActiveX() As String
    ''' <summary>
    ''' The interface does not tie RegistradosHoy or AsignarRegistroHoy to FechaRegistroActiveX; any
    ''' such link lives only in the implementer.
    ''' </summary>
    Function RegistradosHoy() As Boolean
    Sub AsignarRegistroHoy()
    ''' <summary>
    ''' Both calls follow the same pattern: a Boolean result, with any message returned through the
    ''' ByRef string.
    ''' </summary>
    Function RegistrarControlesActiveX(ByRef strMensajeError As String) As Boolean
    Function DesactivarBloqueoImaging(ByRef strMensajeError As String) As Boolean
End Interface

''' <summary>
''' Values are explicit and leave gaps (3–9 and 22–34). Parrafos is 35, and its subfolders follow
''' contiguously from 36 to 46. New members need unused numbers so existing ones keep their
''' integers.
''' </summary>
Public Enum AdmDirDirectoriosFijos As Integer
    Protocolos = 0
    CopiasAutorizasdas = 1
    Ayuda = 2
    Fax = 10
    FaxPeticiones = 11
    FaxRemisiones = 12
    Trabajo = 13
    DocumentosPreparacion = 14
    DocumentosComun = 15
    Modelos = 16
    Bancos = 17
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
End Enum

Public Interface ClsAdministradorDirectorios
    ''' <summary>
    ''' Entrada is indexed by the Integer-backed enum, and a cast integer in a gap still compiles.
    ''' The interface does not say what such an index returns.
    ''' </summary>
    ReadOnly Property Entrada(idx As AdmDirDirectoriosFijos) As ClsAdministradorDirectorios_Entrada
    ''' <summary>
    ''' UsedFlag is typed as String, not Boolean.
    ''' </summary>
    Property UsedFlag As String
End Interface

Public Interface ClsAdministradorDirectorios_Entrada
    Property Nombre As String
    Property Path As String
    Property Extension As String
    ''' <summary>
    ''' EsFija is the only read-only member of an entry; Nombre, Path and Extension can all be
    ''' reassigned.
    ''' </summary>
    ReadOnly Property EsFija As Boolean
End Interface

Public Interface ClsCarpetasDocUni
    Property Raiz() As String
    Property DocumentosUnidos() As String
    Property Testimonios() As String
    Property Polizas() As String
    Property ProtDigital() As String
    Property ProtocolosDesde() As String
    Property DocumentosAdjuntos() As String
    Property Identidad() As String
    ''' <summary>
    ''' The interface still lets callers assign Identidad when this flag is True; any such check
    ''' must live in the implementer.
    ''' </summary>
    ReadOnly Property Identidad_SoloLectura() As Boolean
End Interface

Public Interface ClsCarpetasIndiceUnico
    ReadOnly Property Raiz() As String
    ReadOnly Property Individualizado2006() As String
    ReadOnly Property Esquema2007Envio() As String
    ReadOnly Property Esquema2007Recepcion() As String
    ReadOnly Property NIU() As String
    ReadOnly Property NiuEsquema() As String
    ReadOnly Property NiuOutPut() As String
    ReadOnly Property PlantillasPDFSigno() As String
    ReadOnly Property Instalacion() As String
    ''' <summary>
    ''' Puesto is the only member of this group that accepts assignment.
    ''' </summary>
    Property Puesto() As String
End Interface

Public Interface ClsCarpetasInstalar
    ''' <summary>
    ''' Every member here is read-only, so these folders can only be read through this interface.
    ''' </summary>
    ReadOnly Property Raiz() As String
    ReadOnly Property CV() As String
    ReadOnly Property DescargaLocal() As String
    ReadOnly Property Gestion() As String
    ReadOnly Property Textos() As String
    ReadOnly Property TextosInicio() As String
    ReadOnly Property Inis() As String
End Interface

Public Interface ClsCarpetasModelos
    Property Raiz() As String
    Property Polizas() As String
End Interface

Public Interface ClsCarpetasParrafos
    Property Raiz() As String
    ReadOnly Property AdvertenciasEspeciales() As String
    ReadOnly Property Campos() As String
    ReadOnly Property Compraventas() As String
    ReadOnly Property Fincas() As String
    ReadOnly Property Fiscalidad() As String
    ReadOnly Property Inmuebles() As String
    ReadOnly Property Respuestas() As String
    ReadOnly Property Partes() As String
    ReadOnly Property Sociedades() As String
    ReadOnly Property Titularidad() As String
    ReadOnly Property EncabezamientosyCierres() As String
End Interface

Public Interface ClsContadoresImpresion
    ''' <summary>
    ''' Serie and Folio are each keyed by a counter name, and both can be read and written for that
    ''' name.
    ''' </summary>
    Property Serie(ByVal strNombreContador As String) As String
    Property Folio(ByVal strNombreContador As String) As String
End Interface

Public Interface ClsIdentificadoresImpresora
    ''' <summary>
    ''' All members are read-only strings, one per kind of print output.
    ''' </summary>
    ReadOnly Property Defecto() As String
    ReadOnly Property Matriz() As String
    ReadOnly Property CopiaAutorizada() As String
    ReadOnly Property CopiaAutorizadaElectronica() As String
    ReadOnly Property CopiaSimple() As String
    ReadOnly Property Peticion() As String
    ReadOnly Property Remision() As String
    ReadOnly Property Etiquetas() As String
    ReadOnly Property Testimonio() As String
    ReadOnly Property Polizas() As String
End Interface

Public Interface ClsImagenes
    ''' <summary>
    ''' The member names mix cases. Because VB is case-insensitive, callers may write them in any
    ''' case, and no two members here may differ only by case.
    ''' </summary>
    ReadOnly Property lorvivex() As String
    ReadOnly Property sic() As String
    ReadOnly Property SelloFax() As String
    ReadOnly Property cgn() As String
    ReadOnly Property LogoLorvivex() As String
    ReadOnly Property Acc2Word() As String
    ReadOnly Property LogoLorvivexBN() As String
End Interface
