Imports System.IO

''' <summary>
''' 025 PelleVan's jobs as the office's main application reaches them: through 017 IxroVel's COM
''' classes (EnlaceNotarnet, Polizas, Identidad, SegundasCopias created by their COM names), over a
''' configuration folder whose Notarnet.ini names the server's data folder. windir is a laid-out GAC
''' (the VelraNo factory that 025 asks for paths, hashes, FTP, isxdl and file copies).
''' </summary>
<Collection("AppData")>
Public Class T025_PelleVan
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own empty configuration
    ''' and server folders. The AppData collection keeps these tests from running in parallel with
    ''' others that share the per-user files and the registry.
    ''' </summary>
    Private ReadOnly _conf As String = TempFolder.Create()
    Private ReadOnly _servidor As String = TempFolder.Create()

    ''' <summary>
    ''' Each call opens a new ClsIni on a file in the configuration folder, so an assertion reads
    ''' what the code under test has just written to disk.
    ''' </summary>
    Private Function Ini(nombre As String) As DalneRel.ClsIni
        Return New DalneRel.ClsIni(Path.Combine(_conf, nombre))
    End Function

    ''' <summary>The main application's start: the root by its COM name, then its folder.</summary>
    Private Function Raiz() As Object
        ' The prepared %windir% has to exist before the root is created, because the root gets its
        ' helpers through the factory laid out there.
        Gac.Preparar()
        ' Datos and Fax are real folders under _servidor, so paths derived from the data folder
        ' and from its parent (the server root) point at existing directories.
        Directory.CreateDirectory(Path.Combine(_servidor, "Datos"))
        Directory.CreateDirectory(Path.Combine(_servidor, "Fax"))
        ' The data path is in the INI before the object exists, so the root's server root comes
        ' out as the parent of this Datos folder.
        Ini("Notarnet.ini").WriteEntry("Otros", "RutaDatos", Path.Combine(_servidor, "Datos"))
        ' The object is created by its COM name and typed as Object, so every member used below is
        ' bound at run time and a wrong name fails only when the test runs.
        Dim en As Object = CreateObject("IxroVel.EnlaceNotarnet")
        ' From here on this root reads and writes the INIs in _conf instead of the folder named by
        ' the common configuration.
        en.DirectorioRaizConf = _conf
        Return en
    End Function

    <Fact>
    Public Sub Raiz_NombreVersionYTituloVentana()
        Dim en = Raiz()
        Assert.Equal("PelleVan", en.Nombre)
        ' Only a non-empty version is required, not a particular value.
        Assert.NotEqual("", en.Version)
        ' The title setter writes at once to the main INI under the "Título Ventana" section,
        ' which the next line reads back from disk.
        en.TituloVentana = "Notaría de Prueba"
        Assert.Equal("Notaría de Prueba", Ini("Notarnet.ini").ReadEntry("Título Ventana", "Título"))
        Assert.Equal(_conf, en.DirectorioRaizConf)
    End Sub

    <Fact>
    Public Sub Raiz_SinCarpetaTomaLaDeLorvivexComun()
        Gac.Preparar()
        ' With DirectorioRaizConf never set, the root takes its folder from RutaConfiguracion in
        ' the common INI under ApplicationData.
        Dim comun = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Lorvivex", "LorvivexComun")
        Directory.CreateDirectory(comun)
        Call New DalneRel.ClsIni(Path.Combine(comun, "LorvivexComun.ini")).WriteEntry("Configuracion", "RutaConfiguracion", _conf)
        Assert.Equal(_conf, CreateObject("IxroVel.EnlaceNotarnet").DirectorioRaizConf)
        ' Once the common INI is deleted, a newly created root falls back to %windir%.
        File.Delete(Path.Combine(comun, "LorvivexComun.ini"))
        Assert.Equal(Environment.GetEnvironmentVariable("windir"), CreateObject("IxroVel.EnlaceNotarnet").DirectorioRaizConf)
    End Sub

    <Fact>
    Public Sub Carpetas_CadaCarpetaEnSuClave()
        Dim en = Raiz()
        ' Each folder property has its own key. Textos is stored as RutaConsejo, and DocUni.Raiz
        ' goes to DOCUNI.ini rather than the main INI.
        en.Carpetas.Protocolos = Path.Combine(_servidor, "Protocol")
        en.Carpetas.Textos = Path.Combine(_servidor, "Textos")
        en.Carpetas.DocUni.Raiz = Path.Combine(_servidor, "DocUni")
        Assert.Equal(Path.Combine(_servidor, "Protocol"), Ini("Notarnet.ini").ReadEntry("Otros", "RutaProtocolos"))
        Assert.Equal(Path.Combine(_servidor, "Textos"), Ini("Notarnet.ini").ReadEntry("Otros", "RutaConsejo"))
        Assert.Equal(Path.Combine(_servidor, "DocUni"), Ini("DOCUNI.ini").ReadEntry("Raiz", "RutaRaizDocUnidos"))
        Assert.Equal(_servidor, en.Carpetas.RaizServidor)
        ' The Carpeta indexer finds the folder from a lower-case name, and it returns the same
        ' value as the Textos property.
        Assert.Equal(Path.Combine(_servidor, "Textos"), en.Carpetas.Carpeta("textos"))
        ' Writing through the indexer stores under the same key as the named property
        ' (RutaTrabajo).
        en.Carpetas.Carpeta("Trabajo") = Path.Combine(_servidor, "Trabajo")
        Assert.Equal(Path.Combine(_servidor, "Trabajo"), Ini("Notarnet.ini").ReadEntry("Otros", "RutaTrabajo"))
        ' Carpetas_ComoLista joins folder names, not paths, with the given separator.
        Assert.Contains("Protocolos", CStr(en.Carpetas.Carpetas_ComoLista(";")).Split(";"c))
    End Sub

    <Fact>
    Public Sub Carpetas_VerificarCarpetasSeparaErroresYAvisos()
        Dim en = Raiz()
        ' The three arrays are filled through ByRef arguments; all start as Nothing.
        Dim errores() As String = Nothing, avisos() As String = Nothing, ignoradas() As String = Nothing
        ' On a fresh configuration the check fails: missing main folders are errors, missing
        ' document folders are warnings, and some web folders are only reported as ignored.
        Assert.False(en.Carpetas.VerificarCarpetasNoIU(errores, avisos, ignoradas))
        Assert.Contains(errores, Function(e) e.Contains("ClsCarpetasENotarnet.Protocolos no está configurado"))
        Assert.Contains(errores, Function(e) e.Contains("ClsCarpetasENotarnet.Fax no está configurado"))
        Assert.Contains(avisos, Function(e) e.Contains("ClsCarpetasDocUni.DocumentosUnidos no está configurado"))
        Assert.Contains(ignoradas, Function(e) e.Contains("InisWeb"))

        ' Seven folders are set through the indexer by name, so each one ends up under its own
        ' key.
        For Each nombre In {"Fax", "Protocolos", "Textos", "Gestion", "Trabajo", "DocumentosPreparacion", "CopiasAutorizadas"}
            en.Carpetas.Carpeta(nombre) = Path.Combine(_servidor, nombre)
        Next
        en.Carpetas.DocUni.Raiz = Path.Combine(_servidor, "DocUni")
        en.Carpetas.Modelos.Raiz = Path.Combine(_servidor, "Modelos")
        en.Carpetas.Parrafos.Raiz = Path.Combine(_servidor, "Parrafos")
        ' Every folder that the check looks at must exist on disk, including derived ones such as
        ' Textos\Inicio, the backup, installation and unique-index folders.
        For Each carpeta In New String() {en.Carpetas.Datos, en.Carpetas.Fax, en.Carpetas.Protocolos, en.Carpetas.Gestion,
                                           en.Carpetas.Trabajo, en.Carpetas.DocumentosPreparacion, en.Carpetas.CopiasAutorizadas,
                                           Path.Combine(en.Carpetas.Textos, "Inicio"), en.Carpetas.DocUni.Raiz, en.Carpetas.CopiaSeguridad,
                                           en.Carpetas.ArchivosAdicionales, en.IndiceUnico.Carpetas.Raiz, en.IndiceUnico.Carpetas.Instalacion,
                                           en.Carpetas.Modelos.Raiz, en.Carpetas.Parrafos.Raiz, en.Carpetas.Instalar.TextosInicio, en.Carpetas.Instalar.Inis}
            Directory.CreateDirectory(carpeta)
        Next
        ' If(errores, {}) guards the join against a Nothing array, so the failure message lists
        ' any remaining errors.
        Assert.True(en.Carpetas.VerificarCarpetasNoIU(errores, avisos, ignoradas), String.Join(vbLf, If(errores, {})))
        ' On success the errors array stays Nothing rather than becoming an empty array.
        Assert.Null(errores)
    End Sub
    ''' <summary>
    ''' Backslashes become slashes and a doubled slash is collapsed, so a returned
    ''' "x\Fax\Peticion\A12.pet" or "x\/Fax" compares equal to what Path.Combine builds here. Only
    ''' one pass is made, so "///" still leaves "//".
    ''' </summary>
    Private Shared Function Normal(ruta As String) As String
        Return ruta.Replace("\"c, "/"c).Replace("//", "/")
    End Function

    <Fact>
    Public Sub Carpetas_AsignarRutaRaizServidorMueveLoQueCuelgaDeLaRaiz()
        Dim en = Raiz()
        Dim otra = TempFolder.Create()
        ' Fax lives under the old server root and Bancos under an unrelated folder, so the move
        ' can be checked for both cases.
        en.Carpetas.Fax = Path.Combine(_servidor, "Fax")
        en.Carpetas.Bancos = Path.Combine(otra, "Bancos")
        Dim nueva = TempFolder.Create()
        ' An empty root is rejected with False.
        Assert.False(en.Carpetas.AsignarRutaRaizServidor(""))
        ' The new root takes Datos, and also every folder that hung from the old root. Bancos,
        ' outside that root, keeps its path.
        Assert.True(en.Carpetas.AsignarRutaRaizServidor(nueva))
        Assert.Equal(Path.Combine(nueva, "Datos"), Normal(en.Carpetas.Datos))
        Assert.Equal(Path.Combine(nueva, "Fax"), Normal(Ini("Notarnet.ini").ReadEntry("Otros", "RutaFax")))
        Assert.Equal(Path.Combine(otra, "Bancos"), en.Carpetas.Bancos)
        ' Entry 10 of the directory administrator is the fax entry. Its path and its "*.*"
        ' extension filter are mirrored into Notaruta.ini as DirPath10 and DirExt10.
        Dim fax = en.Carpetas.AdministradorDirectorios.Entrada(10)
        Assert.Equal("&FAX", fax.Nombre)
        Assert.Equal(en.Carpetas.Fax, Ini("Notaruta.ini").ReadEntry("AdministradorDirectorios", "DirPath10"))
        Assert.Equal("*.*", Ini("Notaruta.ini").ReadEntry("AdministradorDirectorios", "DirExt10"))
    End Sub

    <Fact>
    Public Sub Archivos_RutasDesdeLasCarpetas()
        Dim en = Raiz()
        en.Carpetas.Gestion = Path.Combine(_servidor, "Gestion")
        ' Database paths are built from folders: the notary database from Datos, the files
        ' database from Gestion.
        Assert.Equal(Path.Combine(_servidor, "Datos", "Notario.mdb"), en.Archivos.NotarioMdb)
        Assert.Equal(Path.Combine(_servidor, "Gestion", "Expedien.mdb"), en.Archivos.ExpedientesMdb)
        ' The Peticion folder exists, yet Peticiones stays empty while Fax is unset.
        Directory.CreateDirectory(Path.Combine(_servidor, "Fax", "Peticion"))
        Assert.Equal("", en.Carpetas.Peticiones)
        en.Carpetas.Fax = Path.Combine(_servidor, "Fax")
        ' Request names go into Fax\Peticion. ".pet" is appended to a bare name ("A12" gives
        ' "A12.pet"), while a name that already has an extension is kept as given.
        Assert.Equal(Path.Combine(_servidor, "Fax", "Peticion", "A12.pet"), Normal(en.Archivos.ConstruirNombrePeticion("A12")))
        Assert.Equal(Path.Combine(_servidor, "Fax", "Peticion", "A12.PET"), Normal(en.Archivos.ConstruirNombrePeticion("A12.PET")))
        ' This setter writes to Configuraciongeneral.ini in the data folder, not to the
        ' configuration folder.
        en.Archivos.BdControlIntervenciones = "consultas.mdb"
        Assert.Equal("consultas.mdb", New DalneRel.ClsIni(Path.Combine(_servidor, "Datos", "Configuraciongeneral.ini")).ReadEntry("Datos Externos", "RutaConsultas-BdExterna"))
        Directory.CreateDirectory(Path.Combine(_servidor, "Seguridad"))
        ' The workgroup file is created first under Seguridad in the server root, so Mdw can
        ' resolve to it.
        File.WriteAllText(Path.Combine(_servidor, "Seguridad", "Notarnet.Mdw"), "")
        Assert.Equal(Path.Combine(_servidor, "Seguridad", "Notarnet.Mdw"), Normal(en.Archivos.Mdw))
    End Sub

    <Fact>
    Public Sub Otros_ValoresYListasEnSusArchivos()
        Dim en = Raiz()
        Dim otros = en.Otros
        ' These settings are spread over four files: the main INI, Configuraciongeneral.ini in
        ' Datos, DOCUNI.ini, and a per-user ConfiguracionLocal.ini under ApplicationData.
        otros.Notarios = "2"
        ' The Boolean True is stored as "1", and writing it turns the Inicializado flag on.
        otros.TipoDireccionCompleto = True
        otros.SeccionesDiscontinuas = "1"
        otros.FormatoFecha.Negrita = "1"
        otros.Mensajes.AlProtocolo = "Al protocolo"
        otros.UltimoValorUsado.PedirFecha_ListaFormato = "dd/MM/yyyy"
        Assert.Equal("2", Ini("Notarnet.ini").ReadEntry("Otros", "NOTARIOS"))
        Assert.Equal("1", New DalneRel.ClsIni(Path.Combine(_servidor, "Datos", "Configuraciongeneral.ini")).ReadEntry("Configuracion", "TipoDireccionCompleto"))
        Assert.True(otros.TipoDireccionCompleto_Inicializado)
        Assert.Equal("1", Ini("DOCUNI.ini").ReadEntry("Programas", "SeccionesDiscontinuas"))
        Assert.Equal("1", Ini("Notarnet.ini").ReadEntry("FormatoFecha", "Negrita"))
        Dim local = New DalneRel.ClsIni(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Notarnet", "NotarnetConfig", "ConfiguracionLocal.ini"))
        Assert.Equal("Al protocolo", local.ReadEntry("Mensajes", "AlProtocolo"))
        Assert.Equal("dd/MM/yyyy", local.ReadEntry("PedirFecha", "ListaFormato"))

        ' The marker list file has Ultimo=2 and entries 0 and 1. Lista joins them in index order.
        File.WriteAllText(Path.Combine(_conf, "Listamar.ini"), "[listademarcadores]" & vbCrLf & "Ultimo=2" & vbCrLf & "0=Comprador" & vbCrLf & "1=Vendedor" & vbCrLf)
        Assert.Equal("Comprador;Vendedor", otros.ListaMarcadores.Lista(";"))
        ' Writing index 2 appends a third entry, which Array then returns.
        otros.ListaMarcadores.Entrada(2) = "Fiador"
        Assert.Equal({"Comprador", "Vendedor", "Fiador"}, otros.ListaMarcadores.Array)
        ' A list whose file does not exist reads as an empty string.
        Assert.Equal("", otros.ListaRegistros.Lista(";"))
    End Sub

    <Fact>
    Public Sub NotariaNotariosImpresorasYContadores()
        Dim en = Raiz()
        en.Notaria.Nombre = "Notaría Mayor"
        en.Notarios.Nombre(1) = "Ana Pérez"
        en.Impresoras.Matriz.Contador = "7"
        en.ContadoresImpresion.Folio("Matriz") = "120"
        Assert.Equal("Notaría Mayor", Ini("Notarnet.ini").ReadEntry("Notaria", "Nombre"))
        Assert.Equal("Ana Pérez", Ini("Notarnet.ini").ReadEntry("Notarios", "Notario 1"))
        Assert.Equal("7", Ini("Notarnet.ini").ReadEntry("Matriz", "CONTADOR"))
        ' Printers can be reached by property or by name, and both read the same CONTADOR entry.
        Assert.Equal("7", en.Impresoras.Impresora("Matriz").Contador)
        ' The printer array holds ten printers.
        Assert.Equal(10, CType(en.Impresoras.Impresoras_ComoArray, Object()).Length)
        ' Print counters go to impresor.ini in the Fax folder under the server root, not to the
        ' main INI.
        Assert.Equal("120", New DalneRel.ClsIni(Path.Combine(_servidor, "Fax", "impresor.ini")).ReadEntry("Matriz", "FOLIO"))
    End Sub

    <Fact>
    Public Sub ImpExpEImagenes()
        Dim en = Raiz()
        ' Correspondences are kept per section and document type. Type 2 is stored under the key
        ' MSysEscrituras in Configuraciongeneral.ini, and a section with no entry reads as "".
        en.ImpExp.CorrespondenciaIdNotario("CUV1", 2) = "7"
        Assert.Equal("", en.ImpExp.CorrespondenciaIdNotario("CUV2", 2))
        Assert.Equal("7", New DalneRel.ClsIni(Path.Combine(_servidor, "Datos", "Configuraciongeneral.ini")).ReadEntry("CUV1", "MSysEscrituras"))
        Assert.Equal("7", en.ImpExp.CorrespondenciaIdNotario("CUV1", 2))
        ' Type 0 has no key, so the setter throws.
        Assert.Throws(Of Exception)(Sub() en.ImpExp.CorrespondenciaIdNotario("CUV1", 0) = "1")
        en.Carpetas.Textos = Path.Combine(_servidor, "Textos")
        en.Carpetas.Fax = Path.Combine(_servidor, "Fax")
        ' Image paths are derived from Textos and Fax, which is why both are set first.
        Assert.Equal(Path.Combine(_servidor, "Textos", "LogoNotarnet.bmp"), en.Imagenes.LogoLorvivex)
        Assert.Equal(Path.Combine(_servidor, "Fax", "cgn.bmp"), en.Imagenes.cgn)
    End Sub

    <Fact>
    Public Sub VerificacionesActiveXYOVC_RevisadoHoy()
        ' The dates are written as dd/MM/yyyy and read back in the office's culture.
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            RevisadoHoy()
        Finally
            ' Restoring the culture in Finally keeps later tests on this thread from parsing dates
            ' in es-ES.
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    ''' <summary>
    ''' The checks are split into their own method so that the culture switch in the caller wraps
    ''' all of them.
    ''' </summary>
    Private Sub RevisadoHoy()
        Dim en = Raiz()
        Assert.False(en.ActiveX.RegistradosHoy())
        en.ActiveX.AsignarRegistroHoy()
        Assert.True(en.ActiveX.RegistradosHoy())
        Assert.False(en.OVC.RevisadaHoy())
        en.OVC.AsignarRevisionHoy()
        Assert.True(en.OVC.RevisadaHoy())
        ' Verificaciones and OVC read the same stored review date.
        Assert.Equal(en.Verificaciones.FechaOvcNotarnet, en.OVC.FechaOvcNotarnet)
        ' A stored date of yesterday makes RevisadaHoy false again.
        en.Verificaciones.FechaOvcNotarnet = Date.Today.AddDays(-1).ToString("dd/MM/yyyy")
        Assert.False(en.OVC.RevisadaHoy())
        Dim mensaje As String = ""
        ' Without an installation folder, registration fails and explains why through the ByRef
        ' message.
        Assert.False(en.ActiveX.RegistrarControlesActiveX(mensaje))
        Assert.StartsWith("No se ha encontrado la carpeta de instalación", mensaje)
    End Sub
    <Fact>
    Public Sub Campos_ValorDeUnCampoSeGuardaEnSuArchivo()
        ' ESCRIT.ini is written before the root is created, so the field list is loaded from this
        ' file.
        File.WriteAllText(Path.Combine(_conf, "ESCRIT.ini"), "[ListaCampos]" & vbCrLf & "Ultimo=2" & vbCrLf & "0=Fecha" & vbCrLf & "1=NumeroProtocolo" & vbCrLf)
        Dim en = Raiz()
        Dim escrituras = en.Campos.Escrituras
        Assert.Equal(2, escrituras.NumeroCampos)
        escrituras.Fecha.Valor = "01/02/2020"
        ' CampoPorNombre finds "NumeroProtocolo" from a lower-case name. Descriptions are stored
        ' by the field's id (here "1").
        escrituras.CampoPorNombre("numeroprotocolo").Descripcion = "Número"
        Assert.Equal("01/02/2020", Ini("ESCRIT.ini").ReadEntry("Valores", "Fecha"))
        Assert.Equal("Número", Ini("ESCRIT.ini").ReadEntry("Descripcion", "1"))
        ' The property and the lookup by id return the same object instance.
        Assert.Same(escrituras.Fecha, escrituras.CampoPorId(0))
        Assert.Equal(0, en.Campos.Testamentos.NumeroCampos)
    End Sub

    <Fact>
    Public Sub Campos_ArchivoConHuecosSeRenumeraConCopia()
        ' The ids have a gap (0 and 2, Ultimo=3). Loading renumbers them to 0 and 1 with Ultimo=2,
        ' keeps the values by field name, and keeps the original text in ESCRIT.ini.bak.
        Dim texto = "[ListaCampos]" & vbCrLf & "Ultimo=3" & vbCrLf & "0=Fecha" & vbCrLf & "2=Bases" & vbCrLf & "[Valores]" & vbCrLf & "Bases=100" & vbCrLf
        File.WriteAllText(Path.Combine(_conf, "ESCRIT.ini"), texto)
        Dim en = Raiz()
        Assert.Equal(2, en.Campos.Escrituras.NumeroCampos)
        Assert.Equal("Bases", Ini("ESCRIT.ini").ReadEntry("ListaCampos", "1"))
        Assert.Equal("2", Ini("ESCRIT.ini").ReadEntry("ListaCampos", "Ultimo"))
        Assert.Equal("100", en.Campos.Escrituras.Bases.Valor)
        Assert.Equal(texto, File.ReadAllText(Path.Combine(_conf, "ESCRIT.ini.bak")))
    End Sub

    <Fact>
    Public Sub Campos_SiNoSePuedeSustituirSeRehaceConLosValoresPorDefecto()
        Dim texto = "[ListaCampos]" & vbCrLf & "Ultimo=3" & vbCrLf & "0=Fecha" & vbCrLf & "2=Bases" & vbCrLf
        File.WriteAllText(Path.Combine(_conf, "ESCRIT.ini"), texto)
        ' A directory named ESCRIT.ini.new prevents the renumbered file from being written. The
        ' backup is still made, and the fields are rebuilt from the 45 defaults, starting with
        ' TipoDocumento.
        Directory.CreateDirectory(Path.Combine(_conf, "ESCRIT.ini.new"))
        Dim en = Raiz()
        Assert.Equal(texto, File.ReadAllText(Path.Combine(_conf, "ESCRIT.ini.bak")))
        Assert.Equal(45, en.Campos.Escrituras.NumeroCampos)
        Assert.Equal("TipoDocumento", en.Campos.Escrituras.CampoPorId(0).Nombre)
        Assert.NotNull(en.Campos.Escrituras.NumeroProtocolo)
    End Sub

    <Fact>
    Public Sub OVCYCV_SeSiguenHastaLaBaseDeDatos()
        Dim en = Raiz()
        Dim url As String = "", mensaje As String = ""
        ' The failures come in order: first the missing OVC folder, then, once that exists, the
        ' missing version-control folder.
        Assert.False(en.OVC.DescargarActualizacion(mensaje))
        Assert.StartsWith("La carpeta de la oficina virtual de catastro", mensaje)
        Directory.CreateDirectory(en.Carpetas.OVC)
        Assert.False(en.OVC.DescargarActualizacion(mensaje))
        Assert.StartsWith("No se ha encontrado la carpeta en la que debe residir", mensaje)
        ' When no update URL is found, url stays "".
        Assert.False(en.CV.ObtenerUrlActualizaciones(url, mensaje))
        Assert.Equal("", url)
        Assert.Equal(Path.Combine(en.Carpetas.Instalar.CV, "cv.mdb"), en.CV.PathCvMdb)
    End Sub

    <Fact>
    Public Sub Polizas_DatosDeUnaPolizaEnSuCarpeta()
        ' Polizas is created by its COM name and configured directly, without the root object.
        Dim polizas As Object = CreateObject("IxroVel.Polizas")
        Gac.Preparar()
        polizas.DirectorioRaizConf = _conf
        polizas.Carpetas.DocUni.Polizas = _servidor
        polizas.Otros.Notarios = "1"
        ' With one notary, the policy "01230045" resolves to 23\N-1-1500\01230045.ini under the
        ' policies folder, and the returned path is upper-cased.
        Dim ruta As String = polizas.Archivos.RutaIniDatosPoliza("01230045", ".ini")
        Assert.Equal(Path.Combine(_servidor.ToUpperInvariant(), "23", "N-1-1500", "01230045.ini"), Normal(ruta))
        Dim poliza = polizas.NewDatosPolizaFromNumeroCompleto("01230045")
        ' Properties of a policy object write straight to its INI in the DatosPoliza section.
        ' Opening by path reads them back.
        poliza.FechaFirma = "02/03/2023"
        poliza.DatosTestimonio.NumHoja = "4"
        Dim escrita = Path.Combine(_servidor, "23", "N-1-1500", "01230045.ini")
        Assert.Equal("02/03/2023", New DalneRel.ClsIni(escrita).ReadEntry("DatosPoliza", "FechaFirma"))
        Assert.Equal("4", polizas.NewDatosPolizaFromPath(escrita).DatosTestimonio.NumHoja)
        ' With a different notary count the route is laid out under a different folder; only its
        ' tail is checked.
        polizas.Otros.Notarios = "2"
        Assert.EndsWith(Normal("01\N-1-1500\01230045"), Normal(polizas.Archivos.cRutaPolizas("01230045", False)))
    End Sub

    <Fact>
    Public Sub Identidad_CarpetasYNotariaDeLaConfiguracionComun()
        Gac.Preparar()
        Dim comun = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Lorvivex", "LorvivexComun")
        Directory.CreateDirectory(comun)
        ' Identidad gets its configuration folder only from the common INI, so that INI is written
        ' before creation.
        Call New DalneRel.ClsIni(Path.Combine(comun, "LorvivexComun.ini")).WriteEntry("Configuracion", "RutaConfiguracion", _conf)
        Ini("Notarnet.ini").WriteEntry("Notaria", "Nombre", "Notaría Mayor")
        Dim identidad As Object = CreateObject("IxroVel.Identidad")
        Assert.Equal(_conf, identidad.DirectorioRaizConf)
        Assert.Equal("Notaría Mayor", identidad.Notaria.Nombre)
        ' InstalacionDI is stored in the ModuloEscan section, and the Log folder is derived under
        ' it.
        identidad.Carpetas.InstalacionDI = Path.Combine(_servidor, "DI")
        Assert.Equal(Path.Combine(_servidor, "DI"), Ini("Notarnet.ini").ReadEntry("ModuloEscan", "RutaInstalacionDI"))
        Assert.Equal(Path.Combine(_servidor, "DI", "Log"), identidad.Carpetas.Log)
        ' The identity folder is shared with the scanning module's options server (its stand-in).
        Dim opciones As Object = CreateObject("NotarnetEscanDI.ClsOpciones")
        Try
            ' The identity folder is marked read-only here, but the scanning options object can
            ' still move it.
            Assert.True(identidad.Carpetas.DocUni.Identidad_SoloLectura)
            ' A folder set through the options object shows up both in Identidad and in
            ' DOCUNI.ini. A folder set through Identidad shows up back in the options.
            opciones.SetCarpetaImagenesNtn(Path.Combine(_servidor, "Escaneo"))
            Assert.Equal(Path.Combine(_servidor, "Escaneo"), identidad.Carpetas.DocUni.Identidad)
            Assert.Equal(Path.Combine(_servidor, "Escaneo"), Ini("DOCUNI.ini").ReadEntry("Otros", "RutaIdentidad"))
            identidad.Carpetas.DocUni.Identidad = Path.Combine(_servidor, "Identidad")
            Assert.Equal(Path.Combine(_servidor, "Identidad"), Ini("DOCUNI.ini").ReadEntry("Otros", "RutaIdentidad"))
            Assert.Equal(Path.Combine(_servidor, "Identidad"), opciones.GetCarpetaImagenesNtn())
        Finally
            ' The per-user registry key this test leaves behind is removed even when an assertion
            ' fails.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKey("Software\EscanDI", False)
        End Try
    End Sub

    <Fact>
    Public Sub IndiceUnico_PuestoDelIniODelServidorNIU()
        Dim en = Raiz()
        ' The registry value under Software\NIU decides the workstation folder while it exists.
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\NIU", "Path", Path.Combine(_servidor, "Puesto"))
        Try
            Assert.Equal(Path.Combine(_servidor, "Puesto"), en.IndiceUnico.Carpetas.Puesto)
        Finally
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKey("Software\NIU", False)
        End Try
        ' The NIU folder under Instalar must exist for the Puesto setter to store the value there.
        Directory.CreateDirectory(Path.Combine(_servidor, "Instalar", "Notarnet", "Gestion", "NIU"))
        en.IndiceUnico.Carpetas.Puesto = Path.Combine(_servidor, "NIU")
        Assert.Equal(Path.Combine(_servidor, "NIU"), en.IndiceUnico.Carpetas.Puesto)
        ' The XML output path is fixed under Datos\IndiceUnico.
        Assert.Equal(Path.Combine(_servidor, "Datos", "IndiceUnico", "NIU\XMLs", "EnvioNIU.xml"), en.Archivos.NiuXmlOutPut)
    End Sub

    <Fact>
    Public Sub SegundasCopias_CarpetaDeUnaEscritura()
        Gac.Preparar()
        Dim comun = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Lorvivex", "LorvivexComun")
        Directory.CreateDirectory(comun)
        Call New DalneRel.ClsIni(Path.Combine(comun, "LorvivexComun.ini")).WriteEntry("Configuracion", "RutaConfiguracion", _conf)
        ' The unified-documents root on the server is set before creation, so second copies are
        ' placed under it.
        Ini("DOCUNI.ini").WriteEntry("Raiz", "RutaRaizDocUnidos", _servidor)
        Dim segundas As Object = CreateObject("IxroVel.SegundasCopias")
        segundas.Carpetas.Modelos = Path.Combine(_servidor, "Modelos")
        Assert.Equal(Path.Combine(_servidor, "Modelos"), Ini("SegundasCopias.ini").ReadEntry("Configuracion", "RutaModelos"))
        ' The route for this document is created on disk and recorded as RutaSegundasCopias in
        ' DOCUNI.ini.
        Dim ruta As String = segundas.Archivos.cRutaSegundaCopia("-0071100250", 3, 2, 5, True)
        Assert.Equal(Path.Combine(_servidor, "SegundasCopias", "11", "Nota007", "N-1-1500"), Normal(ruta))
        Assert.True(Directory.Exists(ruta))
        Assert.Equal(Path.Combine(_servidor, "SegundasCopias"), Ini("DOCUNI.ini").ReadEntry("Otros", "RutaSegundasCopias"))
        ' An 8-digit number is refused: the result is "" and the reason is left in LastError.
        Assert.Equal("", segundas.Archivos.cRutaSegundaCopia("-00711002", 3, 2, 5, False))
        Assert.Equal("Se esperaba una cadena de 10 caracteres numéricos", segundas.Archivos.LastError)
    End Sub
    <Fact>
    Public Sub AbrirConfDirectorios_MuestraLasCarpetasYGuardaLaElegida()
        Dim en = Raiz()
        en.Carpetas.Fax = Path.Combine(_servidor, "Fax")
        Dim nueva = Directory.CreateDirectory(Path.Combine(_servidor, "DatosNuevos")).FullName
        ' Once a tick has read the text boxes, this list is no longer empty; that switches later
        ' ticks from reading to closing.
        Dim vistas As New List(Of String)
        ' On each tick: the folder dialog is accepted; the form's boxes are read and the data folder's
        ' button is pressed (its dialog opening at the new folder); then the form is closed.
        Dim pasos = 0
        ' The Windows Forms timer fires on this thread's message loop, which keeps running while
        ' AbrirConfDirectorios blocks.
        Dim alAbrir As EventHandler =
            Sub()
                pasos += 1
                Dim abiertos = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
                Dim conf = abiertos.FirstOrDefault(Function(f) f.Name = "frmConfDirectorios")
                Dim dialogo = abiertos.FirstOrDefault(Function(f) f IsNot conf)
                ' After 50 ticks every open form is closed, so the test cannot hang.
                If pasos > 50 Then
                    abiertos.ForEach(Sub(f) f.Close())
                ElseIf dialogo IsNot Nothing Then
                    ' Any visible form other than the configuration form is taken to be a folder
                    ' dialog and accepted.
                    dialogo.AcceptButton.PerformClick()
                ElseIf conf IsNot Nothing AndAlso vistas.Count = 0 Then
                    vistas.Add(conf.Controls.Find("tbDirDatos", True)(0).Text)
                    vistas.Add(conf.Controls.Find("tbDirFax", True)(0).Text)
                    conf.Controls.Find("tbDirDatos", True)(0).Text = nueva
                    ' The button is clicked through BeginInvoke, so its folder dialog opens after
                    ' this tick handler returns and not inside it.
                    conf.BeginInvoke(New Action(AddressOf DirectCast(conf.Controls.Find("btnSelDirDatos", True)(0), Button).PerformClick))
                ElseIf conf IsNot Nothing Then
                    ' Closing the form on a later tick is what stores the chosen data folder, as
                    ' the last assertion shows.
                    conf.Close()
                End If
            End Sub
        Using reloj As New Timer With {.Interval = 200}
            AddHandler reloj.Tick, alAbrir
            reloj.Start()
            en.AbrirConfDirectorios()
            reloj.Stop()
        End Using
        Assert.Equal({Path.Combine(_servidor, "Datos"), Path.Combine(_servidor, "Fax")}, vistas)
        Assert.Equal(nueva, Ini("Notarnet.ini").ReadEntry("Otros", "RutaDatos"))
    End Sub

    <Fact>
    Public Sub OVC_InstalaElPaqueteDelServidor()
        Dim en = Raiz()
        Dim mensaje As String = ""
        ' Before the OVC folder exists, installing fails with a message about the additional-files
        ' folder.
        Assert.False(en.OVC.InstalarActualizar(mensaje))
        Assert.StartsWith("La carpeta de archivos adicionales", mensaje)
        Dim ovc As String = en.Carpetas.OVC
        Directory.CreateDirectory(ovc)
        File.WriteAllText(Path.Combine(ovc, "version.ini"), "[Principal]" & vbCrLf & "Archivo=instalar.sh" & vbCrLf)
        ' The script writes its first argument to a marker file, so the test can see which switch
        ' the installer was run with.
        File.WriteAllText(Path.Combine(ovc, "instalar.sh"), "#!/bin/sh" & vbLf & "echo ""$1"" > '" & Path.Combine(_servidor, "instalado") & "'" & vbLf)
        ' chmod makes the script executable, so it can be started directly like a program.
        Process.Start("chmod", "+x '" & Path.Combine(ovc, "instalar.sh") & "'").WaitForExit()
        Assert.Equal(Path.Combine(ovc, "instalar.sh"), en.OVC.PathInstalador)
        ' An entry that holds the package's folder on the server: the download keeps its name alone.
        File.WriteAllText(Path.Combine(ovc, "version.ini"), "[Principal]" & vbCrLf & "Archivo=paquetes/instalar.sh" & vbCrLf)
        Assert.Equal(Path.Combine(ovc, "instalar.sh"), en.OVC.PathInstalador)
        Assert.True(en.OVC.InstalarActualizar(mensaje))
        ' The installer is run with /SILENT as its only argument.
        Assert.Equal("/SILENT", File.ReadAllText(Path.Combine(_servidor, "instalado")).Trim())
    End Sub

    ''' <summary>
    ''' OVC's download ends copying the version file and the package to the server in one call of
    ''' the IFileOP that the VelraNo factory hands out (through 009 and 028 to shell32): both arrive.
    ''' </summary>
    <Fact>
    Public Sub OVC_LosDosArchivosEnColaLleganAlServidor()
        Gac.Preparar()
        Dim temporal = TempFolder.Create()
        File.WriteAllText(Path.Combine(temporal, "version.ini"), "[Principal]")
        File.WriteAllText(Path.Combine(temporal, "NtnOVCSrvWeb.exe"), "paquete")
        ' A file operation is built from the factory, as the OVC download does it.
        Dim fop = New IVelraNo_3_0_2.ClsFactory().NewClsFileOP()
        ' ConfirmOperation is off, so the copy does not wait for a prompt.
        fop.ConfirmOperation = False
        ' Both files are queued first and copied together by the single CopyFiles call.
        fop.AddFiles(Path.Combine(temporal, "version.ini"), Path.Combine(_servidor, "version.ini"))
        fop.AddFiles(Path.Combine(temporal, "NtnOVCSrvWeb.exe"), Path.Combine(_servidor, "NtnOVCSrvWeb.exe"))
        Assert.True(fop.CopyFiles())
        Assert.Equal("[Principal]", File.ReadAllText(Path.Combine(_servidor, "version.ini")))
        Assert.Equal("paquete", File.ReadAllText(Path.Combine(_servidor, "NtnOVCSrvWeb.exe")))
    End Sub
End Class
