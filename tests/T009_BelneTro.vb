Imports System.IO
Imports BelneTro

<Collection("AppData")>
Public Class T009_BelneTro
    Implements IClassFixture(Of FtpServer)

    Private ReadOnly _ftp As FtpServer
    ''' <summary>
    ''' This is a fresh temporary folder for each test instance.
    ''' </summary>
    Private ReadOnly _dir As String = TempFolder.Create()

    Public Sub New(ftp As FtpServer)
        _ftp = ftp
    End Sub

    <Fact>
    Public Sub ClsVelraNo_EntregaIniHashVersionesRutasYLogQueTrabajan()
        Dim velrano As New ClsVelraNo()
        Dim ini = velrano.NewClsIni(Path.Combine(_dir, "Notarnet.ini"))
        ini.WriteEntry("General", "Copias", "2")
        Assert.Equal("2", ini.ReadEntry("General", "Copias"))
        ' Only sections that were actually written are listed.
        Assert.Equal({"General"}, ini.ReadSections())

        ' The expected SHA-1 is computed independently over the same bytes. The comparison ignores
        ' case because the two hex strings may differ in letter case.
        Dim sha1 = BitConverter.ToString(Security.Cryptography.SHA1.Create().ComputeHash(File.ReadAllBytes(ini.Path))).Replace("-", "")
        Assert.Equal(sha1, velrano.NewClsHash().ComputeSha1(ini.Path), ignoreCase:=True)
        ' Versions are compared part by part as numbers, so 10 beats 9 where a plain string
        ' comparison would not.
        Assert.True(velrano.NewClsVersionString().MayorQue("3.0.10", "3.0.9"))
        Assert.Equal("Notarnet", velrano.NewClsPath().GetFileNameWithoutExtension(ini.Path))

        Dim log = velrano.NewClsLog()
        ' The Log folder does not exist yet, so writing the log has to create it.
        log.Path2Log = _dir & "\Log\VelraNo.log"
        log.Log("Copias escritas")
        Assert.Contains("Copias escritas", File.ReadAllText(log.Path2Log))
    End Sub

    <Fact>
    Public Sub ClsVelraNo_FileOPCopiaArchivos()
        Dim origen = Path.Combine(_dir, "a.txt")
        File.WriteAllText(origen, "uno")
        Dim op = New ClsVelraNo().NewClsFileOP()
        ' Turning off confirmation lets the copy run without a prompt.
        op.ConfirmOperation = False
        op.AddFiles(origen, Path.Combine(_dir, "b.txt"))
        Assert.True(op.CopyFiles())
        Assert.Equal("uno", File.ReadAllText(Path.Combine(_dir, "b.txt")))
    End Sub

    <Fact>
    Public Sub ClsVelraNo_FtpSubeYDescargaEIsxdlDescarga()
        Dim local = Path.Combine(_dir, "subir.txt")
        File.WriteAllText(local, "escritura 009")
        Dim velrano As New ClsVelraNo()
        Dim ftp = velrano.NewClsFtp()
        Dim mensaje As String = Nothing
        ' mensaje is returned by reference and is used as the assertion's failure text.
        Assert.True(ftp.Upload2Ftp(local, _ftp.Url("d009.txt"), FtpServer.Usuario, FtpServer.Clave, mensaje), mensaje)
        Dim bajado = Path.Combine(_dir, "bajado.txt")
        Assert.True(ftp.DownloadFromFtp(_ftp.Url("d009.txt"), bajado, mensaje, FtpServer.Usuario, FtpServer.Clave), mensaje)
        Assert.Equal("escritura 009", File.ReadAllText(bajado))

        Dim paquete = Path.Combine(_dir, "paquete.exe")
        Assert.True(velrano.NewClsIsxdl().DescargarArchivo(New Uri(local).AbsoluteUri, paquete))
        Assert.Equal("escritura 009", File.ReadAllText(paquete))
    End Sub

    <Fact>
    Public Sub IBelneTro_ClsVelraNoFactoryDaElIniDelGac()
        Gac.Preparar()
        Dim ini As IBelneTro.ClsIni = New IBelneTro.ClsVelraNoFactory().NewClsIni(Path.Combine(_dir, "Poliza.ini"))
        ' The interface-side factory resolves through the GAC layout to BelneTro's own ClsIni.
        Assert.IsType(Of BelneTro.ClsIni)(ini)
        ini.WriteEntry("Poliza", "Numero", "15")
        Assert.Equal("15", ini.ReadEntry("Poliza", "Numero"))
    End Sub

    <Fact>
    Public Sub IVelraNo300_PathDelGacDescomponeYComponeRutas()
        Gac.Preparar()
        Dim rutas = New InterfaceFactoryFromGAC40.Factory().CreateInstance(Of IVelraNo_3_0_0.IPath)()
        Dim partes = rutas.DescomponerRuta("C:\Datos\Notarnet.ini")
        Assert.Equal("Notarnet", partes.FileName)
        ' Only the file name is changed, so the rebuilt path keeps the folder and the extension.
        partes.FileName = "Notarhis"
        Dim ruta = rutas.ComponerRuta(partes)
        Assert.StartsWith("C:\Datos", ruta)
        Assert.EndsWith("Notarhis.ini", ruta)
    End Sub
End Class
