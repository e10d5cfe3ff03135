Imports System.IO
Imports R = RenneRel

''' <summary>
''' Each job of 021 RenneRel as a COM caller uses it: through 021's classes, which hand on to 028 VelraNo.
''' </summary>
Public Class T021_RenneRel
    Implements IClassFixture(Of FtpServer), IClassFixture(Of RegistroGuardado)

    Private ReadOnly _ftp As FtpServer
    Private ReadOnly _dir As String = TempFolder.Create()

    Public Sub New(ftp As FtpServer)
        _ftp = ftp
    End Sub

    <Fact>
    Public Sub Archivos_ExisteCopiaMueveRenombraEInfo()
        Dim arch As New R.Archivos
        Dim origen = Path.Combine(_dir, "escritura.txt")
        File.WriteAllText(origen, "uno")
        Assert.True(arch.Existe(origen))
        Assert.True(File.Exists(arch.GenerarRutaTemp()))

        Dim copia = Path.Combine(_dir, "copia.txt")
        Assert.True(arch.CopiarArchivo(origen, copia, False))
        Assert.True(arch.MoverArchivo(copia, Path.Combine(_dir, "movida.txt"), False))
        Assert.False(arch.Existe(copia))
        Dim mensaje As Object = ""
        Assert.True(arch.RenombrarArchivo(Path.Combine(_dir, "movida.txt"), Path.Combine(_dir, "final.txt"), mensaje))
        Assert.False(arch.RenombrarArchivo(Path.Combine(_dir, "movida.txt"), Path.Combine(_dir, "otra.txt"), mensaje))
        Assert.NotEqual("", mensaje)

        Dim info = arch.GetFileInfo(Path.Combine(_dir, "final.txt"))
        Assert.Equal("3", info.SizeInBytes)
        Assert.Equal(Path.Combine(_dir, "final.txt"), info.FullName)
        info.IsReadOnly = True
        info.LastWriteTime = New Date(2020, 5, 4, 3, 2, 1)
        Assert.True(arch.SetFileInfo(info))
        Dim fi As New FileInfo(Path.Combine(_dir, "final.txt"))
        Assert.True(fi.IsReadOnly)
        Assert.Equal(New Date(2020, 5, 4, 3, 2, 1), fi.LastWriteTime)
    End Sub

    <Fact>
    Public Sub Archivos_AbreElDocumentoConSuPrograma()
        Dim doc = Path.Combine(_dir, "abrir.sh")
        Dim marca = Path.Combine(_dir, "abierto")
        File.WriteAllText(doc, "#!/bin/sh" & vbLf & "touch '" & marca & "'" & vbLf)
        Using chmod = Process.Start("chmod", "+x '" & doc & "'")
            chmod.WaitForExit()
        End Using
        Dim mensaje As String = ""
        Assert.True(New R.Archivos().IniciarAplicacionDocumento(doc, mensaje))
        For i = 1 To 50
            If File.Exists(marca) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(File.Exists(marca))

        Assert.False(New R.Archivos().IniciarAplicacionDocumento(Path.Combine(_dir, "no-existe.doc"), mensaje))
        Assert.NotEqual("", mensaje)
    End Sub

    <Fact>
    Public Sub Carpetas_CreaYDaLasCarpetasEspeciales()
        Dim carp As New R.Carpetas
        Dim nueva = Path.Combine(_dir, "a", "b", "c")
        Dim mensaje As Object = ""
        Assert.True(carp.CrearCarpeta(nueva, mensaje))
        Assert.True(carp.Existe(nueva))
        Assert.Equal(Path.Combine(_dir, "a", "b"), carp.DirectorioPadre(nueva))
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), carp.GetSpecialFolder(R.SpecialFolderEnum.ApplicationData))
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), carp.GetSpecialFolder(R.SpecialFolderEnum.UserProfile))
        Assert.Equal(Path.GetTempPath(), carp.DirectorioTemp())

        File.WriteAllText(Path.Combine(_dir, "archivo"), "")
        Assert.False(carp.CrearCarpeta(Path.Combine(_dir, "archivo", "sub"), mensaje))
        Assert.NotEqual("", mensaje)
    End Sub

    <Fact>
    Public Sub ControlesImaging_ActivaYDesactivaElKillBit()
        Dim reg As New R.RegistroWindows
        Dim clsid = Guid.NewGuid().ToString("B")
        Dim flags = "SOFTWARE\Microsoft\Internet Explorer\ActiveX Compatibility\" & clsid
        Assert.True(reg.RegEntry_SetValueSZ(R.HKEY.CLASSES_ROOT, "Imaging.AdminCtrl\CLSID", "", clsid))
        Try
            Dim ci As New R.ControlesImaging
            Dim compatible As Boolean
            Assert.True(ci.EsCompatible(R.ControlImagingEnum.Admin, compatible))
            Assert.True(compatible)
            Assert.True(ci.DesactivarCompatibilidad(R.ControlImagingEnum.Admin))
            Dim valor As UInteger
            Assert.True(reg.RegEntry_GetValueDWORD(R.HKEY.LOCAL_MACHINE, flags, "Compatibility Flags", valor))
            Assert.Equal(&H400UI, valor)
            Assert.True(ci.EsCompatible(R.ControlImagingEnum.Admin, compatible))
            Assert.False(compatible)
            Assert.True(ci.ActivarCompatibilidad(R.ControlImagingEnum.Admin))
            Assert.True(ci.EsCompatible(R.ControlImagingEnum.Admin, compatible))
            Assert.True(compatible)
            Assert.False(ci.EsCompatible(R.ControlImagingEnum.Edit, compatible))
            Assert.False(ci.TodosCompatibles(compatible))
        Finally
            reg.RegKey_Delete(R.HKEY.CLASSES_ROOT, "Imaging.AdminCtrl")
            reg.RegKey_Delete(R.HKEY.LOCAL_MACHINE, flags)
        End Try
    End Sub

    <Fact>
    Public Sub ComputerInfo_YUniqueID_IdentificanLaMaquina()
        Dim ci As New R.ComputerInfo
        Dim id = ci.GetUniqueID()
        Assert.True(Guid.TryParse(id, Nothing))
        Assert.Equal(id, New R.UniqueID().GetUniqueID())
        Dim pares = ci.GetComputerInfo()
        Assert.Equal(Environment.MachineName, pares(pares.IndexOfKey("MachineName")).Value)
        Assert.Equal(id, pares(pares.IndexOfKey("UniqueID")).Value)
        Dim xml = XDocument.Parse(ci.GetComputerInfoAsXml())
        Assert.Equal(Environment.UserName, xml.Root.Element("UserName").Value)
    End Sub

    <Fact>
    Public Sub FTP_SubeYDescarga()
        Dim ftp As New R.FTP
        Dim local = Path.Combine(_dir, "subir.txt")
        File.WriteAllText(local, "contenido de la escritura")
        Dim mensaje As String = ""
        Assert.True(ftp.Upload2Ftp(local, _ftp.Url("subido.txt").ToString, FtpServer.Usuario, FtpServer.Clave, mensaje))
        Assert.Equal("contenido de la escritura", File.ReadAllText(Path.Combine(_ftp.Carpeta, "subido.txt")))

        Dim bajada = Path.Combine(_dir, "bajado.txt")
        Assert.True(ftp.DownloadFromFtp(_ftp.Url("subido.txt").ToString, bajada, mensaje, FtpServer.Usuario, FtpServer.Clave))
        Assert.Equal("contenido de la escritura", File.ReadAllText(bajada))

        Assert.False(ftp.DownloadFromFtp(_ftp.Url("falta.txt").ToString, Path.Combine(_dir, "falta.txt"), mensaje, FtpServer.Usuario, FtpServer.Clave))
        Assert.NotEqual("", mensaje)
        Assert.False(File.Exists(Path.Combine(_dir, "falta.txt")))
    End Sub

    <Fact>
    Public Sub Isxdl_DescargaDeArchivoYDeFtp()
        File.WriteAllText(Path.Combine(_ftp.Carpeta, "paquete.bin"), "paquete")
        Dim origen = Path.Combine(_dir, "local.bin")
        File.WriteAllText(origen, "local")
        Dim isx As New R.Isxdl
        Assert.True(isx.SetOption(R.EnumIdxdlOption.Title, "Descarga"))

        Dim destino = Path.Combine(_dir, "uno.bin")
        Assert.True(isx.DescargarArchivo(New Uri(origen).AbsoluteUri, destino))
        Assert.Equal("local", File.ReadAllText(destino))
        Dim ftpUrl = $"ftp://{FtpServer.Usuario}:{FtpServer.Clave}@127.0.0.1:{_ftp.Puerto}/paquete.bin"
        Assert.True(isx.DescargarArchivo(ftpUrl, Path.Combine(_dir, "dos.bin")))
        Assert.Equal("paquete", File.ReadAllText(Path.Combine(_dir, "dos.bin")))
        Assert.False(isx.DescargarArchivo($"ftp://{FtpServer.Usuario}:{FtpServer.Clave}@127.0.0.1:{_ftp.Puerto}/falta.bin", Path.Combine(_dir, "tres.bin")))

        isx.AddFile(ftpUrl, Path.Combine(_dir, "cola1.bin"))
        isx.AddFile(New Uri(origen).AbsoluteUri, Path.Combine(_dir, "cola2.bin"))
        Assert.True(isx.DownloadFiles())
        Assert.Equal("paquete", File.ReadAllText(Path.Combine(_dir, "cola1.bin")))
        Assert.Equal("local", File.ReadAllText(Path.Combine(_dir, "cola2.bin")))
    End Sub

    <Fact>
    Public Sub FileLock_UnoLoTieneHastaQueLoSuelta()
        Dim ruta = Path.Combine(_dir, "bloqueo.lck")
        Dim primero As New R.FileLock(ruta)
        Dim segundo As New R.FileLock With {.Path = ruta}
        Assert.True(primero.TryGet())
        Assert.True(primero.LockAcquired)
        Assert.False(segundo.TryGet())
        primero.FreeLock()
        Assert.False(primero.LockAcquired)
        Assert.True(segundo.TryGet())
        segundo.FreeLock()
    End Sub

    <Fact>
    Public Sub GUID_GeneraFormateaYValida()
        Dim g As New R.GUID
        Dim limpio = g.GenerarGUID()
        Assert.Matches("^[0-9a-f]{32}$", limpio)
        Dim llaves = g.FormatGUID(limpio, R.GuidFormatEnum.LLavesGuiones)
        Assert.Matches("^\{[0-9a-f]{8}-([0-9a-f]{4}-){3}[0-9a-f]{12}\}$", llaves)
        Assert.Equal(limpio, g.CleanGUID(llaves))
        Assert.Equal("(" & g.FormatGUID(llaves, R.GuidFormatEnum.Guiones) & ")", g.FormatGUID(limpio, R.GuidFormatEnum.ParentesisGuiones))
        Assert.True(g.IsValidGUID(llaves))
        Assert.False(g.IsValidGUID("{1234-no-es-guid}"))
    End Sub

    <Fact>
    Public Sub Hash_DeArchivoYTextoYVerifica()
        Dim h As New R.Hash
        Dim archivo = Path.Combine(_dir, "abc.txt")
        File.WriteAllText(archivo, "abc")
        Const sha1 = "A9993E364706816ABA3E25717850C26C9CD0D89D"
        Const sha512 = "DDAF35A193617ABACC417349AE20413112E6FA4E89A97EA20A9EEEE64B55D39A2192992A274FC1A836BA3C23A3FEEBBD454D4423643CE80E2A9AC94FA54CA49F"
        Assert.Equal(sha1, h.ComputeSha1(archivo))
        Assert.Equal(sha1, h.ComputeStringSha1("abc"))
        Assert.Equal(sha512, h.ComputeSha512(archivo))
        Assert.Equal(sha512, h.ComputeStringSha512("abc"))
        Assert.True(h.VerififyFileSha256(archivo, "ba7816bf8f01cfea414140de5dae2223b00361a396177a9cb410ff61f20015ad"))
        Assert.True(h.VerififyFileSha1(archivo, sha1.ToLower))
        Assert.False(h.VerififyFileSha512(archivo, sha1))

        Assert.True(h.GenerarArchivoVersion(archivo))
        Dim ini As New R.Ini(Path.Combine(_dir, "version.ini"))
        Assert.Equal("abc.txt", ini.ReadEntry("Principal", "Archivo"))
        Assert.Equal(sha1, ini.ReadEntry("Principal", "Hash"))
    End Sub

    <Fact>
    Public Sub Ini_EscribeYLeePorLaClaseYPorSuInterfaz()
        Dim ini As New R.Ini
        ini.Path = Path.Combine(_dir, "Notarnet.ini")
        Assert.False(ini.Exists)
        ini.WriteEntry("General", "RutaDatos", "/datos")
        ini.WriteEntry("General", "Copias", ini.StrFromBool(True))
        Assert.True(ini.Exists)
        Assert.True(ini.BoolFromStr(ini.ReadEntry("general", "copias")))
        Assert.Equal({"General"}, ini.ReadSections())
        Dim contrato As IBelneTro.ClsIni = ini
        Assert.Equal("/datos", contrato.ReadEntry("General", "RutaDatos"))
        Assert.True(contrato.ExisteEntrada("General", "Copias"))
        contrato.DeleteKey("General", "Copias")
        Assert.False(ini.ExisteEntrada("General", "Copias"))
        Assert.Equal("falta", ini.ReadEntry("Otra", "Clave", "falta"))
    End Sub

    <Fact>
    Public Sub Log_AnadeLineas()
        Dim log As New R.Log
        log.Path2Log = _dir & "\logs\velrano.log"
        log.Log("primera")
        log.Log("segunda")
        Assert.Equal({"primera", "segunda"}, File.ReadAllLines(log.Path2Log))
    End Sub

    <Fact>
    Public Sub Strings_BuscaYEntrecomilla()
        Dim s As New R.Strings
        Assert.Equal(":/", s.ContainsAny("C:/notaria", ":/*?"))
        Assert.Equal("""escritura""", s.Comillas("escritura"))
        Assert.True(s.StartsWith("Protocolo 2024", "Protocolo"))
        Assert.False(s.EndsWith("Protocolo 2024", "Protocolo"))
        Assert.False(s.StartsWith(Nothing, "P"))
    End Sub

    <Fact>
    Public Sub Version_YVersionString_Comparan()
        Dim v As New R.Version("1.2.10")
        Assert.Equal("1.2.10.0", v.ToString())
        Assert.True(v.MayorQue2("1.2.9"))
        Assert.True(v.MenorQue1(New R.Version("1.3")))
        Assert.True(v.IgualQue2("1.2.10.0"))
        v.Minor = 4
        Assert.True(v.Distinto2("1.2.10"))
        Assert.True(v.MayorIgualQue1(New R.Version(New System.Version(1, 4, 10))))

        Dim vs As New R.VersionString
        Assert.Equal(1, vs.Comparar("1.10", "1.9"))
        Assert.Equal(-1, vs.Comparar("1.2.3", "1.3"))
        Assert.True(vs.MenorQue("2.0.1", "2.0.10"))
        Assert.True(vs.MayorIgualQue("3.1", "3.1"))
        Assert.True(vs.DistintoDe("3.1", "3.2"))
        Dim dll = GetType(R.VersionString).Assembly.Location
        Assert.Equal(FileVersionInfo.GetVersionInfo(dll).FileVersion, vs.GetFileVersion(dll))
        Assert.False(String.IsNullOrEmpty(vs.GetProductVersion(dll)))
    End Sub

    <Fact>
    Public Sub XML_FormateaTextoYArchivo()
        Dim x As New R.XML
        Dim formateado = x.FormatXML("<escritura><otorgante>Ana</otorgante></escritura>")
        Assert.Equal({"<escritura>", "  <otorgante>Ana</otorgante>", "</escritura>"}, formateado.Split({vbCrLf, vbLf}, StringSplitOptions.None))

        Dim archivo = Path.Combine(_dir, "datos.xml")
        File.WriteAllText(archivo, "<?xml version=""1.0"" encoding=""utf-8""?><a><b/></a>")
        Dim mensaje As String = ""
        Assert.True(x.FormatXmlFile(archivo, mensaje))
        Assert.Contains("  <b />", File.ReadAllLines(archivo))

        File.WriteAllText(archivo, "<a><b></a>")
        Assert.False(x.FormatXmlFile(archivo, mensaje))
        Assert.NotEqual("", mensaje)
        Assert.Equal("<a><b></a>", File.ReadAllText(archivo))
    End Sub

    <Fact>
    Public Sub Path_DescomponeComponeYRutaAbsoluta()
        Dim p As New R.Path
        Dim partes = p.DescomponerRuta("/notaria/protocolo/escritura.doc")
        Assert.Equal("/", partes.Drive)
        Assert.Equal("notaria/protocolo", partes.Directory)
        Assert.Equal("escritura", partes.FileName)
        Assert.Equal("doc", partes.Extension)
        partes.FileName = "copia"
        Assert.Equal("copia.doc", p.GetFileNameWithExtension(p.ComponerRuta(partes)))
        Assert.Equal("protocolo", p.GetParentDirectoryBaseName("/notaria/protocolo/escritura.doc"))
        Assert.Equal("escritura", p.ParseFileName("/notaria/escritura.doc", R.ParseFileNameEnum.Basename))
        Assert.Equal("doc", p.ParseFileName("/notaria/escritura.doc", R.ParseFileNameEnum.Extension))
        Assert.Equal("/notaria", p.ParseFileName("/notaria/escritura.doc", R.ParseFileNameEnum.DriveAndPath))
        Assert.Equal("escritura.doc", p.CombinarArchExt("escritura", ".doc"))
        Assert.Equal(System.IO.Path.Combine(Environment.CurrentDirectory, "sub", "a.txt"), p.GetAbsolutePath("sub/a.txt"))
    End Sub

    <Fact>
    Public Sub Procesos_ListaArrancaEsperaYTermina()
        Dim pr As New R.Procesos
        Dim actual = pr.GetCurrentProcess()
        Assert.Equal(Process.GetCurrentProcess().Id, actual.ProcessID)
        Assert.NotNull(pr.GetProcesses().GetProcessWithID(actual.ProcessID))

        Assert.Equal(0, pr.ShellAndWait("/bin/sh", "-c ""exit 3""", R.WinStyle.Hide, True))
        Dim pid = pr.ShellAndWait("/bin/sleep", "30", R.WinStyle.NormalNoFocus)
        Assert.NotEqual(0, pid)
        Assert.Equal(pid, pr.GetProcessByID(pid).ProcessID)
        Assert.Contains(pid, pr.GetProcessesByName("sleep").ToArray().Select(Function(i) i.ProcessID))
        Assert.True(pr.IsProcessRunning("sleep"))
        Assert.False(pr.WaitProcessEnd(pid, 1))
        pr.KillProcessByID(pid)
        Assert.True(pr.WaitProcessEnd(pid, 5))
        Dim sinAcabar = pr.ShellAndWait("/bin/sleep", "5", R.WinStyle.Hide, True, 200)
        Assert.NotEqual(0, sinAcabar)
        pr.KillProcessByID(sinAcabar)
    End Sub

    <Fact>
    Public Sub RegistroWindows_EscribeLeeYBorraEnHKCUyHKLM()
        Dim reg As New R.RegistroWindows
        For Each raiz In {R.HKEY.CURRENT_USER, R.HKEY.LOCAL_MACHINE}
            Dim rama = "Software\Lorvivex\Pruebas" & Guid.NewGuid().ToString("N")
            Assert.True(reg.RegKey_Create(raiz, rama & "\Sub"))
            Dim existe As Boolean
            Assert.True(reg.RegKey_Exists(raiz, rama, existe))
            Assert.True(existe)
            Assert.True(reg.RegEntry_SetValueSZ(raiz, rama, "Ruta", "/datos"))
            Assert.True(reg.RegEntry_SetValueDWORD(raiz, rama, "Flags", &HFFFFFFFFUI))
            Dim texto As String = Nothing, numero As UInteger
            Assert.True(reg.RegEntry_GetValueSZ(raiz, rama, "Ruta", texto))
            Assert.Equal("/datos", texto)
            Assert.True(reg.RegEntry_GetValueDWORD(raiz, rama, "Flags", numero))
            Assert.Equal(&HFFFFFFFFUI, numero)
            Dim lista As R.ListaStrings = Nothing
            Assert.True(reg.RegKey_GetEntries(raiz, rama, lista))
            Assert.Equal({"Flags", "Ruta"}, lista.ToArray().OrderBy(Function(n) n))
            Assert.True(reg.RegKey_GetSubkeys(raiz, rama, lista))
            Assert.Equal("sub", lista.ToArray().Single(), ignoreCase:=True)
            Assert.True(reg.RegEntry_Delete(raiz, rama, "Ruta"))
            Assert.True(reg.RegEntry_Exists(raiz, rama, "Ruta", existe))
            Assert.False(existe)
            Assert.False(reg.RegEntry_GetValueSZ(raiz, rama, "Ruta", texto))
            Assert.True(reg.RegKey_Delete(raiz, rama))
            Assert.True(reg.RegKey_Exists(raiz, rama, existe))
            Assert.False(existe)
        Next
        Assert.False(reg.RegKey_Create(CType(7, R.HKEY), "Software\X"))
        Assert.Equal("Unknown root key", reg.LastErrorMessage)
    End Sub

    <Fact>
    Public Sub SistemaOperativo_UsuarioMaquinaEntornoYDirecciones()
        Dim so As New R.SistemaOperativo
        Assert.Equal(Environment.UserName, so.GetUserName())
        Assert.Equal(Environment.MachineName, so.GetMachineName())
        Assert.Equal(Environment.Is64BitProcess, so.Is64BitProcess())
        Assert.Equal(Environment.Is64BitOperatingSystem, so.Is64BitOperatingSystem())
        Dim vars = so.ObtenerVariablesEntorno()
        Assert.Equal(Environment.GetEnvironmentVariable("PATH"), vars(vars.IndexOfKey("PATH")).Value)
        Dim ips = so.ObtenerDireccionesIP("|").Split("|"c)
        Assert.All(ips, Sub(ip) Assert.True(Net.IPAddress.TryParse(ip, Nothing)))
        Assert.Equal(ips.Select(Function(ip) ip.Split("."c)(3)), so.ObtenerUltimoOctetoDireccionesIP("|").Split("|"c))
        Assert.Equal("Windows 7", so.GetOperatingSystemName(R.TipoSOenum.Win7))
        Assert.Equal(21, so.GetOperatingSystemList().Count)
        Dim tipo = so.GetOperatingSystemType()
        Assert.Equal(R.TipoSOenum.Unknown, tipo.Id)
        Assert.Equal(Environment.OSVersion.Version.Major, tipo.Version.Major)
    End Sub

    <Fact>
    Public Sub Listas_CsvBusquedaYExtraccion()
        Dim ls As New R.ListaStrings
        ls.AddFromCSV("Ana;Luis;ana", ";")
        Assert.Equal(2, ls.CountValue("ANA"))
        Assert.Equal(1, ls.IndexOf("luis"))
        Assert.Equal(2, ls.LastIndexOf("Ana"))
        Assert.Equal("Ana,Luis,ana", ls.ToCSV(","))
        Assert.Equal("ana", ls.GetAndRemoveLast())

        Dim pares As New R.ListaParClaveValor
        pares.AddFromCSV(";notario=Gil;protocolo=12;")
        pares.AddKeyValue("Copias", "2")
        Assert.Equal("notario=Gil;protocolo=12;Copias=2", pares.ToString())
        Assert.True(pares.ContainsKey("COPIAS"))
        Assert.Equal(1, pares.IndexOfKey("Protocolo"))
        Assert.Equal({"notario", "protocolo", "Copias"}, pares.Keys().ToArray())
        Assert.Throws(Of ArgumentException)(Sub() pares.AddFromCSV("sin-igual"))

        Dim procs As New R.ListaProcesos
        procs.Add(New R.InfoProceso With {.ProcessID = 5, .ProcessName = "WinWord"})
        procs.Add(New R.InfoProceso With {.ProcessID = 6, .ProcessName = "excel"})
        Assert.Equal(5, procs.GetProcessesWithName("winword").FirstOrDefault().ProcessID)
        Assert.Equal("excel", procs.GetProcessWithID(6).ProcessName)
    End Sub
End Class
