Imports System.IO
Imports LorvaRa

''' <summary>
''' Exercises the LorvaRa helpers: queued file operations including a wildcard source, path joining
''' and splitting, the Access path read from the registry, FTP upload and download against the
''' shared FtpServer fixture, SHA-1, logging, string search and version comparison. Each test works
''' in its own temporary folder _dir.
''' </summary>
Public Class T015_LorvaRa
    Implements IClassFixture(Of FtpServer), IClassFixture(Of RegistroGuardado)

    Private ReadOnly _ftp As FtpServer
    Private ReadOnly _dir As String = TempFolder.Create()

    Public Sub New(ftp As FtpServer)
        _ftp = ftp
    End Sub

    <Fact>
    Public Sub FileOP_CopiaSobrescribeMueveRenombraYBorra()
        Dim origen = Path.Combine(_dir, "a.txt")
        File.WriteAllText(origen, "uno")
        Dim copia = Path.Combine(_dir, "copia.txt")
        File.WriteAllText(copia, "viejo")

        Dim op As New ClsFileOP()
        op.ConfirmOperation = False
        ' Here the destination is a full file path that already exists. With ConfirmOperation off,
        ' that file is overwritten.
        op.AddFiles(origen, copia)
        Assert.True(op.CopyFiles())
        Assert.Equal("uno", File.ReadAllText(copia))

        op.ClearFiles()
        op.AddFiles(copia, Path.Combine(_dir, "renombrada.txt"))
        Assert.True(op.RenameFiles())

        op.ClearFiles()
        ' The wildcard source moves every .txt in _dir into sub, which MoveFiles creates.
        op.AddFiles(Path.Combine(_dir, "*.txt"), Path.Combine(_dir, "sub"))
        Assert.True(op.MoveFiles())
        Assert.Equal({"a.txt", "renombrada.txt"}, Directory.GetFiles(Path.Combine(_dir, "sub")).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))

        op.ClearFiles()
        op.AddSourceFile(Path.Combine(_dir, "sub"))
        Assert.True(op.DeleteFiles())
        ' After the folder is deleted, _dir holds nothing, so the move above left no .txt behind.
        Assert.Empty(Directory.GetFileSystemEntries(_dir))

        op.ClearFiles()
        op.AddSourceFile(Path.Combine(_dir, "sub"))
        ' Deleting a folder that is already gone returns False instead of throwing.
        Assert.False(op.DeleteFiles())
    End Sub

    <Fact>
    Public Sub Path_UneDescomponeYLeeElRegistro()
        Dim p As New ClsPath()
        ' Extra leading and trailing slashes on each part collapse to a single separator.
        Assert.Equal("/datos/notaria/a.doc", p.UnirPaths("/datos", "notaria/", "/a.doc"))
        Dim partes = p.DescomponerRuta("/datos/notaria/escritura.doc")
        ' For a path rooted at "/", the drive part is "/".
        Assert.Equal("/", partes.Drive)
        Assert.Equal("/datos/notaria/escritura.doc", p.ComponerRuta(partes))
        Assert.Equal("/datos/notaria/LEEME", p.ComponerRuta(p.DescomponerRuta("/datos/notaria/LEEME")))
        ' With two trailing backslashes, Contrabarra(False, ...) removes only one.
        Assert.Equal("C:\x\", p.Contrabarra(False, "C:\x\\"))

        Using k = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\MSACCESS.EXE")
            k.SetValue("", "C:\Office\MSACCESS.EXE")
        End Using
        Assert.Equal("C:\Office\MSACCESS.EXE", p.RutaMsAccessExe)
    End Sub

    <Fact>
    Public Sub Ftp_SubeYDescargaUnArchivo()
        Dim local = Path.Combine(_dir, "subir.txt")
        File.WriteAllText(local, "poder 42")
        Dim mensaje As String = ""
        Dim ftp As New ClsFtp()
        Assert.True(ftp.Upload2Ftp(local, _ftp.Url("l015.txt"), FtpServer.Usuario, FtpServer.Clave, mensaje), mensaje)
        Dim bajado = Path.Combine(_dir, "bajado.txt")
        Assert.True(ftp.DownloadFromFtp(_ftp.Url("l015.txt"), bajado, mensaje, FtpServer.Usuario, FtpServer.Clave), mensaje)
        Assert.Equal("poder 42", File.ReadAllText(bajado))
        ' A wrong password is refused.
        Assert.False(ftp.Upload2Ftp(local, _ftp.Url("otro.txt"), FtpServer.Usuario, "mala", mensaje))
    End Sub

    <Fact>
    Public Sub Hash_Log_Strings_YNombreDeLaLibreria()
        Dim f = Path.Combine(_dir, "vacio.txt")
        File.WriteAllText(f, "")
        ' An empty file yields the digest of zero bytes. A missing file raises an IOException
        ' rather than returning an empty result.
        Assert.Equal("DA39A3EE5E6B4B0D3255BFEF95601890AFD80709", New ClsHash().ComputeSha1(f))
        Assert.ThrowsAny(Of IOException)(Function() New ClsHash().ComputeSha1(Path.Combine(_dir, "no-existe")))

        Dim log As New ClsLog(_dir.Replace("/", "\") & "\NIU.Log")
        log.Log("linea")
        Assert.Equal({"linea"}, File.ReadAllLines(Path.Combine(_dir, "NIU.Log")))

        ' Nothing as the searched text yields "" rather than an exception.
        Assert.Equal("", New ClsStrings().ContainsAny(Nothing, "abc"))
        Assert.Equal("LorvaRa", New ClsVelraNo().Nombre)
    End Sub

    <Fact>
    Public Sub VersionString_ComparaMenorIgualYMayor()
        Dim v As New ClsVersionString("3.0.2")
        Assert.True(v.MayorQue("3.0.1"))
        ' Numeric parts: 2 < 10, so "3.0.2" is lower than "3.0.10".
        Assert.True(v.MenorQue("3.0.10"))
        Assert.True(v.IgualQue("3.0.2"))
        ' IgualQue2 ignores letter case.
        Assert.True(v.IgualQue2("1.A", "1.a"))
        ' Here a longer version does not count as greater: "1.2.5" is not greater than "1.2".
        Assert.False(v.MayorQue2("1.2.5", "1.2"))
    End Sub
End Class
