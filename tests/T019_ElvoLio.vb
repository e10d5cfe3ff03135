Imports System.IO
Imports DalneRel
Imports ElvoLio

' The configuration root as the main application creates it, over a configuration folder whose
' Notarnet.ini names the data folder (RutaDatos): Configuraciongeneral.ini beside it, Fax.ini and
' impresor.ini in its parent's Fax folder (an installation holds it). %APPDATA% (Mono:
' XDG_CONFIG_HOME), where ConfiguracionLocal.ini is kept, is pointed at a fresh folder.
<Collection("AppData")>
Public Class T019_ElvoLio
    Implements IClassFixture(Of FtpServer), IDisposable

    ''' <summary>
    ''' The server shared by the class's tests. It is injected only so the constructor signature
    ''' matches the fixture.
    ''' </summary>
    Private ReadOnly _ftp As FtpServer
    ''' <summary>
    ''' Test layout under _raiz: Conf holds the configuration folder's INI files, and Datos\Config
    ''' is the data folder named by RutaDatos, so Datos is its parent and Datos\Fax a sibling.
    ''' </summary>
    Private ReadOnly _raiz As String = TempFolder.Create()
    Private ReadOnly _conf As String = Path.Combine(_raiz, "Conf")
    Private ReadOnly _datos As String = Path.Combine(_raiz, "Datos", "Config")
    ''' <summary>
    ''' The value from before the test. Dispose restores it, because the constructor changes it for
    ''' the whole process.
    ''' </summary>
    Private ReadOnly _xdg As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")

    Public Sub New(ftp As FtpServer)
        _ftp = ftp
        ' ConfiguracionLocal.ini ends up under this folder, in Notarnet\NotarnetConfig, as
        ' Otros_CadaValorEnSuArchivo checks.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(_raiz, "appdata"))
        Directory.CreateDirectory(_conf)
        Directory.CreateDirectory(_datos)
        ' Fax.ini and impresor.ini are written into Datos\Fax, so the folder must exist before any
        ' test writes them.
        Directory.CreateDirectory(Path.Combine(_raiz, "Datos", "Fax"))
        ' Every EnlaceNotarnet built later reads RutaDatos from the Otros section to find its data
        ' folder.
        Ini("Notarnet.ini").WriteEntry("Otros", "RutaDatos", _datos)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _xdg)
    End Sub

    Private Function Ini(nombre As String) As ClsIni
        Return New ClsIni(Path.Combine(_conf, nombre))
    End Function

    <Fact>
    Public Sub Raiz_CreadaPorComSobreWindirLeeYEscribeNotarnetIni()
        Dim windir = Environment.GetEnvironmentVariable("windir")
        ' With windir pointed at _conf, the object created through COM takes _conf as its
        ' configuration root, as the assertion shows. The variable is process-wide, so Finally
        ' puts it back.
        Environment.SetEnvironmentVariable("windir", _conf)
        Try
            ' Late binding by ProgID, so the class must be registered for COM.
            Dim enlace = CreateObject("ElvoLio.EnlaceNotarnet")
            Assert.Equal(_conf, enlace.DirectorioRaizConf)
            ' The setter writes straight to Notarnet.ini, section "Título Ventana", key "Título".
            enlace.TituloVentana = "Notaría de Prueba"
            Assert.Equal("Notaría de Prueba", Ini("Notarnet.ini").ReadEntry("Título Ventana", "Título"))
            Assert.Equal("ElvoLio", enlace.Nombre)
        Finally
            Environment.SetEnvironmentVariable("windir", windir)
        End Try
        ' A configuration folder that does not exist makes the constructor throw.
        Assert.Throws(Of Exception)(Function() New EnlaceNotarnet(Path.Combine(_raiz, "no existe")))
    End Sub

    <Fact>
    Public Sub Carpetas_CadaCarpetaEnSuClaveYElAdministradorDeDirectorios()
        Dim enlace As New EnlaceNotarnet(_conf)
        enlace.Carpetas.Gestion = Path.Combine(_raiz, "Gestion")
        ' Carpeta takes a folder name in any case and writes the same key as the named property,
        ' so "protocolos" lands as RutaProtocolos under Otros.
        enlace.Carpetas.Carpeta("protocolos") = Path.Combine(_raiz, "Protocolos")
        Assert.Equal(Path.Combine(_raiz, "Gestion"), enlace.Carpetas.Carpeta("GESTION"))
        Assert.Equal(Path.Combine(_raiz, "Protocolos"), Ini("Notarnet.ini").ReadEntry("Otros", "RutaProtocolos"))
        ' RaizServidor is the parent of the data folder: Datos\Config gives Datos.
        Assert.Equal(Path.Combine(_raiz, "Datos"), enlace.Carpetas.RaizServidor)
        ' An unknown folder name returns Nothing rather than throwing.
        Assert.Null(enlace.Carpetas.Carpeta("NoEsCarpeta"))
        Assert.Contains("Gestion", enlace.Carpetas.Carpetas_ComoArray)
        ' ExpedientesMdb is Expedien.mdb inside Gestion, so it follows whatever Gestion is set to.
        Assert.Equal(Path.Combine(_raiz, "Gestion", "Expedien.mdb"), enlace.Archivos.ExpedientesMdb)

        ' Each property set on an entry goes straight to Notaruta.ini, section
        ' AdministradorDirectorios, in keys DirName, DirPath and DirExt suffixed with the entry
        ' number (16 for Modelos, as the keys show).
        Dim entrada = enlace.Carpetas.AdministradorDirectorios.Entrada(AdmDirDirectoriosFijos.Modelos)
        entrada.Nombre = "Modelos"
        entrada.Path = Path.Combine(_raiz, "Modelos")
        entrada.Extension = "dot"
        Dim notaruta = Ini("Notaruta.ini")
        Assert.Equal("Modelos", notaruta.ReadEntry("AdministradorDirectorios", "DirName16"))
        Assert.Equal(Path.Combine(_raiz, "Modelos"), notaruta.ReadEntry("AdministradorDirectorios", "DirPath16"))
        Assert.Equal("dot", notaruta.ReadEntry("AdministradorDirectorios", "DirExt16"))
        Assert.True(entrada.EsFija)
        ' A number outside the fixed list still yields an entry, with EsFija False.
        Assert.False(enlace.Carpetas.AdministradorDirectorios.Entrada(CType(50, AdmDirDirectoriosFijos)).EsFija)
    End Sub

    <Fact>
    Public Sub VerificarCarpetas_SeparaErroresAvisosYCarpetasQueFaltan()
        Dim enlace As New EnlaceNotarnet(_conf)
        enlace.Carpetas.Gestion = Path.Combine(_raiz, "Gestion")
        Dim errores() As String = Nothing, avisos() As String = Nothing, ignorar() As String = Nothing
        ' The three arrays are filled ByRef, and the result stays False while any error is listed.
        ' A folder that is set but missing and a folder that is not set give different messages.
        Assert.False(enlace.Carpetas.VerificarCarpetasNoIU(errores, avisos, ignorar))
        Assert.Contains("El directorio ClsCarpetas.Gestion no existe o no es accesible: " & Path.Combine(_raiz, "Gestion"), errores)
        Assert.Contains("El directorio ClsCarpetas.Protocolos no está configurado", errores)
        ' Datos exists, so no error names it. The trailing space keeps the check from matching
        ' longer names that begin with Datos.
        Assert.DoesNotContain(errores, Function(e) e.Contains("ClsCarpetas.Datos "))

        Directory.CreateDirectory(Path.Combine(_raiz, "Gestion"))
        Assert.False(enlace.Carpetas.VerificarCarpetasNoIU(errores, avisos, ignorar))
        ' Once Gestion exists, its error goes away. The result stays False because other folders
        ' are still unset.
        Assert.DoesNotContain(errores, Function(e) e.Contains("ClsCarpetas.Gestion "))
    End Sub

    ''' <summary>
    ''' AbrirConfDirectorios as the main application calls it (a modal dialog under Xvfb): a timer
    ''' of the test reads the saved folders in its boxes, picks a new data folder through the
    ''' button's folder dialog and closes it.
    ''' </summary>
    <Fact>
    Public Sub AbrirConfDirectorios_MuestraLasCarpetasYGuardaLaElegida()
        Dim enlace As New EnlaceNotarnet(_conf)
        Dim nueva = Path.Combine(_raiz, "DatosNuevos")
        Directory.CreateDirectory(nueva)
        enlace.Carpetas.Gestion = Path.Combine(_raiz, "Gestion")
        ' State shared between the test body and the tick handler; it is checked after the modal
        ' window returns.
        Dim mostradas As New List(Of String), imagenes As Boolean = False, pasos = 0
        ' A WinForms Timer ticks on the thread that runs the modal loop, so its handler can reach
        ' the forms while AbrirConfDirectorios blocks.
        Using reloj As New Timer With {.Interval = 300}
            AddHandler reloj.Tick,
                Sub()
                    pasos += 1
                    Dim formularios = Application.OpenForms.Cast(Of Form)().ToList()
                    Dim conf = formularios.FirstOrDefault(Function(f) TypeOf f Is frmConfDirectorios)
                    Dim dialogo = formularios.FirstOrDefault(Function(f) f IsNot conf)
                    ' After 40 ticks (about 12 s at 300 ms), every open form is closed, so a stuck
                    ' dialog cannot hang the run.
                    If pasos > 40 Then
                        formularios.ForEach(Sub(f) f.Close())
                    ElseIf dialogo IsNot Nothing Then
                        Todos(dialogo).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                    ElseIf conf IsNot Nothing AndAlso mostradas.Count = 0 Then
                        mostradas.Add(conf.Controls.Find("tbDirDatos", True)(0).Text)
                        mostradas.Add(conf.Controls.Find("tbDirGestion", True)(0).Text)
                        imagenes = DirectCast(conf.Controls.Find("btnSelDirDatos", True)(0), Button).Image IsNot Nothing
                        conf.Controls.Find("tbDirDatos", True)(0).Text = nueva
                        Dim boton = DirectCast(conf.Controls.Find("btnSelDirDatos", True)(0), Button)
                        ' BeginInvoke posts the click, so the folder dialog opens after this tick
                        ' returns instead of inside the handler.
                        conf.BeginInvoke(New Action(AddressOf boton.PerformClick))
                    ElseIf conf IsNot Nothing Then
                        ' The paths are recorded and no dialog is open, so closing the window lets
                        ' AbrirConfDirectorios return.
                        conf.Close()
                    End If
                End Sub
            reloj.Start()
            enlace.Carpetas.AbrirConfDirectorios()
            reloj.Stop()
        End Using
        ' The boxes showed the data folder from RutaDatos and the Gestion folder set above.
        Assert.Equal({_datos, Path.Combine(_raiz, "Gestion")}, mostradas)
        Assert.True(imagenes)
        ' The chosen folder is saved as RutaDatos under Otros; it is read back with a different
        ' key case.
        Assert.Equal(nueva, Ini("Notarnet.ini").ReadEntry("Otros", "rutadatos"))
    End Sub

    Private Shared Function Todos(control As Control) As IEnumerable(Of Control)
        ' Recursive and depth-first: each control comes first, followed by all of its descendants.
        Return control.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Todos(c)))
    End Function

    <Fact>
    Public Sub Otros_CadaValorEnSuArchivo()
        Dim enlace As New EnlaceNotarnet(_conf)
        enlace.Otros.TipoLetra = "Arial"
        ' Each grouped property writes its own section: FormatoFecha.Negrita goes to section
        ' FormatoFecha, key Negrita.
        enlace.Otros.FormatoFecha.Negrita = "1"
        enlace.Otros.NumPeticionFax = "41"
        enlace.Otros.Serie_UltimoNumero = "2026/7"
        enlace.Otros.Mensajes.AlProtocolo = "Revisar"
        enlace.Notaria.Nombre = "Notaría Mayor"
        enlace.Notarios.Nombre(1) = "Ana Ruiz"
        ' Nombre(n) writes key "Notario n" under Notarios. Two names set make NumeroNotarios 2.
        enlace.Notarios.Nombre(2) = "Luis Gil"
        enlace.Archivos.BdControlIntervenciones = "consultas.mdb"
        Dim notarnet = Ini("Notarnet.ini")
        Assert.Equal("Arial", notarnet.ReadEntry("Otros", "TipoLetra"))
        Assert.Equal("1", notarnet.ReadEntry("FormatoFecha", "Negrita"))
        Assert.Equal("Notaría Mayor", notarnet.ReadEntry("Notaria", "Nombre"))
        Assert.Equal("Luis Gil", notarnet.ReadEntry("Notarios", "Notario 2"))
        Assert.Equal(2, enlace.Notarios.NumeroNotarios)
        ' NumPeticionFax is kept in Datos\Fax\Fax.ini, section and key both "fax".
        Assert.Equal("41", New ClsIni(Path.Combine(_raiz, "Datos", "Fax", "Fax.ini")).ReadEntry("fax", "fax"))
        Assert.Equal("2026/7", Ini("Serie.ini").ReadEntry("serie", "UltimoNumero"))
        ' BdControlIntervenciones is kept in the data folder's Configuraciongeneral.ini, not in
        ' Notarnet.ini.
        Assert.Equal("consultas.mdb", New ClsIni(Path.Combine(_datos, "Configuraciongeneral.ini")).ReadEntry("Datos Externos", "RutaConsultas-BdExterna"))
        ' Mensajes values are per-user, so they go under the XDG_CONFIG_HOME folder set in the
        ' constructor.
        Dim local = Path.Combine(_raiz, "appdata", "Notarnet", "NotarnetConfig", "ConfiguracionLocal.ini")
        Assert.Equal("Revisar", New ClsIni(local).ReadEntry("Mensajes", "AlProtocolo"))

        ' While unset, the property reads True but the _Inicializado flag stays False. Only a
        ' write sets the flag.
        Assert.True(enlace.Otros.PartesActas_MarcarComoEnviadoSiAvisos)
        Assert.False(enlace.Otros.PA_MarcarEnviadoSiAvisos_Inicializado)
        enlace.Otros.PartesActas_MarcarComoEnviadoSiAvisos = False
        Assert.False(enlace.Otros.PartesActas_MarcarComoEnviadoSiAvisos)
        Assert.True(enlace.Otros.PA_MarcarEnviadoSiAvisos_Inicializado)

        Ini("Listamar.ini").WriteEntry("listademarcadores", "0", "Comparecencia")
        Ini("Listamar.ini").WriteEntry("listademarcadores", "1", "Otorgamiento")
        Ini("Listamar.ini").WriteEntry("listademarcadores", "Ultimo", "1")
        ' Lista joins entries 0 through Ultimo with the given separator, so Ultimo is the last
        ' index (1 here), not a count.
        Assert.Equal("Comparecencia|Otorgamiento", enlace.Otros.ListaMarcadores.Lista("|"))
    End Sub

    <Fact>
    Public Sub ImpresorasYContadores_PerfilesEnNotarnetIniYContadoresEnImpresorIni()
        Dim enlace As New EnlaceNotarnet(_conf)
        enlace.Impresoras.Matriz.Nombre = "PDF"
        enlace.Impresoras.Matriz.Bandeja = "2"
        enlace.Impresoras.SolucionarPredeterminada = "1"
        ' A profile's printer name is stored under key Impresora in the profile's own section.
        Assert.Equal("PDF", Ini("Notarnet.ini").ReadEntry("Matriz", "Impresora"))
        Assert.Equal("2", Ini("Notarnet.ini").ReadEntry("Matriz", "Bandeja"))
        Assert.Equal("1", Ini("Notarnet.ini").ReadEntry("ImpresionNotarnet", "SolucionarPredeterminada"))
        ' Impresora(name) returns the same object as the named property, matching the name in any
        ' case. An unknown name gives Nothing, and there are ten profiles.
        Assert.Same(enlace.Impresoras.CopiaSimple, enlace.Impresoras.Impresora("copiasimple"))
        Assert.Null(enlace.Impresoras.Impresora("Ninguna"))
        Assert.Equal(10, enlace.Impresoras.Impresoras_ComoArray.Length)

        ' Counters are keyed by profile name in Datos\Fax\impresor.ini, under upper-case keys
        ' SERIE and FOLIO.
        enlace.ContadoresImpresion.Serie("Matriz") = "A"
        enlace.ContadoresImpresion.Folio("Matriz") = "125"
        Dim contadores As New ClsIni(Path.Combine(_raiz, "Datos", "Fax", "impresor.ini"))
        Assert.Equal("A", contadores.ReadEntry("Matriz", "SERIE"))
        Assert.Equal("125", contadores.ReadEntry("Matriz", "FOLIO"))
    End Sub

    <Fact>
    Public Sub IndiceUnico_PuestoDelNiuSinoDelServidorNiuSinoGestion()
        Dim enlace As New EnlaceNotarnet(_conf)
        enlace.Carpetas.Gestion = Path.Combine(_raiz, "Gestion")
        Using clave = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\NIU")
            ' With no Path value in HKCU\Software\NIU and no NIU file, Puesto falls back to
            ' Gestion. A Path value then takes precedence.
            clave.DeleteValue("Path", False)
            Assert.Equal(Path.Combine(_raiz, "Gestion"), enlace.IndiceUnico.Carpetas.Puesto)
            clave.SetValue("Path", Path.Combine(_raiz, "Puesto"))
            Try
                Assert.Equal(Path.Combine(_raiz, "Puesto"), enlace.IndiceUnico.Carpetas.Puesto)
            Finally
                ' The value is removed again so later tests start without it.
                clave.DeleteValue("Path", False)
            End Try
        End Using
        ' Setting Puesto writes CarpetaPuesto to NIU_Notarnet in
        ' Datos\Instalar\Notarnet\Gestion\NIU, which must already exist. With no registry value
        ' present, reading Puesto then returns it.
        Directory.CreateDirectory(Path.Combine(_raiz, "Datos", "Instalar", "Notarnet", "Gestion", "NIU"))
        enlace.IndiceUnico.Carpetas.Puesto = Path.Combine(_raiz, "Puesto2")
        Dim niu As New ClsIni(Path.Combine(_raiz, "Datos", "Instalar", "Notarnet", "Gestion", "NIU", "NIU_Notarnet"))
        Assert.Equal(Path.Combine(_raiz, "Puesto2"), niu.ReadEntry("Parametros", "CarpetaPuesto"))
        Assert.Equal(Path.Combine(_raiz, "Puesto2"), enlace.IndiceUnico.Carpetas.Puesto)

        ' The date is stored as the given text under Actualizar-NIU in Configuraciongeneral.ini.
        enlace.IndiceUnico.FechaActualizarNIU = "01/02/2026"
        Assert.Equal("01/02/2026", New ClsIni(Path.Combine(_datos, "Configuraciongeneral.ini")).ReadEntry("Actualizar-NIU", "Fecha"))
    End Sub

    <Fact>
    Public Sub ImpExp_CorrespondenciaPorTipoDeDocumento()
        Dim enlace As New EnlaceNotarnet(_conf)
        ' The section is the given code, and the key is the document type's plural name: Poliza is
        ' stored as "Polizas".
        enlace.ImpExp.CorrespondenciaIdNotario("CUV7", TipoDocImpExp.Poliza) = "3"
        Assert.Equal("3", New ClsIni(Path.Combine(_datos, "Configuraciongeneral.ini")).ReadEntry("CUV7", "Polizas"))
        Assert.Equal("3", enlace.ImpExp.CorrespondenciaIdNotario("CUV7", TipoDocImpExp.Poliza))
        ' An unset mapping reads as "".
        Assert.Equal("", enlace.ImpExp.CorrespondenciaIdNotario("CUV8", TipoDocImpExp.Escritura))
        ' The None type has no key, so the indexer throws.
        Assert.Throws(Of Exception)(Function() enlace.ImpExp.CorrespondenciaIdNotario("CUV7", TipoDocImpExp.None))
    End Sub

    <Fact>
    Public Sub Campos_UnArchivoQueFaltaSeHaceConLosValoresPorDefectoYUnCambioSeGuarda()
        Dim enlace As New EnlaceNotarnet(_conf)
        ' A missing CompVent.ini is written with its default list: 12 fields, the first being
        ' Adquisicion_Codigo.
        Assert.Equal(12, enlace.Campos.Compraventas.NumeroCampos)
        Assert.Equal("Adquisicion_Codigo", Ini("CompVent.ini").ReadEntry("ListaCampos", "0"))
        ' otorgant.ini exists with Ultimo = 95 although this test never touches its fields, so
        ' building the object writes the defaults for other field files too.
        Assert.Equal("95", Ini("otorgant.ini").ReadEntry("ListaCampos", "Ultimo"))
        Dim campo = enlace.Campos.Escrituras.CampoPorNombre("Fecha")
        Assert.NotNull(campo)
        campo.Descripcion = "Fecha de la escritura"
        campo.Valor = "hoy"
        ' Descriptions are keyed by field Id under Descripcion; values are keyed by field name
        ' under Valores.
        Assert.Equal("Fecha de la escritura", Ini("ESCRIT.ini").ReadEntry("Descripcion", campo.Id.ToString()))
        Assert.Equal("hoy", Ini("ESCRIT.ini").ReadEntry("Valores", "Fecha"))
    End Sub

    <Fact>
    Public Sub Campos_UnArchivoConHuecosSeRenumeraYGuardaCopia()
        ' The list has a gap: indices 0 and 2 only, while Ultimo says 3.
        File.WriteAllLines(Path.Combine(_conf, "Testam.ini"), {"[ListaCampos]", "0=Testador", "2=Fecha", "Ultimo=3",
                                                               "[Descripcion]", "2=Fecha del testamento", "[Valores]", "Fecha=ayer"})
        Dim enlace As New EnlaceNotarnet(_conf)
        Dim campo = enlace.Campos.Testamentos.CampoPorNombre("Fecha")
        ' Fields are renumbered consecutively: Fecha moves from 2 to 1, and its description moves
        ' with it.
        Assert.Equal(1, campo.Id)
        Assert.Equal("Fecha del testamento", campo.Descripcion)
        Assert.Equal("Fecha", Ini("Testam.ini").ReadEntry("ListaCampos", "1"))
        ' Ultimo becomes the new last index, 2, while values keyed by name are unchanged.
        Assert.Equal("2", Ini("Testam.ini").ReadEntry("ListaCampos", "Ultimo"))
        Assert.Equal("ayer", Ini("Testam.ini").ReadEntry("Valores", "Fecha"))
        ' The original file is kept as Testam.ini.bak, and no Testam.ini.new is left behind.
        Assert.Equal("Fecha", New ClsIni(Path.Combine(_conf, "Testam.ini.bak")).ReadEntry("ListaCampos", "2"))
        Assert.False(File.Exists(Path.Combine(_conf, "Testam.ini.new")))
    End Sub

    <Fact>
    Public Sub Campos_UnArchivoSinListaDeCamposRecibeLosValoresPorDefecto()
        File.WriteAllLines(Path.Combine(_conf, "M198.ini"), {"[Aspecto]", "0=Negrita"})
        Dim enlace As New EnlaceNotarnet(_conf)
        ' A file without a ListaCampos section gets the default 36 fields, and its other sections
        ' are kept.
        Assert.Equal(36, enlace.Campos.M198.NumeroCampos)
        Assert.Equal("Negrita", Ini("M198.ini").ReadEntry("Aspecto", "0"))
    End Sub

    ''' <summary>
    ''' The download stops where the FTP address is read from cv.mdb (Jet): here that file is missing.
    ''' </summary>
    <Fact>
    Public Sub OVC_DescargarActualizacionNecesitaLaCarpetaYElControlDeVersiones()
        Dim enlace As New EnlaceNotarnet(_conf)
        Dim mensaje As String = ""
        ' The first check is that the server's Carpetas.OVC folder exists. Once it does, the next
        ' check is for Datos\Instalar\Notarnet. Both messages are compared verbatim.
        Assert.False(enlace.OVC.DescargarActualizacion(mensaje))
        Assert.Equal("La carpeta de la oficina virtual de catastro en el servidor no existe o no es accesible", mensaje)
        Directory.CreateDirectory(enlace.Carpetas.OVC)
        Assert.False(enlace.OVC.DescargarActualizacion(mensaje))
        Assert.Equal("No se ha encontrado la carpeta en la que debe residir el archiv odel control de versiones: " &
                     Path.Combine(_raiz, "Datos", "Instalar", "Notarnet"), mensaje)
    End Sub

    <Fact>
    Public Sub OVC_InstalaElPaqueteDelServidorSiNoHayNingunoYAnotaLaRevision()
        Dim enlace As New EnlaceNotarnet(_conf)
        Directory.CreateDirectory(enlace.Carpetas.OVC)
        Dim marca = Path.Combine(_raiz, "instalado.txt")
        Dim paquete = Path.Combine(enlace.Carpetas.OVC, "Paquete.exe")
        ' Paquete.exe is a shell script that writes its first argument to marca, so the test can
        ' see the arguments the installer receives. chmod makes it executable.
        File.WriteAllText(paquete, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & marca & "'" & vbLf)
        Process.Start("chmod", "+x '" & paquete & "'").WaitForExit()
        File.WriteAllLines(Path.Combine(enlace.Carpetas.OVC, "version.ini"), {"[Principal]", "Archivo=Paquete.exe"})
        ' PathInstalador is the Archivo entry of version.ini joined to the OVC folder.
        Assert.Equal(paquete, enlace.OVC.PathInstalador)
        ' An entry that holds the package's folder on the server: the download keeps its name alone.
        File.WriteAllLines(Path.Combine(enlace.Carpetas.OVC, "version.ini"), {"[Principal]", "Archivo=paquetes/Paquete.exe"})
        Assert.Equal(paquete, enlace.OVC.PathInstalador)
        Dim mensaje As String = ""
        ' The installer runs with /SILENT as its only argument, as the marker file shows.
        Assert.True(enlace.OVC.InstalarActualizar(mensaje))
        Assert.Equal("/SILENT", File.ReadAllText(marca).Trim())

        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        ' The date is stored in dd/MM/yyyy form, so es-ES culture is set for the check and the
        ' previous culture is restored afterwards.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            ' RevisadaHoy stays False until AsignarRevisionHoy writes today's date under
            ' OVC-Notarnet in Configuraciongeneral.ini.
            Assert.False(enlace.OVC.RevisadaHoy())
            enlace.OVC.AsignarRevisionHoy()
            Assert.True(enlace.OVC.RevisadaHoy())
            Assert.Equal(Date.Today.ToString("dd/MM/yyyy"), New ClsIni(Path.Combine(_datos, "Configuraciongeneral.ini")).ReadEntry("OVC-Notarnet", "Fecha"))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub
End Class
