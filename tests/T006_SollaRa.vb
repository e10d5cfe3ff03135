Imports System.IO
Imports System.Windows.Forms
Imports SollaRa

''' <summary>
''' The jobs of 006 SollaRa as the office's main application reaches them: the root ClsEnlaceLorvivex
''' created with the configuration folder, its INI files through IBelneTro's factory (010 over 009's
''' adapters in a laid-out GAC), read back from the files.
''' </summary>
<Collection("AppData")>
Public Class T006_SollaRa
    ''' <summary>
    ''' A fresh root for each test instance, holding Conf and Datos.
    ''' </summary>
    Private ReadOnly _raiz As String = TempFolder.Create()
    Private ReadOnly _conf As String

    Public Sub New()
        ' Runs before any ClsEnlaceLorvivex is built, so IBelneTro's factory can load.
        Gac.Preparar()
        _conf = Path.Combine(_raiz, "Conf")
        Directory.CreateDirectory(_conf)
        Directory.CreateDirectory(Path.Combine(_raiz, "Datos"))
        ' Seeds [Otros] with RutaDatos, which exists, and RutaFax. The Fax folder is only created
        ' by the tests that write into it.
        File.WriteAllText(Path.Combine(_conf, "Notarnet.ini"),
            "[Otros]" & vbCrLf & "RutaDatos=" & Path.Combine(_raiz, "Datos") & vbCrLf & "RutaFax=" & Path.Combine(_raiz, "Fax") & vbCrLf)
    End Sub

    Private Function Ini(nombre As String, seccion As String, clave As String) As String
        ' Reads straight from the file through a separate ClsIni with "" as the default. The
        ' asserts therefore check what reached the disk, not a value the object under test has
        ' cached.
        Return New DalneRel.ClsIni(nombre).ReadEntry(seccion, clave, "")
    End Function

    <Fact>
    Public Sub Raiz_CreadaConCarpetaOPorComConLaDeLorvivexComun()
        Dim enlace As New ClsEnlaceLorvivex(_conf)
        Assert.Equal("SollaRa", enlace.Nombre)
        enlace.TituloVentana = "Notaría de Prueba"
        ' TituloVentana goes to section "Título Ventana", key "Título", of Notarnet.ini.
        Assert.Equal("Notaría de Prueba", Ini(Path.Combine(_conf, "Notarnet.ini"), "Título Ventana", "Título"))
        ' Carpetas hands back the same instance on each access.
        Assert.Same(enlace.Carpetas, enlace.Carpetas)

        ' COM's parameterless constructor: %windir%, unless LorvivexComun.ini names the folder.
        Assert.Equal(Environment.GetEnvironmentVariable("windir"), New ClsEnlaceLorvivex().DirectorioRaizConf)
        Dim comun = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Lorvivex", "LorvivexComun", "LorvivexComun.ini")
        Directory.CreateDirectory(Path.GetDirectoryName(comun))
        File.WriteAllText(comun, "[Configuracion]" & vbCrLf & "RutaConfiguracion=" & _conf & vbCrLf)
        ' CreateObject by ProgId uses the parameterless constructor. The result is Object, so the
        ' members below are late-bound.
        Dim porCom = CreateObject("SollaRa.ClsEnlaceLorvivex")
        Assert.Equal(_conf, porCom.DirectorioRaizConf)
        ' The title written through the first object reads back here because both read the same
        ' Notarnet.ini.
        Assert.Equal("Notaría de Prueba", porCom.TituloVentana)

        ' Pointing the configuration root at a folder that does not exist throws.
        Assert.Throws(Of Exception)(Sub() enlace.DirectorioRaizConf = Path.Combine(_raiz, "NoExiste"))
    End Sub

    <Fact>
    Public Sub Carpetas_CadaCarpetaEnSuClaveYRaizDelServidorConElAdministrador()
        Dim enlace As New ClsEnlaceLorvivex(_conf)
        Dim carpetas = enlace.Carpetas
        carpetas.Protocolos = Path.Combine(_raiz, "Protocolos")
        ' The setter writes at once, so a new ClsEnlaceLorvivex on the same folder sees the value.
        Assert.Equal(Path.Combine(_raiz, "Protocolos"), New ClsEnlaceLorvivex(_conf).Carpetas.Protocolos)
        ' RaizServidor is expected to equal _raiz, the parent of the RutaDatos seeded in
        ' Notarnet.ini.
        Assert.Equal(_raiz, carpetas.RaizServidor)

        Dim servidor = Path.Combine(_raiz, "Servidor")
        Assert.True(carpetas.AsignarRutaRaizServidor(servidor))
        Dim notarnet = Path.Combine(_conf, "Notarnet.ini")
        ' The expected RutaFax is the new root with a backslash appended, then Fax, so that
        ' separator is part of the comparison on every platform.
        Assert.Equal(Path.Combine(servidor & "\", "Fax"), Ini(notarnet, "Otros", "RutaFax"))
        Assert.Equal(Path.Combine(carpetas.DocUni.Raiz, "Copias"), carpetas.DocUni.DocumentosUnidos)

        ' The folder administrator: [AdministradorDirectorios] DirName/DirPath/DirExt n in Notaruta.ini.
        Dim notaruta = Path.Combine(_conf, "Notaruta.ini")
        ' Entry 10 of the folder list is the fax folder, named &FAX. Entry 11 holds *.PET, and
        ' entry 35 holds the paragraphs root.
        Assert.Equal("&FAX", Ini(notaruta, "AdministradorDirectorios", "DirName10"))
        Assert.Equal(carpetas.Fax, Ini(notaruta, "AdministradorDirectorios", "DirPath10"))
        Assert.Equal("*.PET", Ini(notaruta, "AdministradorDirectorios", "DirExt11"))
        Assert.Equal(carpetas.Parrafos.Raiz, Ini(notaruta, "AdministradorDirectorios", "DirPath35"))
        Assert.True(carpetas.AdministradorDirectorios.Entrada(ISollaRa.AdmDirDirectoriosFijos.Fax).EsFija)

        ' Peticiones and Remisiones exist only once their folders do.
        Assert.Equal("", carpetas.Peticiones)
        Directory.CreateDirectory(Path.Combine(carpetas.Fax, "Peticion"))
        ' Once the folder exists, a petition named Acta becomes Fax/Peticion/Acta.pet.
        Assert.Equal(Path.Combine(carpetas.Fax, "Peticion", "Acta.pet"), enlace.Archivos.ConstruirNombrePeticion("Acta"))
    End Sub

    <Fact>
    Public Sub Carpetas_AbrirConfDirectoriosMuestraLasCarpetasGuardadas()
        Dim enlace As New ClsEnlaceLorvivex(_conf)
        enlace.Carpetas.Gestion = Path.Combine(_raiz, "Gestion")
        Dim vistos As New Dictionary(Of String, String)
        Dim mirar As EventHandler =
            Sub(s, e)
                Dim f = Application.OpenForms.OfType(Of ElvoLio.frmConfDirectorios)().FirstOrDefault()
                If f IsNot Nothing Then
                    For Each nombre In {"tbDirDatos", "tbDirGestion"}
                        vistos(nombre) = f.Controls.Find(nombre, True)(0).Text
                    Next
                    f.Close()
                End If
            End Sub
        AddHandler Application.Idle, mirar
        Try
            enlace.Carpetas.AbrirConfDirectorios()
        Finally
            ' Removing the handler in Finally keeps it from firing into later tests.
            RemoveHandler Application.Idle, mirar
        End Try
        ' Datos shows the RutaDatos seeded by the constructor, and Gestion shows the value set
        ' just before the dialog opened.
        Assert.Equal(Path.Combine(_raiz, "Datos"), vistos("tbDirDatos"))
        Assert.Equal(Path.Combine(_raiz, "Gestion"), vistos("tbDirGestion"))
    End Sub

    <Fact>
    Public Sub ArchivosOtrosNotariaNotariosYDemas_LeenYEscribenSusInis()
        Dim enlace As New ClsEnlaceLorvivex(_conf)
        Dim datos = Path.Combine(_raiz, "Datos")
        Assert.Equal(Path.Combine(datos, "NotarnetConfig.mdb"), enlace.Archivos.NotarnetConfigMdb)

        enlace.Otros.TipoLetra = "Arial"
        Assert.Equal("Arial", Ini(Path.Combine(_conf, "Notarnet.ini"), "Otros", "TipoLetra"))
        ' ActLey10_2010: read empty, it writes Si to Configuraciongeneral.ini under the data folder.
        Assert.Equal(ISollaRa.EnumActLey10_2010.Si, enlace.Otros.ActLey10_2010)
        Assert.Equal("1", Ini(Path.Combine(datos, "Configuraciongeneral.ini"), "Sociedades", "ActLey10_2010"))
        enlace.Otros.ListaMarcadores(0) = "Comparecen"
        enlace.Otros.ListaMarcadores(1) = "Exponen"
        ' Indexed assignments fill the list. Lista joins the items with ';', so items 0 and 1 give
        ' "Comparecen;Exponen".
        Assert.Equal("Comparecen;Exponen", enlace.Otros.ListaMarcadores.Lista)
        enlace.Otros.FormatoFecha.QuitarAño = "1"
        Assert.Equal("1", Ini(Path.Combine(_conf, "Notarnet.ini"), "FormatoFecha", "QuitarAño"))

        enlace.Otros.Mensajes.AlProtocolo = "Revise el protocolo"
        ' Messages are per-user settings. They go to ConfiguracionLocal.ini under ApplicationData,
        ' not to the Conf folder.
        Assert.Equal("Revise el protocolo", Ini(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Notarnet", "NotarnetConfig", "ConfiguracionLocal.ini"), "Mensajes", "AlProtocolo"))

        enlace.Notaria.Nombre = "Notaría Mayor"
        Assert.Equal("Notaría Mayor", New ClsEnlaceLorvivex(_conf).Notaria.Nombre)
        enlace.Notarios.Nombre(1) = "Ana Pérez"
        ' The default indexer of Notarios returns the name written through Nombre(1).
        Assert.Equal("Ana Pérez", New ClsEnlaceLorvivex(_conf).Notarios(1))

        enlace.ImpExp.CorrespondenciaIdNotario("CUV1", ISollaRa.TipoDocImpExp.Poliza) = "7"
        ' Section CUV1 holds one key for each document type; Poliza maps to Polizas.
        Assert.Equal("7", Ini(Path.Combine(datos, "Configuraciongeneral.ini"), "CUV1", "Polizas"))
        ' The None type has no key, so the setter throws.
        Assert.Throws(Of Exception)(Sub() enlace.ImpExp.CorrespondenciaIdNotario("CUV1", ISollaRa.TipoDocImpExp.None) = "8")
    End Sub

    <Fact>
    Public Sub ImpresorasYContadores_PerfilesEnNotarnetYContadoresEnImpresor()
        Dim enlace As New ClsEnlaceLorvivex(_conf)
        enlace.Impresoras.Matriz.Nombre = "HP LaserJet"
        Assert.Equal("HP LaserJet", Ini(Path.Combine(_conf, "Notarnet.ini"), "Matriz", "Impresora"))
        ' The lookup by name ignores case and returns the very object held by Matriz. There are
        ' ten printer profiles in all.
        Assert.Same(enlace.Impresoras.Matriz, enlace.Impresoras("matriz"))
        Assert.Equal(10, enlace.Impresoras.Impresoras_ComoArray.Length)

        ' impresor.ini lives in the RutaFax folder, which must exist before a counter is written.
        Directory.CreateDirectory(Path.Combine(_raiz, "Fax"))
        enlace.ContadoresImpresion.Folio("Protocolo") = "120"
        ' Each counter name is its own section of impresor.ini, and the folio is key FOLIO.
        Assert.Equal("120", Ini(Path.Combine(_raiz, "Fax", "impresor.ini"), "Protocolo", "FOLIO"))
    End Sub

    <Fact>
    Public Sub Campos_ArchivoQueFaltaSeHaceConLosValoresPorDefecto()
        Dim enlace As New ClsEnlaceLorvivex(_conf)
        Dim testam = enlace.Campos.Testamentos
        ' Testam.ini is missing, so the 19 default fields are built and the file is created, as
        ' the next asserts check.
        Assert.Equal(19, testam.NumeroCampos)
        Assert.Equal("Sexo", testam.Sexo.Nombre)
        Assert.True(File.Exists(Path.Combine(_conf, "Testam.ini")))

        testam.Sexo.Descripcion = "Sexo del testador"
        Dim id = testam.Sexo.Id
        ' Descriptions are kept under [Descripcion], keyed by the field's numeric Id.
        Assert.Equal("Sexo del testador", Ini(Path.Combine(_conf, "Testam.ini"), "Descripcion", CStr(id)))
        Assert.Equal("Sexo del testador", New ClsEnlaceLorvivex(_conf).Campos.Testamentos.Sexo.Descripcion)
        ' Looking up by the upper-case name gives back the same cached Testamentos object.
        Assert.Same(testam, enlace.Campos.DevolverObjetoCampos("TESTAMENTOS"))
    End Sub

    <Fact>
    Public Sub Campos_ArchivoConHuecosSeRenumeraGuardandoElOriginal()
        Dim legit = Path.Combine(_conf, "Legitimaciones.ini")
        ' Fields 0 and 3 with Ultimo=4 leave gaps. Renumbering gives 0=Objeto and 1=Parte1 with
        ' Ultimo=2. The value, keyed by name, survives; the old file is kept as .bak and the
        ' temporary .new is removed.
        File.WriteAllText(legit, "[ListaCampos]" & vbCrLf & "0=Objeto" & vbCrLf & "3=Parte1" & vbCrLf & "Ultimo=4" & vbCrLf &
                                 "[Valores]" & vbCrLf & "Parte1=Compradora" & vbCrLf)
        Dim campos = New ClsEnlaceLorvivex(_conf).Campos.Legitimaciones
        Assert.Equal(2, campos.NumeroCampos)
        Assert.Equal(1, campos("Parte1").Id)
        Assert.Equal("Compradora", campos("Parte1").Valor)
        Assert.Equal("Parte1", Ini(legit, "ListaCampos", "1"))
        Assert.Equal("2", Ini(legit, "ListaCampos", "Ultimo"))
        Assert.Contains("3=Parte1", File.ReadAllText(legit & ".bak"))
        Assert.False(File.Exists(legit & ".new"))

        ' A file with no field numbers at all is taken for damaged: the defaults are written after it.
        File.WriteAllText(Path.Combine(_conf, "M198.ini"), "[Aspecto]" & vbCrLf & "0=Negrita" & vbCrLf)
        ' M198.ini has no [ListaCampos], so its 36 default fields are used.
        Assert.Equal(36, New ClsEnlaceLorvivex(_conf).Campos.M198.NumeroCampos)
    End Sub

    <Fact>
    Public Sub IndiceUnico_PuestoDelIniDelServidorOElDelServidorNiu()
        Dim enlace As New ClsEnlaceLorvivex(_conf)
        Dim niu = Path.Combine(_raiz, "PuestoNIU")
        ' The registry value HKCU\Software\NIU\Path gives the workstation folder. DeleteSubKey
        ' with False does not throw when the key is already gone.
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\NIU", "Path", niu)
        Try
            Assert.Equal(niu, enlace.IndiceUnico.Carpetas.Puesto)
        Finally
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKey("Software\NIU", False)
        End Try
        ' The NIU folder lies under the data folder at IndiceUnico/NIU.
        Assert.Equal(Path.Combine(_raiz, "Datos", "IndiceUnico", "NIU"), enlace.IndiceUnico.Carpetas.NIU)
    End Sub

    <Fact>
    Public Sub OVC_RevisionDelDiaDescargaQueSeDetieneSinElControlDeVersionesEInstalacion()
        Dim enlace As New ClsEnlaceLorvivex(_conf)
        ' The date is kept as dd/MM/yyyy and read back in that pattern, also under a month-first culture.
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            ' Nothing is stored yet, so the day does not count as checked.
            Assert.False(enlace.OVC.RevisadaHoy())
            enlace.OVC.AsignarRevisionHoy()
            Assert.True(enlace.OVC.RevisadaHoy())
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            Assert.True(enlace.OVC.RevisadaHoy())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
        ' The date is kept in Configuraciongeneral.ini, section OVC-Lorvivex, key Fecha.
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy"), Ini(Path.Combine(_raiz, "Datos", "Configuraciongeneral.ini"), "OVC-Lorvivex", "Fecha"))

        ' The update's FTP address comes from cv.mdb (Jet): without it the download stops with the reason.
        Directory.CreateDirectory(enlace.OVC.CarpetaOVC)
        Dim mensaje As String = ""
        Assert.False(enlace.OVC.DescargarActualizacion(mensaje))
        ' The message names the folder where cv.mdb was looked for.
        Assert.Contains(Path.GetDirectoryName(enlace.Archivos.CvMdb), mensaje)

        ' Installing runs the package in the OVC folder silently (here a script standing for it).
        Dim marca = Path.Combine(_raiz, "instalado.txt")
        ' The script writes its first argument into marca. chmod makes it executable so that
        ' InstalarActualizar can start it.
        File.WriteAllText(enlace.OVC.PathInstalador, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & marca & "'" & vbLf)
        Using chmod = Process.Start("chmod", "+x '" & enlace.OVC.PathInstalador & "'")
            chmod.WaitForExit()
        End Using
        Assert.True(enlace.OVC.InstalarActualizar(mensaje), mensaje)
        Assert.Equal("/SILENT", File.ReadAllText(marca).Trim())
        ' A version.ini entry that holds the package's folder on the server: the download keeps its name alone.
        File.Copy(enlace.OVC.PathInstalador, Path.Combine(enlace.OVC.CarpetaOVC, "instalar.sh"))
        File.WriteAllText(Path.Combine(enlace.OVC.CarpetaOVC, "version.ini"), "[Principal]" & vbCrLf & "Archivo=paquetes/instalar.sh" & vbCrLf)
        ' "paquetes/instalar.sh" keeps only instalar.sh, joined to CarpetaOVC.
        Assert.Equal(Path.Combine(enlace.OVC.CarpetaOVC, "instalar.sh"), enlace.OVC.PathInstalador)
    End Sub

    <Fact>
    Public Sub ActiveX_LasUtilidadesDeInstalarSeEjecutan()
        Dim enlace As New ClsEnlaceLorvivex(_conf)
        ' ISollaRa's ClsActiveX lacks the two utilities: the main application reaches them late-bound.
        Dim activeX As Object = enlace.ActiveX
        Dim mensaje As String = ""
        Dim utilidades = Path.Combine(enlace.Carpetas.Instalar.Raiz, "UtlLorvivex")
        Directory.CreateDirectory(utilidades)
        ' With the utilities folder empty, registering fails, and the message names the missing
        ' RegistrarLibreriasActiveX.exe.
        Assert.False(activeX.RegistrarControlesActiveX(mensaje))
        Assert.Contains("RegistrarLibreriasActiveX.exe", mensaje)

        UtilidadesActiveX.EjecutarConGuiones(activeX, utilidades, _raiz)
    End Sub
End Class
