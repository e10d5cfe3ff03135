Imports System.IO
Imports DalneRel
Imports PrileMex

' The configuration root as the main application creates it: by its COM name (the parameterless
' constructor, which also makes the VelraNo factory the root's objects use), then pointed at a
' configuration folder whose Notarnet.ini names the data folder (RutaDatos). The VelraNo objects
' come through the GAC factory (tests/Gac.vb lays out %windir% with 009); %APPDATA%, where
' ConfiguracionLocal.ini is kept, is a fresh folder.
<Collection("AppData")>
Public Class T008_PrileMex
    Implements IClassFixture(Of FtpServer), IDisposable

    Private ReadOnly _ftp As FtpServer
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test gets its own empty
    ''' temporary tree here, and no INI written by one test is seen by another.
    ''' </summary>
    Private ReadOnly _raiz As String = TempFolder.Create()
    Private ReadOnly _conf As String = Path.Combine(_raiz, "Conf")
    ''' <summary>
    ''' The data folder sits two levels below the temporary root, so its parent, _raiz\Datos, is
    ''' what Carpetas.RaizServidor reports in the folders test.
    ''' </summary>
    Private ReadOnly _datos As String = Path.Combine(_raiz, "Datos", "Config")
    ''' <summary>
    ''' Field initializers run before the constructor body, so windir and XDG_CONFIG_HOME are
    ''' captured before Gac.Preparar runs or any test changes them, and Dispose can put them back.
    ''' </summary>
    Private ReadOnly _windir As String = Environment.GetEnvironmentVariable("windir")
    Private ReadOnly _xdg As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")

    Public Sub New(ftp As FtpServer)
        _ftp = ftp
        ' The GAC layout has to be in place before any root is created through COM, because the
        ' root's objects come from that factory.
        Gac.Preparar()
        Directory.CreateDirectory(_conf)
        Directory.CreateDirectory(_datos)
        ' Writing RutaDatos before any root exists is what makes Carpetas.Datos and NotarioMdb
        ' resolve to _datos in the tests below.
        Ini("Notarnet.ini").WriteEntry("Otros", "RutaDatos", _datos)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Setting a variable to Nothing removes it, so a variable that was absent when the test
        ' started is absent again afterwards.
        Environment.SetEnvironmentVariable("windir", _windir)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _xdg)
    End Sub

    ''' <summary>
    ''' Each call opens the named INI in the configuration folder, so tests can read back what the
    ''' root wrote without going through the root.
    ''' </summary>
    Private Function Ini(nombre As String) As ClsIni
        Return New ClsIni(Path.Combine(_conf, nombre))
    End Function

    ''' <summary>The root as the main application makes it: CreateObject, then its folder.</summary>
    Private Function Enlace() As IPrileMex.IEnlaceLorvivex
        Dim db As IPrileMex.IEnlaceLorvivex = CreateObject("PrileMex.ClsEnlaceNotarnet")
        ' This must be set before anything else is read, because until then the root points at
        ' %windir%, as the next test asserts.
        db.DirectorioRaizConf = _conf
        Return db
    End Function

    <Fact>
    Public Sub Raiz_CreadaPorComSobreWindirYSuCarpeta()
        Dim db As IPrileMex.IEnlaceLorvivex = CreateObject("PrileMex.ClsEnlaceNotarnet")
        ' A freshly created root defaults its configuration folder to the value of %windir%.
        Assert.Equal(Environment.GetEnvironmentVariable("windir"), db.DirectorioRaizConf)
        db.DirectorioRaizConf = _conf
        db.TituloVentana = "Notaría de Prueba"
        ' Setting TituloVentana writes at once to Notarnet.ini, under the section "Título Ventana"
        ' and the key "Título".
        Assert.Equal("Notaría de Prueba", Ini("Notarnet.ini").ReadEntry("Título Ventana", "Título"))
        Assert.Equal("PrileMex", db.Nombre)
        Assert.Equal(_datos, db.Carpetas.Datos)
    End Sub
    <Fact>
    Public Sub Carpetas_CadaCarpetaEnSuClaveRaizServidorYElAdministradorDeDirectorios()
        Dim db = Enlace()
        ' The folder is addressed by its lower-case key, and the path is stored under
        ' RutaProtocolos in the [Otros] section.
        db.Carpetas.Carpeta("protocolos") = Path.Combine(_raiz, "Datos", "Protocol")
        Assert.Equal(Path.Combine(_raiz, "Datos", "Protocol"), Ini("Notarnet.ini").ReadEntry("Otros", "RutaProtocolos"))
        Assert.Equal(Path.Combine(_raiz, "Datos"), db.Carpetas.RaizServidor)
        ' A key that names no folder returns Nothing rather than throwing.
        Assert.Null(db.Carpetas.Carpeta("NoEsCarpeta"))
        Assert.Contains("Gestion", db.Carpetas.Carpetas_ComoArray)

        Dim servidor = Path.Combine(_raiz, "Servidor")
        ' Moving the server root relocates the folders beneath it: Datos becomes servidor\Datos
        ' and Protocolos becomes servidor\Protocol, whatever they were before.
        Assert.True(db.Carpetas.AsignarRutaRaizServidor(servidor))
        Assert.Equal(servidor & "\Datos", db.Carpetas.Datos)
        Assert.Equal(servidor & "\Protocol", db.Carpetas.Protocolos)
        ' The move also rewrites Notaruta.ini: slot 0 of the directory administrator holds
        ' "&Protocolos" with its new path, and slot 2 holds the extension "*.doc".
        Dim notaruta = Ini("Notaruta.ini")
        Assert.Equal("&Protocolos", notaruta.ReadEntry("AdministradorDirectorios", "DirName0"))
        Assert.Equal(servidor & "\Protocol", notaruta.ReadEntry("AdministradorDirectorios", "DirPath0"))
        Assert.Equal("*.doc", notaruta.ReadEntry("AdministradorDirectorios", "DirExt2"))
        Assert.True(db.Carpetas.AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Modelos).EsFija)
        ' Slot 50 is not one of the fixed directories, so its entry reports EsFija as False.
        Assert.False(db.Carpetas.AdministradorDirectorios.Entrada(CType(50, IPrileMex.AdmDirDirectoriosFijos)).EsFija)

        Assert.True(db.Carpetas.AsignarRutaRaizPuesto(Path.Combine(_raiz, "Puesto")))
        ' The workstation's preparation documents are derived as RaizPuesto\Trabajo\DocPrep.
        Assert.Equal(Path.Combine(_raiz, "Puesto") & "\Trabajo\DocPrep", db.Carpetas.DocumentosPreparacion)
        Assert.Equal(Path.Combine(_raiz, "Puesto"), db.Carpetas.RaizPuesto)
    End Sub

    <Fact>
    Public Sub VerificarCarpetas_SeparaErroresYAvisosPorLaImportanciaDeCadaCarpeta()
        Dim db = Enlace()
        db.Carpetas.Gestion = Path.Combine(_raiz, "Gestion")
        ' The three arrays go in as Nothing and are filled by the call.
        Dim errores() As String = Nothing, avisos() As String = Nothing, ignorar() As String = Nothing
        ' The result is False because at least one error is reported. Gestion points at a folder
        ' that does not exist, and Protocolos has no path at all.
        Assert.False(db.Carpetas.VerificarCarpetasNoIU(errores, avisos, ignorar))
        Assert.Contains("El directorio ClsCarpetasENotarnet.Gestion no existe o no es accesible: " & Path.Combine(_raiz, "Gestion"), errores)
        Assert.Contains("El directorio ClsCarpetasENotarnet.Protocolos no está configurado", errores)
        ' The trailing space limits the match to that exact property name. The data folder exists,
        ' so it gives no error, while a missing Log folder only counts as a warning.
        Assert.DoesNotContain(errores, Function(e) e.Contains("ClsCarpetasENotarnet.Datos "))
        Assert.Contains(avisos, Function(a) a.Contains(".Log "))

        Directory.CreateDirectory(Path.Combine(_raiz, "Gestion"))
        ' Once the Gestion folder exists, a second run no longer lists it among the errors.
        db.Carpetas.VerificarCarpetasNoIU(errores, avisos, ignorar)
        Assert.DoesNotContain(errores, Function(e) e.Contains("ClsCarpetasENotarnet.Gestion "))
    End Sub

    <Fact>
    Public Sub ArchivosOtrosImpExpNotariaYNotarios_LeenYEscribenSusArchivosIni()
        Dim db = Enlace()
        db.Carpetas.Gestion = Path.Combine(_raiz, "Gestion")
        ' ExpedientesMdb is derived from the Gestion folder, while NotarioMdb is derived from the
        ' data folder set in the constructor.
        Assert.Equal(Path.Combine(_raiz, "Gestion", "Expedien.mdb"), db.Archivos.ExpedientesMdb)
        Assert.Equal(Path.Combine(_datos, "Notario.mdb"), db.Archivos.NotarioMdb)

        db.Otros.TipoLetra = "Arial"
        db.Otros.TipoDireccionCompleto = True
        db.Otros.Serie_UltimoNumero = "41"
        ' The Otros values are spread over three files. TipoLetra goes to Notarnet.ini,
        ' UltimoNumero to Serie.ini in the configuration folder, and TipoDireccionCompleto to
        ' Configuraciongeneral.ini in the data folder.
        Assert.Equal("Arial", Ini("Notarnet.ini").ReadEntry("Otros", "TipoLetra"))
        Assert.True(db.Otros.TipoDireccionCompleto_Inicializado)
        Assert.Equal("41", Ini("Serie.ini").ReadEntry("serie", "UltimoNumero"))
        Dim general As New ClsIni(Path.Combine(_datos, "Configuraciongeneral.ini"))
        Assert.NotEqual("", general.ReadEntry("Configuracion", "TipoDireccionCompleto"))
        ' With nothing stored, the value reads as Si, and after that first read the general file
        ' holds "1" for it.
        Assert.Equal(ISollaRa.EnumActLey10_2010.Si, db.Otros.ActLey10_2010)
        Assert.Equal("1", general.ReadEntry("Sociedades", "ActLey10_2010"))
        ' The INI is written directly, bypassing the root, to show that the root rereads the file:
        ' the stored 7 comes back as Personalizado.
        general.WriteEntry("Sociedades", "ActLey10_2010", "7")
        Assert.Equal(ISollaRa.EnumActLey10_2010.Personalizado, db.Otros.ActLey10_2010)
        ' Both flags read True when nothing has been stored for them.
        Assert.True(db.Otros.PartesActas_MarcarComoEnviadoSiAvisos)
        Assert.True(db.Otros.AbrirExpedientesAlIniciar)

        db.Otros.ListaMarcadores.Entrada(0) = "Comparecen"
        db.Otros.ListaMarcadores.Entrada(1) = "Otorgan"
        ' The marker entries are joined in index order with the given separator.
        Assert.Equal("Comparecen|Otorgan", db.Otros.ListaMarcadores.Lista("|"))

        ' The first argument names the section in Configuraciongeneral.ini, and the Contrato type
        ' is stored under the key MSysEscrituras.
        db.ImpExp.CorrespondenciaIdNotario("CUV7", IPrileMex.TipoDocImpExp.Contrato) = "31"
        Assert.Equal("31", general.ReadEntry("CUV7", "MSysEscrituras"))
        ' A section that holds no mapping gives an empty string.
        Assert.Equal("", db.ImpExp.CorrespondenciaIdNotario("CUV8", IPrileMex.TipoDocImpExp.Escritura))
        ' Assert.Throws requires exactly System.Exception, so the Expediente type has to raise
        ' that base type and not a subclass.
        Assert.Throws(Of Exception)(Function() db.ImpExp.CorrespondenciaIdNotario("CUV7", IPrileMex.TipoDocImpExp.Expediente))

        db.Notaria.Nombre = "Notaría Centro"
        Assert.Equal("Notaría Centro", Ini("Notarnet.ini").ReadEntry("Notaria", "Nombre"))
        ' Each notary is written as "Notario n", and NumeroNotarios counts the two that were set.
        db.Notarios.Nombre(1) = "Ana Pérez"
        db.Notarios.Nombre(2) = "Luis Gil"
        Assert.Equal(2, db.Notarios.NumeroNotarios)
        Assert.Equal("Luis Gil", Ini("Notarnet.ini").ReadEntry("Notarios", "Notario 2"))
    End Sub

    <Fact>
    Public Sub ImpresorasYContadores_PerfilesEnNotarnetIniYContadoresEnImpresorIni()
        Dim db = Enlace()
        db.Impresoras.Matriz.Nombre = "Laser 1"
        db.Impresoras.Matriz.Bandeja = "2"
        ' Each printer profile is a section of Notarnet.ini named by its Identificador.
        Assert.Equal("Laser 1", Ini("Notarnet.ini").ReadEntry(db.Impresoras.Matriz.Identificador, "Impresora"))
        ' Looking a profile up by its identifier returns the same instance the Matriz property
        ' gave.
        Assert.Same(db.Impresoras.Matriz, db.Impresoras.Impresora(db.Impresoras.Matriz.Identificador))
        Assert.Equal(10, db.Impresoras.Impresoras_ComoArray.Length)

        Directory.CreateDirectory(Path.Combine(_raiz, "Datos", "Fax"))
        ' A new root is created after the Fax folder exists, so that its print counters are first
        ' reached with the folder in place. Folio writes impresor.ini there, in a section named
        ' after the printer.
        db = Enlace()
        db.ContadoresImpresion.Folio("Matriz") = "120"
        Dim impresor As New ClsIni(Path.Combine(_raiz, "Datos", "Fax", "impresor.ini"))
        Assert.Equal("120", impresor.ReadEntry("Matriz", "FOLIO"))
    End Sub

    <Fact>
    Public Sub Campos_ArchivoQueFaltaSeHaceDeLosValoresPorDefectoYSeGuardaCadaCambio()
        Dim db = Enlace()
        ' Reaching Prestamo when Prestamo.ini is missing creates that file from the defaults, with
        ' 100 fields.
        Dim prestamo = db.Campos.Prestamo
        Assert.True(File.Exists(Path.Combine(_conf, "Prestamo.ini")))
        Assert.Equal(100, prestamo.NumeroCampos)
        Assert.Equal(13, db.Campos.DevolverObjetosCampos().Length)
        ' Looking a field object up by its type constant returns the same instance as the named
        ' property.
        Assert.Same(db.Campos.Otorgantes, db.Campos.DevolverObjetoCampos(db.Campos.Constantes.C_TIPOOTO))

        ' The name of field 0 is taken from the file's own [ListaCampos], so the test does not
        ' depend on what the defaults are.
        Dim campo = db.Campos.Testamentos.CampoPorNombre(Ini("Testam.ini").ReadEntry("ListaCampos", "0"))
        ' Setting Valor writes straight to the [Valores] section, under the field's name.
        campo.Valor = "Abierto"
        Assert.Equal("Abierto", Ini("Testam.ini").ReadEntry("Valores", campo.Nombre))
    End Sub

    <Fact>
    Public Sub Campos_ArchivoConHuecosSeRenumeraYGuardaCopia()
        ' The list has a gap, with entries 0 and 2 and Ultimo set to 3. The lines are separated by
        ' vbLf only.
        File.WriteAllText(Path.Combine(_conf, "CompVent.ini"), "[ListaCampos]" & vbLf & "0=Gastos" & vbLf & "2=Posesion" & vbLf & "Ultimo=3" & vbLf & "[Valores]" & vbLf & "Posesion=Inmediata" & vbLf)
        Dim db = Enlace()
        ' Loading renumbers the list without gaps: 0=Gastos, 2=Posesion becomes 0=Gastos,
        ' 1=Posesion, Ultimo goes from 3 to 2, and NumeroCampos is 2.
        Assert.Equal(2, db.Campos.Compraventas.NumeroCampos)
        Dim compvent = Ini("CompVent.ini")
        Assert.Equal("Posesion", compvent.ReadEntry("ListaCampos", "1"))
        Assert.Equal("2", compvent.ReadEntry("ListaCampos", "Ultimo"))
        Assert.Equal("Inmediata", db.Campos.Compraventas.CampoPorNombre("Posesion").Valor)
        ' The file as it was before renumbering is kept as CompVent.ini.bak, and no .new file
        ' remains afterwards.
        Assert.Contains("2=Posesion", File.ReadAllText(Path.Combine(_conf, "CompVent.ini.bak")))
        Assert.False(File.Exists(Path.Combine(_conf, "CompVent.ini.new")))
    End Sub
    ''' <summary>
    ''' The workstation's folder of the unique index: the NIU server's setting when the INI names
    ''' none (the NIU stand-in reads HKCU\Software\NIU), and the INI's once it is written.
    ''' </summary>
    <Fact>
    Public Sub IndiceUnico_PuestoDelServidorNIUYFechasEnLaConfiguracion()
        Dim niu = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\NIU")
        ' Any earlier registry value is saved so that the Finally block can restore it, or delete
        ' the value if there was none.
        Dim anterior = niu.GetValue("Path")
        niu.SetValue("Path", Path.Combine(_raiz, "PuestoNIU"))
        ' This folder under the server root's Instalar\Notarnet\Gestion\NIU is created before the
        ' root is made.
        Directory.CreateDirectory(Path.Combine(_raiz, "Datos", "Instalar", "Notarnet", "Gestion", "NIU"))
        Try
            Dim db = Enlace()
            Assert.Equal(Path.Combine(_raiz, "PuestoNIU"), db.IndiceUnico.Carpetas.Puesto)
            ' Once the workstation folder is written to the INI, it takes precedence over the
            ' registry value.
            db.IndiceUnico.Carpetas.Puesto = Path.Combine(_raiz, "Puesto")
            Assert.Equal(Path.Combine(_raiz, "Puesto"), db.IndiceUnico.Carpetas.Puesto)
        Finally
            ' This runs even if an assertion fails, so the user's registry is always left as it
            ' was found.
            If anterior Is Nothing Then niu.DeleteValue("Path") Else niu.SetValue("Path", anterior)
            niu.Dispose()
        End Try
        Dim db2 = Enlace()
        db2.IndiceUnico.FechaActualizarNIU = "01/02/2026"
        db2.IndiceUnico.IgnorarActualizacionServidor = True
        ' The update date is stored as text in [Actualizar-NIU] Fecha of the general file in the
        ' data folder.
        Assert.Equal("01/02/2026", New ClsIni(Path.Combine(_datos, "Configuraciongeneral.ini")).ReadEntry("Actualizar-NIU", "Fecha"))
        ' A new root reads the flag back, so the flag is persisted and not merely held in memory.
        Assert.True(Enlace().IndiceUnico.IgnorarActualizacionServidor)
        Assert.Equal(Path.Combine(_datos, "IndiceUnico"), db2.IndiceUnico.Carpetas.Raiz)
    End Sub

    ''' <summary>
    ''' OVC: the installer of the server's OVC folder (named in its version.ini) is run silently
    ''' when no version is installed, and the day's check is noted. The update's download starts
    ''' from the FTP address in cv.mdb (Jet), which can't be read here: without cv.mdb it stops there.
    ''' </summary>
    <Fact>
    Public Sub OVC_InstalaElPaqueteDelServidorYAnotaLaRevisionDelDia()
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        ' Spanish culture makes the date that the checks store and compare take the form
        ' dd/MM/yyyy, which the assertion below relies on. The Finally block restores the thread's
        ' culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            Dim db = Enlace()
            Dim ovc = db.OVC.CarpetaOVC
            Directory.CreateDirectory(ovc)
            ' Archivo in version.ini names the installer file inside the OVC folder.
            Call New ClsIni(Path.Combine(ovc, "version.ini")).WriteEntry("Principal", "Archivo", "instalar.sh")
            Dim instalador = Path.Combine(ovc, "instalar.sh")
            ' The script writes its first argument to instalado.txt, so the test can see which
            ' switch the installer was started with.
            File.WriteAllText(instalador, "#!/bin/sh" & vbLf & "echo ""$1"" > """ & Path.Combine(_raiz, "instalado.txt") & """" & vbLf)
            ' The script must be executable before the root can start it.
            Using chmod = Process.Start("chmod", "+x """ & instalador & """")
                chmod.WaitForExit()
            End Using
            Assert.Equal(instalador, db.OVC.PathInstalador)
            ' An entry that holds the package's folder on the server: the download keeps its name alone.
            Call New ClsIni(Path.Combine(ovc, "version.ini")).WriteEntry("Principal", "Archivo", "paquetes/instalar.sh")
            Assert.Equal(instalador, db.OVC.PathInstalador)
            Dim mensaje As String = ""
            Assert.True(db.OVC.InstalarActualizar(mensaje), mensaje)
            ' InstalarActualizar starts the installer with the single argument /SILENT.
            Assert.Equal("/SILENT", File.ReadAllText(Path.Combine(_raiz, "instalado.txt")).Trim())

            ' The daily check reads False until AsignarRevisionHoy stores today's date in
            ' [OVC-Notarnet] Fecha.
            Assert.False(db.OVC.RevisadaHoy())
            db.OVC.AsignarRevisionHoy()
            Assert.True(db.OVC.RevisadaHoy())
            Assert.Equal(Date.Today.ToString("dd/MM/yyyy"), New ClsIni(Path.Combine(_datos, "Configuraciongeneral.ini")).ReadEntry("OVC-Notarnet", "Fecha"))
            db.ActiveX.AsignarRegistroHoy()
            Assert.True(db.ActiveX.RegistradosHoy())
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            ' A date stored under the Spanish culture is still recognized as today after the
            ' culture changes to en-US.
            Assert.True(db.ActiveX.RegistradosHoy())

            File.Delete(instalador)
            ' With the installer gone, the download is attempted and fails, and the message
            ' mentions the CV folder.
            Assert.False(db.OVC.DescargarActualizacion(mensaje))
            Assert.Contains(db.CV.DirectorioCv, mensaje)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    ''' <summary>
    ''' AbrirConfDirectorios as the main application calls it (019's modal dialog, under Xvfb): a
    ''' timer of the test reads the saved folders in its boxes, picks a new data folder through the
    ''' button's folder dialog and closes it.
    ''' </summary>
    <Fact>
    Public Sub AbrirConfDirectorios_MuestraLasCarpetasYGuardaLaElegida()
        Dim db = Enlace()
        Dim nueva = Path.Combine(_raiz, "DatosNuevos")
        Directory.CreateDirectory(nueva)
        db.Carpetas.Gestion = Path.Combine(_raiz, "Gestion")
        ' pasos counts the timer ticks, and mostradas collects the texts shown in the dialog's
        ' boxes.
        Dim mostradas As New List(Of String), pasos = 0
        ' A WinForms timer ticks on the UI thread, so its handler keeps running inside the modal
        ' loop of AbrirConfDirectorios.
        Using reloj As New Timer With {.Interval = 300}
            AddHandler reloj.Tick,
                Sub()
                    pasos += 1
                    Dim formularios = Application.OpenForms.Cast(Of Form)().ToList()
                    Dim conf = formularios.FirstOrDefault(Function(f) TypeOf f Is ElvoLio.frmConfDirectorios)
                    ' Any open form other than the configuration form is taken to be the folder
                    ' dialog.
                    Dim dialogo = formularios.FirstOrDefault(Function(f) f IsNot conf)
                    ' After 40 ticks of 300 ms, about 12 seconds, every form is closed so the
                    ' modal call cannot hang the test.
                    If pasos > 40 Then
                        formularios.ForEach(Sub(f) f.Close())
                    ElseIf dialogo IsNot Nothing Then
                        Todos(dialogo).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                    ElseIf conf IsNot Nothing AndAlso mostradas.Count = 0 Then
                        mostradas.Add(conf.Controls.Find("tbDirDatos", True)(0).Text)
                        mostradas.Add(conf.Controls.Find("tbDirGestion", True)(0).Text)
                        ' The box is set to the new folder, so the folder dialog's OK keeps it.
                        conf.Controls.Find("tbDirDatos", True)(0).Text = nueva
                        Dim boton = DirectCast(conf.Controls.Find("btnSelDirDatos", True)(0), Button)
                        ' The click is posted with BeginInvoke so this tick handler returns before
                        ' the button's dialog opens its own modal loop.
                        conf.BeginInvoke(New Action(AddressOf boton.PerformClick))
                    ElseIf conf IsNot Nothing Then
                        ' The form is closed only once the boxes have been read and no folder
                        ' dialog remains open.
                        conf.Close()
                    End If
                End Sub
            reloj.Start()
            db.AbrirConfDirectorios()
            reloj.Stop()
        End Using
        Assert.Equal({_datos, Path.Combine(_raiz, "Gestion")}, mostradas)
        Assert.Equal(nueva, Ini("Notarnet.ini").ReadEntry("Otros", "RutaDatos"))
    End Sub

    ''' <summary>
    ''' The policies' root (ClsPolizas, also made by COM): a policy's folder under the scanned
    ''' policies' folder by year, notary and number range, made as it is first used, and its data INI.
    ''' </summary>
    <Fact>
    Public Sub Polizas_DatosDeUnaPolizaEnSuCarpetaPorAnioNotarioYNumero()
        Dim polizas As IPrileMex.IPolizas = CreateObject("PrileMex.ClsPolizas")
        polizas.DirectorioRaizConf = _conf
        polizas.Carpetas.DocUni.Polizas = Path.Combine(_raiz, "Polizas")
        Directory.CreateDirectory(Path.Combine(_raiz, "Polizas"))
        ' The number of notaries is set to "2" before any path is built.
        polizas.Otros.Notarios = "2"
        ' The relative path is made of a year folder, a notary folder and the range folder
        ' N-1-1500, followed by the full number. Passing False still creates the folder, as the
        ' next assertion shows.
        Assert.Equal("23\Nota01\N-1-1500\01230045", polizas.Archivos.cRutaPolizas("01230045", False))
        Assert.True(Directory.Exists(Path.Combine(_raiz, "Polizas", "23", "Nota01", "N-1-1500")))
        Dim ini = Path.Combine(_raiz, "Polizas", "23", "Nota01", "N-1-1500", "01230045.ini")
        ' The policy's data object writes FechaFirma into the number's INI, under [DatosPoliza].
        polizas.NewDatosPolizaFromNumeroCompleto("01230045").FechaFirma = "03/04/2023"
        Assert.Equal("03/04/2023", New ClsIni(ini).ReadEntry("DatosPoliza", "FechaFirma"))
        ' Loading the policy back from the INI path reads the same value.
        Assert.Equal("03/04/2023", polizas.NewDatosPolizaFromPath(ini).FechaFirma)
        ' The protocol number is the last four digits of the full number, which gives 0045.
        Assert.Equal("0045", polizas.Archivos.ExtraerNumeroDeProtocoloCompleto("01230045"))
    End Sub

    ''' <summary>
    ''' The identity root (ClsIdentidad, by COM): the scanning module's folders in Notarnet.ini, Word's
    ''' startup folder under Textos, and their check, where the Windows folder is an error and the
    ''' module's log a warning.
    ''' </summary>
    <Fact>
    Public Sub Identidad_CarpetasDelModuloDeEscaneoYSuVerificacion()
        Dim identidad As IPrileMex.IIdentidad = CreateObject("PrileMex.ClsIdentidad")
        identidad.DirectorioRaizConf = _conf
        identidad.Carpetas.InstalacionDI = Path.Combine(_raiz, "EscanDI")
        ' InstalacionDI is stored in Notarnet.ini under [ModuloEscan] RutaInstalacionDI.
        Assert.Equal(Path.Combine(_raiz, "EscanDI"), Ini("Notarnet.ini").ReadEntry("ModuloEscan", "RutaInstalacionDI"))
        ' The Log folder is derived as InstalacionDI\Log.
        Assert.Equal(Path.Combine(_raiz, "EscanDI", "Log"), identidad.Carpetas.Log)
        identidad.Carpetas.Textos = Path.Combine(_raiz, "Textos")
        Directory.CreateDirectory(Path.Combine(_raiz, "Textos", "Inicio"))
        Assert.Equal(Path.Combine(_raiz, "Textos", "Inicio"), identidad.Carpetas.TextosInicioWord)
        Dim errores() As String = Nothing, avisos() As String = Nothing, ignorar() As String = Nothing
        ' The check returns True even though there are warnings, and leaves errores as Nothing
        ' rather than an empty array.
        Assert.True(identidad.Carpetas.VerificarCarpetasNoIU(errores, avisos, ignorar))
        Assert.Null(errores)
        Assert.Contains("El directorio ClsCarpetasIdentidad.Log no existe o no es accesible: " & Path.Combine(_raiz, "EscanDI", "Log"), avisos)
        ' The Windows folder is taken from %windir%, so pointing the variable at a missing folder
        ' turns that check into an error. Dispose restores the variable.
        Environment.SetEnvironmentVariable("windir", Path.Combine(_raiz, "no existe"))
        Assert.False(identidad.Carpetas.VerificarCarpetasNoIU(errores, avisos, ignorar))
        Assert.Contains(errores, Function(e) e.StartsWith("El directorio ClsCarpetasIdentidad.Windows no existe"))
    End Sub

    Private Shared Function Todos(control As Control) As IEnumerable(Of Control)
        ' The search goes depth first: each child comes before its own descendants, so controls at
        ' any depth are reached.
        Return control.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Todos(c)))
    End Function
End Class
