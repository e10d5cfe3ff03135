Imports System.IO
Imports DalneRel

''' <summary>
''' Exercises the DalneRel helpers against real files in a fresh temporary folder: INI reading and
''' writing, queued file operations, path splitting and joining, FTP transfer, SHA-1, logging,
''' string search and version comparison. The FtpServer class fixture is injected once and shared by
''' every test in the class. The class also uses the RegistroGuardado fixture. Apart from the
''' server, each test builds its own objects over _dir.
''' </summary>
Public Class T013_DalneRel
    Implements IClassFixture(Of FtpServer), IClassFixture(Of RegistroGuardado)

    Private ReadOnly _ftp As FtpServer
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test gets its own folder,
    ''' and the fixed name Notarnet.ini used by two tests never collides.
    ''' </summary>
    Private ReadOnly _dir As String = TempFolder.Create()

    ''' <summary>
    ''' xUnit passes in the shared server. Only its Url, Carpeta, Usuario and Clave are used.
    ''' </summary>
    Public Sub New(ftp As FtpServer)
        _ftp = ftp
    End Sub

    <Fact>
    Public Sub Ini_EscribeLeeYBorraClavesYSecciones()
        Dim ini As New ClsIni(Path.Combine(_dir, "Notarnet.ini"))
        ' The constructor does not create the file; the first WriteEntry does.
        Assert.False(ini.Exists)
        ini.WriteEntry("General", "RutaDatos", "C:\Datos")
        ini.WriteEntry("General", "Copias", "2")
        ini.WriteEntry("Impresoras", "Defecto", "PDF")
        ' Section and key names match without regard to case. Writing to "general" replaces the
        ' Copias value under General rather than adding a second section, as the ReadSection and
        ' ReadSections checks below show.
        ini.WriteEntry("general", "Copias", "3")

        Assert.Equal("C:\Datos", ini.ReadEntry("GENERAL", "rutadatos"))
        Assert.Equal("3", ini.ReadEntry("General", "Copias"))
        ' ReadSection returns keys and values interleaved, in the order the keys were first
        ' written: key, value, key, value.
        Assert.Equal({"RutaDatos", "C:\Datos", "Copias", "3"}, ini.ReadSection("General"))
        Assert.Equal({"General", "Impresoras"}, ini.ReadSections())
        Assert.True(ini.ExisteSeccion("Impresoras"))
        Assert.True(ini.ExisteEntrada("General", "Copias"))

        ' DeleteKey with a key removes only that entry. The other key in the section stays
        ' readable.
        ini.DeleteKey("General", "Copias")
        Assert.False(ini.ExisteEntrada("General", "Copias"))
        Assert.Equal("C:\Datos", ini.ReadEntry("General", "RutaDatos"))
        ini.WriteEntry("Impresoras", "Cadena", "Driver=PDF")
        ' A value that contains "=" comes back whole, so only the first "=" splits the key from
        ' the value.
        Assert.Equal({"Defecto", "PDF", "Cadena", "Driver=PDF"}, ini.ReadSection("Impresoras"))
        ' DeleteKey given only a section removes the whole section, as DeleteSection does for
        ' Impresoras.
        ini.DeleteKey("General")
        ini.DeleteSection("Impresoras")
        ' With no sections left, ReadSections yields a one-element array holding Nothing, not an
        ' empty array. ReadSection on a missing section does the same below.
        Assert.Equal(New String() {Nothing}, ini.ReadSections())
    End Sub

    <Fact>
    Public Sub Ini_SinClaveOSinArchivoDevuelveElValorPorDefecto()
        Dim ini As New ClsIni(Path.Combine(_dir, "Notarnet.ini"))
        Assert.Equal("defecto", ini.ReadEntry("General", "Falta", "defecto"))
        Assert.Equal(New String() {Nothing}, ini.ReadSection("General"))
        ini.WriteEntry("General", "Vacia", "")
        ' A stored empty value counts as missing, so the default wins. With no default given, the
        ' result is the empty string.
        Assert.Equal("defecto", ini.ReadEntry("General", "Vacia", "defecto"))
        Assert.Equal("", ini.ReadEntry("General", "Falta"))
        ' "Sí" reads as true, but " 1" with a leading space reads as false, so callers cannot rely
        ' on surrounding spaces being ignored.
        Assert.True(ClsIni.BoolFromStr("Sí"))
        Assert.False(ClsIni.BoolFromStr(" 1"))
    End Sub

    <Fact>
    Public Sub FileOP_CopiaMueveRenombraYBorra()
        Dim origen = Path.Combine(_dir, "a.txt")
        File.WriteAllText(origen, "uno")
        Dim destino = Path.Combine(_dir, "destino")
        Directory.CreateDirectory(destino)
        File.WriteAllText(Path.Combine(destino, "a.txt"), "viejo")

        Dim op As New ClsFileOP()
        ' With ConfirmOperation off, the copy replaces the existing destino\a.txt ("viejo") with
        ' "uno".
        op.ConfirmOperation = False
        ' When the destination is a folder, the file keeps its own name inside it.
        op.AddFiles(origen, destino)
        Assert.True(op.CopyFiles())
        Assert.Equal("uno", File.ReadAllText(Path.Combine(destino, "a.txt")))

        op.ClearFiles()
        op.AddFiles(Path.Combine(destino, "a.txt"), Path.Combine(destino, "b.txt"))
        Assert.True(op.RenameFiles())
        Assert.True(File.Exists(Path.Combine(destino, "b.txt")))

        op.ClearFiles()
        ' The folder movido does not exist yet; MoveFiles creates it and removes the source.
        op.AddFiles(origen, Path.Combine(_dir, "movido", "c.txt"))
        Assert.True(op.MoveFiles())
        Assert.False(File.Exists(origen))
        Assert.Equal("uno", File.ReadAllText(Path.Combine(_dir, "movido", "c.txt")))

        op.ClearFiles()
        ' A folder added as a source is deleted whole, contents included.
        op.AddSourceFile(destino)
        Assert.True(op.DeleteFiles())
        Assert.False(Directory.Exists(destino))
    End Sub

    ''' <summary>
    ''' Two files queued in one call, each to its own destination (as ClsOVC queues version.ini and
    ''' the installer): both arrive.
    ''' </summary>
    <Fact>
    Public Sub FileOP_CopiaCadaArchivoDeLaListaASuDestino()
        File.WriteAllText(Path.Combine(_dir, "version.ini"), "[Principal]")
        File.WriteAllText(Path.Combine(_dir, "Paquete.exe"), "paquete")
        Dim op As New ClsFileOP()
        op.ConfirmOperation = False
        ' Each AddFiles call pairs its own source with its own destination. The OVC folder is
        ' missing at first, so CopyFiles must create it for the first file and reuse it for the
        ' second.
        op.AddFiles(Path.Combine(_dir, "version.ini"), Path.Combine(_dir, "OVC", "version.ini"))
        op.AddFiles(Path.Combine(_dir, "Paquete.exe"), Path.Combine(_dir, "OVC", "Paquete.exe"))
        Assert.True(op.CopyFiles())
        Assert.Equal("[Principal]", File.ReadAllText(Path.Combine(_dir, "OVC", "version.ini")))
        Assert.Equal("paquete", File.ReadAllText(Path.Combine(_dir, "OVC", "Paquete.exe")))
    End Sub

    <Fact>
    Public Sub FileOP_FallaSinOrigenYRenombraAlColisionar()
        Dim op As New ClsFileOP()
        ' A missing source makes CopyFiles return False rather than throw.
        op.AddFiles(Path.Combine(_dir, "no-existe.txt"), _dir)
        Assert.False(op.CopyFiles())

        Dim origen = Path.Combine(_dir, "a.txt")
        File.WriteAllText(origen, "uno")
        op.ClearFiles()
        ' Copying a file into its own folder collides with itself. RenameOnCollision makes the
        ' copy land as "a - Copia.txt", which is the base name plus " - Copia" before the
        ' extension.
        op.RenameOnCollision = True
        op.AddFiles(origen, _dir)
        Assert.True(op.CopyFiles())
        Assert.True(File.Exists(Path.Combine(_dir, "a - Copia.txt")))

        op.ClearFiles()
        ' DeleteFiles on an empty list throws, unlike CopyFiles with a bad source, which returns
        ' False.
        Assert.Throws(Of Exception)(Function() op.DeleteFiles())
    End Sub

    <Fact>
    Public Sub Path_UneDescomponeYComponeRutas()
        Dim p As New ClsPath()
        ' Each pair of parts is joined by exactly one "/", whatever slashes the parts already
        ' carry: "/datos/" + "/notaria" + "a.txt" gives "/datos/notaria/a.txt".
        Assert.Equal("/datos/notaria/a.txt", p.UnirPaths("/datos/", "/notaria", "a.txt"))
        ' The dot is not doubled: "f." with ".pdf" gives "f.pdf".
        Assert.Equal("/datos/f.pdf", p.CombinarDirArchExt("/datos", "f.", ".pdf"))
        ' Contrabarra(False, ...) strips the trailing backslash.
        Assert.Equal("C:\temp", p.Contrabarra(False, "C:\temp\"))
        Dim partes = p.DescomponerRuta("/datos/notaria/escritura.doc")
        ' Directory comes back without its leading slash and Extension without its dot.
        ' ComponerRuta puts both back, and a name with no extension round-trips without a trailing
        ' dot.
        Assert.Equal("datos/notaria", partes.Directory)
        Assert.Equal("escritura", partes.FileName)
        Assert.Equal("doc", partes.Extension)
        Assert.Equal("/datos/notaria/escritura.doc", p.ComponerRuta(partes))
        Assert.Equal("/datos/notaria/LEEME", p.ComponerRuta(p.DescomponerRuta("/datos/notaria/LEEME")))
        Assert.Equal("/datos", p.GetParentFolder("/datos/notaria"))
    End Sub

    <Fact>
    Public Sub Path_RutaDeWordSaleDelRegistro()
        ' The Word path is the default value of the Winword.exe App Paths key under HKLM, written
        ' here before it is read.
        Using k = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\Winword.exe")
            k.SetValue("", "C:\Office\WINWORD.EXE")
        End Using
        Assert.Equal("C:\Office\WINWORD.EXE", New ClsPath().RutaWinWordExe)
    End Sub

    <Fact>
    Public Sub Ftp_SubeYDescargaUnArchivo()
        Dim local = Path.Combine(_dir, "subir.txt")
        File.WriteAllText(local, "escritura 123")
        Dim mensaje As String = ""
        Dim ftp As New ClsFtp()
        ' The out message is passed as the assertion text, so a failed upload reports its reason.
        Assert.True(ftp.Upload2Ftp(local, _ftp.Url("d013.txt"), FtpServer.Usuario, FtpServer.Clave, mensaje), mensaje)
        Assert.Equal("escritura 123", File.ReadAllText(Path.Combine(_ftp.Carpeta, "d013.txt")))

        Dim bajado = Path.Combine(_dir, "bajado.txt")
        ' bajado already holds longer text. The download must replace the file rather than write
        ' over its start, otherwise the old tail would remain.
        File.WriteAllText(bajado, "una descarga anterior, más larga")
        Assert.True(ftp.DownloadFromFtp(_ftp.Url("d013.txt"), bajado, mensaje, FtpServer.Usuario, FtpServer.Clave), mensaje)
        Assert.Equal("escritura 123", File.ReadAllText(bajado))
        ' A remote file that does not exist makes the download return False.
        Assert.False(ftp.DownloadFromFtp(_ftp.Url("no-existe.txt"), bajado, mensaje, FtpServer.Usuario, FtpServer.Clave))
    End Sub

    <Fact>
    Public Sub Hash_Log_Strings_YNombreDeLaLibreria()
        Dim f = Path.Combine(_dir, "abc.txt")
        File.WriteAllText(f, "abc")
        ' The digest is upper-case hex with no separators.
        Assert.Equal("A9993E364706816ABA3E25717850C26C9CD0D89D", New ClsHash().ComputeSha1(f))

        ' The log path is built with backslashes, but the file is read back at the Path.Combine
        ' location. ClsLog creates the missing logs folder, and each Log call adds one line.
        Dim log As New ClsLog(_dir.Replace("/", "\") & "\logs\NIU.Log")
        log.Log("primera")
        log.Log("segunda")
        Assert.Equal({"primera", "segunda"}, File.ReadAllLines(Path.Combine(_dir, "logs", "NIU.Log")))

        ' Of the characters in "aOz", only "a" occurs in "hola"; the capital "O" does not match
        ' the "o", so the match is case-sensitive.
        Assert.Equal("a", New ClsStrings().ContainsAny("hola", "aOz"))

        Dim v As New ClsVelraNo()
        ' ClsVelraNo reports its own assembly's name, version and file location.
        Assert.Equal("DalneRel", v.Nombre)
        Assert.Equal(GetType(ClsVelraNo).Assembly.GetName().Version.ToString(), v.Version)
        Assert.Equal(GetType(ClsVelraNo).Assembly.Location, v.Path)
    End Sub

    <Fact>
    Public Sub VersionString_ComparaMenorIgualYMayor()
        Dim v As New ClsVersionString("1.10.2")
        ' Parts compare as numbers: 10 > 9, so "1.10.2" beats "1.9.9", where a text comparison
        ' would rank it lower.
        Assert.True(v.MayorQue("1.9.9"))
        Assert.True(v.IgualQue("1.10.2"))
        Assert.True(v.MenorQue("1.10.3"))
        ' The methods ending in 2 compare their two arguments, not the instance. "1.2" counts as
        ' lower than "1.2.5", so a missing part ranks below a present one.
        Assert.True(v.MenorIgualQue2("1.2", "1.2.5"))
        ' A part holding a letter does not compare numerically: "1.9b" counts as greater than
        ' "1.10".
        Assert.True(v.MayorQue2("1.9b", "1.10"))
        ' Compare returns -1 when the first version is the lower one.
        Assert.Equal(-1, ClsVersionString.Compare(New ClsVersionString("2.0"), New ClsVersionString("2.1")))
    End Sub
End Class
