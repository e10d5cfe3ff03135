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
        Dim mostradas As New List(Of String), imagenes As Boolean = False, pasos = 0
        Using reloj As New Timer With {.Interval = 300}
            AddHandler reloj.Tick,
                Sub()
                    pasos += 1
                    Dim formularios = Application.OpenForms.Cast(Of Form)().ToList()
                    Dim conf = formularios.FirstOrDefault(Function(f) TypeOf f Is frmConfDirectorios)
                    Dim dialogo = formularios.FirstOrDefault(Function(f) f IsNot conf)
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
                        conf.BeginInvoke(New Action(AddressOf boton.PerformClick))
                    ElseIf conf IsNot Nothing Then
                        conf.Close()
                    End If
                End Sub
            reloj.Start()
            enlace.Carpetas.AbrirConfDirectorios()
            reloj.Stop()
        End Using
        Assert.Equal({_datos, Path.Combine(_raiz, "Gestion")}, mostradas)
        Assert.True(imagenes)
        Assert.Equal(nueva, Ini("Notarnet.ini").ReadEntry("Otros", "rutadatos"))
    End Sub

    Private Shared Function Todos(control As Control) As IEnumerable(Of Control)
        Return control.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Todos(c)))
    End Function
End Class
