Imports System.IO
Imports DalneRel
Imports ElvoLio

' The configuration root as the main application creates it, over a configuration folder whose
' Notarnet.ini names the data folder (RutaDatos): Configuraciongeneral.ini beside it, Fax.ini and
' impresor.ini in its parent's Fax folder. %APPDATA% (Mono: XDG_CONFIG_HOME), where
' ConfiguracionLocal.ini is kept, is pointed at a fresh folder.
<Collection("AppData")>
Public Class T019_ElvoLio
    Implements IClassFixture(Of FtpServer), IDisposable

    Private ReadOnly _ftp As FtpServer
    Private ReadOnly _raiz As String = TempFolder.Create()
    Private ReadOnly _conf As String = Path.Combine(_raiz, "Conf")
    Private ReadOnly _datos As String = Path.Combine(_raiz, "Datos", "Config")
    Private ReadOnly _xdg As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")

    Public Sub New(ftp As FtpServer)
        _ftp = ftp
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(_raiz, "appdata"))
        Directory.CreateDirectory(_conf)
        Directory.CreateDirectory(_datos)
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
        Environment.SetEnvironmentVariable("windir", _conf)
        Try
            Dim enlace = CreateObject("ElvoLio.EnlaceNotarnet")
            Assert.Equal(_conf, enlace.DirectorioRaizConf)
            enlace.TituloVentana = "Notaría de Prueba"
            Assert.Equal("Notaría de Prueba", Ini("Notarnet.ini").ReadEntry("Título Ventana", "Título"))
            Assert.Equal("ElvoLio", enlace.Nombre)
        Finally
            Environment.SetEnvironmentVariable("windir", windir)
        End Try
        Assert.Throws(Of Exception)(Function() New EnlaceNotarnet(Path.Combine(_raiz, "no existe")))
    End Sub

    <Fact>
    Public Sub Carpetas_CadaCarpetaEnSuClaveYElAdministradorDeDirectorios()
        Dim enlace As New EnlaceNotarnet(_conf)
        enlace.Carpetas.Gestion = Path.Combine(_raiz, "Gestion")
        enlace.Carpetas.Carpeta("protocolos") = Path.Combine(_raiz, "Protocolos")
        Assert.Equal(Path.Combine(_raiz, "Gestion"), enlace.Carpetas.Carpeta("GESTION"))
        Assert.Equal(Path.Combine(_raiz, "Protocolos"), Ini("Notarnet.ini").ReadEntry("Otros", "RutaProtocolos"))
        Assert.Equal(Path.Combine(_raiz, "Datos"), enlace.Carpetas.RaizServidor)
        Assert.Null(enlace.Carpetas.Carpeta("NoEsCarpeta"))
        Assert.Contains("Gestion", enlace.Carpetas.Carpetas_ComoArray)
        Assert.Equal(Path.Combine(_raiz, "Gestion", "Expedien.mdb"), enlace.Archivos.ExpedientesMdb)

        Dim entrada = enlace.Carpetas.AdministradorDirectorios.Entrada(AdmDirDirectoriosFijos.Modelos)
        entrada.Nombre = "Modelos"
        entrada.Path = Path.Combine(_raiz, "Modelos")
        entrada.Extension = "dot"
        Dim notaruta = Ini("Notaruta.ini")
        Assert.Equal("Modelos", notaruta.ReadEntry("AdministradorDirectorios", "DirName16"))
        Assert.Equal(Path.Combine(_raiz, "Modelos"), notaruta.ReadEntry("AdministradorDirectorios", "DirPath16"))
        Assert.Equal("dot", notaruta.ReadEntry("AdministradorDirectorios", "DirExt16"))
        Assert.True(entrada.EsFija)
        Assert.False(enlace.Carpetas.AdministradorDirectorios.Entrada(CType(50, AdmDirDirectoriosFijos)).EsFija)
    End Sub

    <Fact>
    Public Sub VerificarCarpetas_SeparaErroresAvisosYCarpetasQueFaltan()
        Dim enlace As New EnlaceNotarnet(_conf)
        enlace.Carpetas.Gestion = Path.Combine(_raiz, "Gestion")
        Dim errores() As String = Nothing, avisos() As String = Nothing, ignorar() As String = Nothing
        Assert.False(enlace.Carpetas.VerificarCarpetasNoIU(errores, avisos, ignorar))
        Assert.Contains("El directorio ClsCarpetas.Gestion no existe o no es accesible: " & Path.Combine(_raiz, "Gestion"), errores)
        Assert.Contains("El directorio ClsCarpetas.Protocolos no está configurado", errores)
        Assert.DoesNotContain(errores, Function(e) e.Contains("ClsCarpetas.Datos "))

        Directory.CreateDirectory(Path.Combine(_raiz, "Gestion"))
        Assert.False(enlace.Carpetas.VerificarCarpetasNoIU(errores, avisos, ignorar))
        Assert.DoesNotContain(errores, Function(e) e.Contains("ClsCarpetas.Gestion "))
    End Sub
End Class
