Imports System.IO
Imports DalneRel
Imports WelveMex

' 027's root as the main application creates it, over a configuration folder whose Notarnet.ini
' names the data folder (RutaDatos = <server>\Datos): Configuraciongeneral.ini in it, Fax.ini and
' impresor.ini in <server>\Fax. The root's INI files come through the VelraNo factory, which finds
' 009's adapters in a %windir% laid out as the GAC; %APPDATA% (ConfiguracionLocal.ini) is fresh.
<Collection("AppData")>
Public Class T027_WelveMex
    Implements IDisposable

    ''' <summary>
    ''' Both values are captured before the constructor runs, so Dispose can put back whatever a
    ''' test leaves in these process-wide variables.
    ''' </summary>
    Private ReadOnly _windir As String = Environment.GetEnvironmentVariable("windir")
    Private ReadOnly _xdg As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
    ''' <summary>
    ''' Configuration, server, data and fax folders all hang from one temporary root.
    ''' </summary>
    Private ReadOnly _raiz As String = TempFolder.Create()
    Private ReadOnly _conf As String = Path.Combine(_raiz, "Conf")
    Private ReadOnly _servidor As String = Path.Combine(_raiz, "Servidor")
    Private ReadOnly _datos As String = Path.Combine(_servidor, "Datos")
    Private ReadOnly _fax As String = Path.Combine(_servidor, "Fax")

    Public Sub New()
        Gac.Preparar()
        Directory.CreateDirectory(_conf)
        Directory.CreateDirectory(_datos)
        Directory.CreateDirectory(_fax)
        ' The constructor runs before each test and stores the data path, so every root derives
        ' its server root from _datos.
        Ini("Notarnet.ini").WriteEntry("Otros", "RutaDatos", _datos)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("windir", _windir)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _xdg)
    End Sub

    Private Function Ini(nombre As String) As ClsIni
        Return New ClsIni(Path.Combine(_conf, nombre))
    End Function

    ''' <summary>
    ''' The root is built directly with the configuration folder, not through COM. Each call makes a
    ''' new instance that reads the current files.
    ''' </summary>
    Private Function Enlace() As ClsEnlaceNotarnet
        Return New ClsEnlaceNotarnet(_conf)
    End Function

    <Fact>
    Public Sub Raiz_CreadaPorComConLaCarpetaDeNotarnetComun()
        Dim comun = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Notarnet", "NotarnetComun")
        Directory.CreateDirectory(comun)
        Call New ClsIni(Path.Combine(comun, "NotarnetComun.ini")).WriteEntry("Configuracion", "RutaConfiguracion", _conf)
        Dim enlace = CreateObject("WelveMex.ClsEnlaceNotarnet")
        ' The COM-created root reads its folder from RutaConfiguracion in the common INI under
        ' ApplicationData.
        Assert.Equal(_conf, enlace.DirectorioRaizConf)
        enlace.TituloVentana = "Notaría de Prueba"
        Assert.Equal("Notaría de Prueba", Ini("Notarnet.ini").ReadEntry("Título Ventana", "Título"))
        Assert.Equal("WelveMex", enlace.Nombre)
        ' A folder that does not exist is refused with an exception, and the previous folder is
        ' kept.
        Assert.Throws(Of Exception)(Sub() enlace.DirectorioRaizConf = Path.Combine(_raiz, "no existe"))
        Assert.Equal(_conf, enlace.DirectorioRaizConf)

        ' A blank entry falls back to %windir%.
        Call New ClsIni(Path.Combine(comun, "NotarnetComun.ini")).WriteEntry("Configuracion", "RutaConfiguracion", " ")
        Assert.Equal(Environment.GetEnvironmentVariable("windir"), New ClsEnlaceNotarnet().DirectorioRaizConf)
    End Sub

    <Fact>
    Public Sub Carpetas_CadaCarpetaEnSuClaveYLasQueSeDerivan()
        Dim carpetas = Enlace().Carpetas
        carpetas.Gestion = Path.Combine(_servidor, "Gestion")
        carpetas.Fax = _fax
        carpetas.Textos = Path.Combine(_servidor, "Textos")
        carpetas.DocUni.Raiz = Path.Combine(_servidor, "DocUni")
        carpetas.Parrafos.Raiz = Path.Combine(_servidor, "Parrafos")
        carpetas.Modelos.Raiz = Path.Combine(_servidor, "Modelos")
        Dim notarnet = Ini("Notarnet.ini")
        Assert.Equal(Path.Combine(_servidor, "Gestion"), notarnet.ReadEntry("Otros", "RutaGestion"))
        ' The key is read in lower case, so the INI lookup does not depend on the case of key
        ' names.
        Assert.Equal(Path.Combine(_servidor, "Textos"), notarnet.ReadEntry("Otros", "rutaconsejo"))
        Assert.Equal(Path.Combine(_servidor, "Modelos"), notarnet.ReadEntry("Otros", "RutaModelos"))
        Assert.Equal(Path.Combine(_servidor, "DocUni"), Ini("DOCUNI.ini").ReadEntry("Raiz", "RutaRaizDocUnidos"))
        ' Parrafos is stored in Notarhis.ini under the "ruta" section and key.
        Assert.Equal(Path.Combine(_servidor, "Parrafos"), Ini("Notarhis.ini").ReadEntry("ruta", "ruta"))

        ' The server root is the parent of Datos; Instalar and its OVC path are derived from it.
        Assert.Equal(_servidor, carpetas.RaizServidor)
        Assert.Equal(Path.Combine(_servidor, "Instalar"), carpetas.Instalar.Raiz)
        Assert.Equal(Path.Combine(_servidor, "Instalar", "Archivos_Adicionales", "OVC"), carpetas.OVC)
        ' Peticiones is "" until the Peticion folder exists under Fax.
        Assert.Equal("", carpetas.Peticiones)
        Directory.CreateDirectory(Path.Combine(_fax, "Peticion"))
        Assert.Equal(Path.Combine(_fax, "Peticion"), carpetas.Peticiones)
        Assert.Equal(Path.Combine(_datos, "IndiceUnico"), Enlace().IndiceUnico.Carpetas.Raiz)
        Assert.Equal(Path.Combine(_servidor, "Textos", "sic.bmp"), Enlace().Imagenes.sic)

        ' The fixed Modelos entry is slot 16, stored as DirName16 and DirPath16.
        Dim entrada = carpetas.AdministradorDirectorios.Entrada(IWelveMex.AdmDirDirectoriosFijos.Modelos)
        entrada.Nombre = "Modelos"
        entrada.Path = Path.Combine(_servidor, "Modelos")
        Assert.Equal("Modelos", Ini("Notaruta.ini").ReadEntry("AdministradorDirectorios", "DirName16"))
        Assert.Equal(Path.Combine(_servidor, "Modelos"), Ini("Notaruta.ini").ReadEntry("AdministradorDirectorios", "DirPath16"))
        Assert.True(entrada.EsFija)
        ' Entry 50 is outside the fixed set, so EsFija is False.
        Assert.False(carpetas.AdministradorDirectorios.Entrada(CType(50, IWelveMex.AdmDirDirectoriosFijos)).EsFija)
    End Sub

    <Fact>
    Public Sub IndiceUnico_PuestoDelIniDelServidorDelServidorNiuODeGestion()
        Dim enlace = Me.Enlace()
        enlace.Carpetas.Gestion = Path.Combine(_servidor, "Gestion")
        Dim niu = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\NIU")
        ' The user's existing value is saved, so the Finally can restore it or remove it.
        Dim anterior = niu.GetValue("Path")
        Try
            ' An empty registry value falls back to the Gestion folder.
            niu.SetValue("Path", "")
            Assert.Equal(Path.Combine(_servidor, "Gestion"), enlace.IndiceUnico.Carpetas.Puesto)
            niu.SetValue("Path", Path.Combine(_servidor, "NIU"))
            Assert.Equal(Path.Combine(_servidor, "NIU"), enlace.IndiceUnico.Carpetas.Puesto)
            Directory.CreateDirectory(Path.Combine(_servidor, "Instalar", "Notarnet", "Gestion", "NIU"))
            ' The setter writes CarpetaPuesto into the NIU INI under Instalar, and that value is
            ' read from then on, ahead of the registry.
            enlace.IndiceUnico.Carpetas.Puesto = Path.Combine(_servidor, "Puesto")
            Assert.Equal(Path.Combine(_servidor, "Puesto"), New ClsIni(Path.Combine(_servidor, "Instalar", "Notarnet", "Gestion", "NIU", "NIU_Notarnet")).ReadEntry("Parametros", "CarpetaPuesto"))
            Assert.Equal(Path.Combine(_servidor, "Puesto"), enlace.IndiceUnico.Carpetas.Puesto)
        Finally
            ' If there was no earlier value, the test's value is deleted instead of restored.
            If anterior Is Nothing Then niu.DeleteValue("Path", False) Else niu.SetValue("Path", anterior)
            niu.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Campos_ArchivoQueFaltaDesdeLosValoresPorDefectoYCambiosGuardados()
        ' With no ESCRIT.ini in _conf, loading writes one from the defaults, and its Ultimo equals
        ' NumeroCampos.
        Dim escrituras = Enlace().Campos.Escrituras
        Assert.True(File.Exists(Path.Combine(_conf, "ESCRIT.ini")))
        Assert.Equal("Fecha", escrituras.Fecha.Nombre)
        Assert.Equal(escrituras.NumeroCampos, CInt(Ini("ESCRIT.ini").ReadEntry("ListaCampos", "Ultimo")))
        escrituras.Fecha.Valor = "01/02/2026"
        escrituras.Fecha.Descripcion = "Fecha de la escritura"
        Dim escrit = Ini("ESCRIT.ini")
        Assert.Equal("01/02/2026", escrit.ReadEntry("Valores", "Fecha"))
        ' Descriptions are keyed by the field's numeric id, and a new root reads them back from
        ' disk.
        Assert.Equal("Fecha de la escritura", escrit.ReadEntry("Descripcion", CStr(escrituras.Fecha.Id)))
        Assert.Equal("Fecha de la escritura", Enlace().Campos.Escrituras.CampoPorNombre("Fecha").Descripcion)
        Assert.Same(escrituras.Fecha, escrituras.CampoPorId(CShort(escrituras.Fecha.Id)))
        Dim campos = Enlace().Campos
        ' DevolverObjetosCampos returns the 13 field sets. The lookup by "prestamos" returns the
        ' same instance as the Prestamo property of that Campos.
        Assert.Equal(13, campos.DevolverObjetosCampos().Length)
        Assert.Same(campos.Prestamo, campos.DevolverObjetoCampos("prestamos"))
    End Sub

    <Fact>
    Public Sub Campos_ArchivoConHuecosRenumeradoConCopiaBak()
        ' The ids are 0, 1 and 4 with Ultimo=5. After loading they become 0, 1 and 2 with
        ' Ultimo=3, and the value stored by name survives.
        File.WriteAllText(Path.Combine(_conf, "Testam.ini"),
            "[ListaCampos]" & vbLf & "0=TesFecha" & vbLf & "1=TesNombre" & vbLf & "4=TesLugar" & vbLf & "Ultimo=5" & vbLf &
            "[Valores]" & vbLf & "TesLugar=Madrid" & vbLf)
        Dim testamentos = Enlace().Campos.Testamentos
        Assert.Equal(3, testamentos.NumeroCampos)
        Dim testam = Ini("Testam.ini")
        Assert.Equal("TesLugar", testam.ReadEntry("ListaCampos", "2"))
        Assert.Equal("3", testam.ReadEntry("ListaCampos", "Ultimo"))
        Assert.Equal("Madrid", testam.ReadEntry("Valores", "TesLugar"))
        ' The .bak file keeps the original numbering, and the temporary .new file is gone after
        ' the swap.
        Assert.Contains("4=TesLugar", File.ReadAllText(Path.Combine(_conf, "Testam.ini.bak")))
        Assert.False(File.Exists(Path.Combine(_conf, "Testam.ini.new")))

        ' A file with no field list gets the defaults added.
        File.WriteAllText(Path.Combine(_conf, "DecHer.ini"), "[Otros]" & vbLf & "x=1" & vbLf)
        Assert.NotNull(Enlace().Campos.Decher.DHConyuge)
    End Sub

    <Fact>
    Public Sub ContadoresYPeticionesDeFaxEnLaCarpetaDeFax()
        Dim enlace = Me.Enlace()
        ' Series and folio counters go to impresor.ini in the fax folder.
        enlace.ContadoresImpresion.Serie("Matriz") = "B"
        enlace.ContadoresImpresion.Folio("Matriz") = "120"
        Dim impresor As New ClsIni(Path.Combine(_fax, "impresor.ini"))
        Assert.Equal("B", impresor.ReadEntry("Matriz", "SERIE"))
        Assert.Equal("120", impresor.ReadEntry("Matriz", "FOLIO"))
        enlace.Carpetas.Fax = _fax
        ' While Fax.ini is missing, the fax request number reads as "" and writing it throws
        ' IOException. Once the file exists, the write succeeds.
        Assert.Equal("", enlace.Otros.NumeroPeticionFax)
        Assert.Throws(Of IOException)(Sub() enlace.Otros.NumeroPeticionFax = "7")
        File.WriteAllText(Path.Combine(_fax, "Fax.ini"), "")
        enlace.Otros.NumeroPeticionFax = "7"
        Assert.Equal("7", New ClsIni(Path.Combine(_fax, "Fax.ini")).ReadEntry("Fax", "Fax"))
    End Sub

    <Fact>
    Public Sub NotariaNotariosImpresorasYListasEnNotarnetIni()
        Dim enlace = Me.Enlace()
        enlace.Notaria.Nombre = "Notaría Mayor"
        enlace.Notarios.Nombre(2) = "Ana Pérez"
        enlace.Impresoras.Matriz.Bandeja = "2"
        ' Indices are written out of order; Lista still joins them in index order.
        enlace.Otros.ListaRegistros(1) = "Registro de Madrid"
        enlace.Otros.ListaRegistros(0) = "Registro de Toledo"
        enlace.Otros.FormatoFecha.QuitarAño = "1"
        Dim notarnet = Ini("Notarnet.ini")
        Assert.Equal("Notaría Mayor", notarnet.ReadEntry("Notaria", "Nombre"))
        Assert.Equal("Ana Pérez", notarnet.ReadEntry("Notarios", "Notario 2"))
        Assert.Equal("2", notarnet.ReadEntry("Matriz", "Bandeja"))
        Assert.Equal("1", notarnet.ReadEntry("FormatoFecha", "QuitarAño"))
        Assert.Equal("Registro de Madrid|Registro de Toledo", enlace.Otros.ListaRegistros.Lista("|"))
        ' The indexer by name returns the same printer object as the Matriz property.
        Assert.Same(enlace.Impresoras.Matriz, enlace.Impresoras("Matriz"))
    End Sub

    <Fact>
    Public Sub Otros_LeyDiezDosMilDiezSeGuardaAlLeerlaVacia()
        Dim otros = Enlace().Otros
        Dim general As New ClsIni(Path.Combine(_datos, "Configuraciongeneral.ini"))
        ' An empty setting reads as Si and is saved as "1" during that read.
        Assert.Equal(IWelveMex.EnumActLey10_2010.Si, otros.ActLey10_2010)
        Assert.Equal("1", general.ReadEntry("Sociedades", "ActLey10_2010"))
        otros.ActLey10_2010 = IWelveMex.EnumActLey10_2010.No
        Assert.Equal(IWelveMex.EnumActLey10_2010.No, otros.ActLey10_2010)
        ' A stored value outside the known ones reads as Personalizado.
        general.WriteEntry("Sociedades", "ActLey10_2010", "9")
        Assert.Equal(IWelveMex.EnumActLey10_2010.Personalizado, otros.ActLey10_2010)
    End Sub

    <Fact>
    Public Sub VerificacionesActiveXYOvc_FechasDeRevisionDeHoy()
        ' The dates are written dd/MM/yyyy and read back in the office's culture.
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            RevisionesDeHoy()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    Private Sub RevisionesDeHoy()
        Dim enlace = Me.Enlace()
        Assert.False(enlace.OVC.RevisadaHoy())
        enlace.OVC.AsignarRevisionHoy()
        Assert.True(enlace.OVC.RevisadaHoy())
        ' The OVC review date is kept in the OVC-Notarnet section of Configuraciongeneral.ini.
        Assert.Equal(enlace.OVC.FechaOvcLorvivex, New ClsIni(Path.Combine(_datos, "Configuraciongeneral.ini")).ReadEntry("OVC-Notarnet", "Fecha"))
        Assert.False(enlace.ActiveX.RegistradosHoy())
        enlace.ActiveX.AsignarRegistroHoy()
        Assert.True(enlace.ActiveX.RegistradosHoy())
        Assert.Equal(enlace.ActiveX.FechaRegistroActiveX, enlace.Verificaciones.FechaRegistroActiveX)
        enlace.Verificaciones.FechaRevisarClavesIndices = "01/01/2026"
        ' The policy document type is stored under the key "Polizas".
        enlace.ImpExp.CorrespondenciaIdNotario("CUV1", IWelveMex.TipoDocImpExp.Poliza) = "N7"
        Dim general As New ClsIni(Path.Combine(_datos, "Configuraciongeneral.ini"))
        Assert.Equal("01/01/2026", general.ReadEntry("Revisar-claves-indices", "Fecha"))
        Assert.Equal("N7", general.ReadEntry("CUV1", "Polizas"))
    End Sub

    <Fact>
    Public Sub Ovc_SinControlDeVersionesNoDescargaYElPaqueteSeInstala()
        Dim enlace = Me.Enlace()
        Dim mensaje As String = ""
        ' The first failure names the missing OVC folder; with the folder present, the
        ' version-control folder is reported next.
        Assert.False(enlace.OVC.DescargarActualizacion(mensaje))
        Assert.Contains("no existe", mensaje)
        Directory.CreateDirectory(enlace.Carpetas.OVC)
        Assert.False(enlace.OVC.DescargarActualizacion(mensaje))
        ' The expected message must match the returned text character for character.
        Assert.Equal("No se ha encontrado la carpeta en la que debe residir el archiv odel control de versiones: " & enlace.CV.DirectorioCv, mensaje)
        Assert.False(enlace.OVC.InstalarActualizar(mensaje))
        Assert.Contains("no existe", mensaje)

        ' With the package in the OVC folder (a script standing for it), it is run silently.
        Dim marca = Path.Combine(_raiz, "instalado.txt")
        ' PathInstalador already names the package file in the OVC folder before any version.ini
        ' exists, so the script is written there.
        File.WriteAllText(enlace.OVC.PathInstalador, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & marca & "'" & vbLf)
        ' The chmod process is disposed once it has finished.
        Using chmod = Process.Start("chmod", "+x '" & enlace.OVC.PathInstalador & "'")
            chmod.WaitForExit()
        End Using
        Assert.True(enlace.OVC.InstalarActualizar(mensaje), mensaje)
        Assert.Equal("/SILENT", File.ReadAllText(marca).Trim())
        ' A version.ini entry that holds the package's folder on the server: the download keeps its name alone.
        File.Copy(enlace.OVC.PathInstalador, Path.Combine(enlace.OVC.CarpetaOVC, "instalar.sh"))
        File.WriteAllText(Path.Combine(enlace.OVC.CarpetaOVC, "version.ini"), "[Principal]" & vbCrLf & "Archivo=paquetes/instalar.sh" & vbCrLf)
        Assert.Equal(Path.Combine(enlace.OVC.CarpetaOVC, "instalar.sh"), enlace.OVC.PathInstalador)
    End Sub
    <Fact>
    Public Sub ActiveX_LasUtilidadesDeInstalarSeEjecutan()
        Dim enlace = Me.Enlace()
        Dim mensaje As String = ""
        ' Without the Instalar folder, registration fails and the message names that folder.
        Assert.False(enlace.ActiveX.RegistrarControlesActiveX(mensaje))
        Assert.Contains(Path.Combine(_servidor, "Instalar"), mensaje)
        Dim utilidades = Path.Combine(_servidor, "Instalar", "UtlLorvivex")
        Directory.CreateDirectory(utilidades)
        ' With the utilities folder present but no ControlesImaging.exe, the message names the
        ' missing program.
        Assert.False(enlace.ActiveX.DesactivarBloqueoImaging(mensaje))
        Assert.Contains("ControlesImaging.exe", mensaje)
        UtilidadesActiveX.EjecutarConGuiones(enlace.ActiveX, utilidades, _raiz)
    End Sub
End Class

''' <summary>
''' The ActiveX utilities of 006 and 027 (the same code in both) run: scripts under utilidades stand
''' for the Windows programs, and each leaves its arguments in a file under marcas.
''' </summary>
Public Module UtilidadesActiveX
    Public Sub EjecutarConGuiones(activeX As Object, utilidades As String, marcas As String)
        Dim mensaje As String = ""
        ' Each program is written as an executable shell script that records "ok" followed by its
        ' first argument in its own file under marcas.
        For Each utilidad In {"RegistrarLibreriasActiveX.exe", "ControlesImaging.exe"}
            File.WriteAllText(Path.Combine(utilidades, utilidad), "#!/bin/sh" & vbLf & "echo ""ok $1"" > '" & Path.Combine(marcas, utilidad & ".txt") & "'" & vbLf)
            Using chmod = Process.Start("chmod", "+x '" & Path.Combine(utilidades, utilidad) & "'")
                chmod.WaitForExit()
            End Using
        Next
        ' The ActiveX object comes in as Object, so these calls are bound at run time and work for
        ' either component.
        Assert.True(activeX.RegistrarControlesActiveX(mensaje), mensaje)
        Assert.True(activeX.DesactivarBloqueoImaging(mensaje), mensaje)
        ' The library registration runs with no argument, while the imaging utility receives
        ' "false".
        Assert.Equal("ok", File.ReadAllText(Path.Combine(marcas, "RegistrarLibreriasActiveX.exe.txt")).Trim())
        Assert.Equal("ok false", File.ReadAllText(Path.Combine(marcas, "ControlesImaging.exe.txt")).Trim())
    End Sub
End Module
