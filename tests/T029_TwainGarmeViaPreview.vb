Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports BitMiracle.LibTiff.Classic
Imports GdPicture9
Imports Lorvivex.Data.ScanSnap.Entities
Imports Microsoft.Win32
Imports TwainGarmeViaPreview

''' <summary>
''' 029 scans through the device stand-ins, its pages the image files that the tests make: TWAIN_SOURCES
''' holds the TWAIN sources "Escaner A" (three pages, 110, 120 and 130 pixels wide), "Escaner B" and
''' "Vacio" (no page); SCANSNAP_DEVICES an IX500 with the same three pages. Under Mono no WPF type loads,
''' so Procesar.DigitalizarMultiTIFF and DigitalizarEnArrayIdGdPicture, whose options method holds the
''' window MainWindow, stop there; the scans they hand on to (ntnTwainIdentidad.EscanearTwain,
''' ScanSnapDigitalizar) run here set up as Procesar sets them with no form.
''' </summary>
<Collection("AppData")>
Public Class T029_TwainGarmeViaPreview
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own folder tree, and the
    ''' constructor and Dispose run around each test.
    ''' </summary>
    Private ReadOnly _carpeta As String = TempFolder.Create()
    ''' <summary>
    ''' The shared scanner name is saved before the constructor overwrites it, so Dispose can put it
    ''' back.
    ''' </summary>
    Private ReadOnly _nombre As String = ConfigEscaner.EscanerNombre

    ''' <summary>
    ''' Under "twain" each subfolder is a source, and its page files are read in order; "Escaner B"
    ''' has one page, "Vacio" is left empty, and "Apagado" is never created.
    ''' </summary>
    Public Sub New()
        Hojas(Path.Combine(_carpeta, "twain", "Escaner A"), 3)
        Hojas(Path.Combine(_carpeta, "twain", "Escaner B"), 1)
        Directory.CreateDirectory(Path.Combine(_carpeta, "twain", "Vacio"))
        Hojas(Path.Combine(_carpeta, "scansnap", "IX500"), 3)
        ' Environment variables belong to the whole process, so they are set here and cleared in
        ' Dispose; the "AppData" collection keeps these tests from running in parallel.
        Environment.SetEnvironmentVariable("TWAIN_SOURCES", Path.Combine(_carpeta, "twain"))
        Environment.SetEnvironmentVariable("SCANSNAP_DEVICES", Path.Combine(_carpeta, "scansnap"))
        ConfigEscaner.EscanerNombre = "Escaner A"
    End Sub

    ''' <summary>
    ''' Every shared value changed by the constructor or a test is restored, including the document
    ''' count raised to 2 by the array test, and then the whole folder is deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("TWAIN_SOURCES", Nothing)
        Environment.SetEnvironmentVariable("SCANSNAP_DEVICES", Nothing)
        ConfigEscaner.EscanerNombre = _nombre
        glEscanerNumeroDocumentosAProcesar = 1
        Directory.Delete(_carpeta, True)
    End Sub

    ''' <summary>Pages 1 to n, 100 + 10 n pixels wide, each with a black square.</summary>
    Friend Shared Sub Hojas(carpeta As String, n As Integer)
        ' For n = 3 this writes hoja1.png to hoja3.png, 110, 120 and 130 pixels wide and 60 high,
        ' each with a black square over pixels 10 to 29 on both axes.
        Directory.CreateDirectory(carpeta)
        For i = 1 To n
            Using hoja As New Bitmap(100 + 10 * i, 60)
                Using g = Graphics.FromImage(hoja)
                    g.Clear(Color.White)
                    g.FillRectangle(Brushes.Black, 10, 10, 20, 20)
                End Using
                hoja.Save(Path.Combine(carpeta, "hoja" & i & ".png"), ImageFormat.Png)
            End Using
        Next
    End Sub

    ''' <summary>The width and bits per sample of each page of a TIFF file.</summary>
    Friend Shared Function Paginas(tif As String) As List(Of Tuple(Of Integer, Integer))
        Dim lista As New List(Of Tuple(Of Integer, Integer))
        ' The first directory is read before ReadDirectory is ever called, and the loop ends when
        ' ReadDirectory finds no further page; (0) takes the first value of each tag.
        Using archivo = Tiff.Open(tif, "r")
            Do
                lista.Add(Tuple.Create(archivo.GetField(TiffTag.IMAGEWIDTH)(0).ToInt(), archivo.GetField(TiffTag.BITSPERSAMPLE)(0).ToInt()))
            Loop While archivo.ReadDirectory()
        End Using
        Return lista
    End Function

    ''' <summary>
    ''' A zero window handle, duplex feeder and black-and-white mode; the black-and-white mode is
    ''' why the tests below expect 1 bit per sample.
    ''' </summary>
    Private Shared Function Twain() As ntnTwainIdentidad
        Return New ntnTwainIdentidad(IntPtr.Zero) With {.ePaperSuply = eEscanerOrigenPapel.ADF_DUPLEX, .ColorImagen = EnumColorImagen.BlancoyNegro}
    End Function

    ''' <summary>
    ''' The document starts with one 110-pixel page, so the scanned pages 110, 120 and 130 must
    ''' follow it, giving four pages.
    ''' </summary>
    <Fact>
    Public Sub DigitalizarAgregarPaginasTifImageID_AnadeLasPaginasEscaneadasEnOrden()
        Dim imaging As New GdPictureImaging
        Hojas(Path.Combine(_carpeta, "documento"), 1)
        Dim documento = imaging.CreateGdPictureImageFromFile(Path.Combine(_carpeta, "documento", "hoja1.png"))

        Dim resultado = New Procesar().DigitalizarAgregarPaginasTifImageID(documento)

        Assert.Equal(EResultado.Correcto, resultado.Codigo)
        ' TiffSelectPage counts pages from 1, hence Range(1, count).
        Assert.Equal({110, 110, 120, 130}, Enumerable.Range(1, imaging.TiffGetPageCount(documento)).Select(
                     Function(p)
                         imaging.TiffSelectPage(documento, p)
                         Return imaging.GetWidth(documento)
                     End Function))
        ' This releases the images held by this GdPictureImaging instance, including documento.
        imaging.ClearGdPicture()
    End Sub

    <Fact>
    Public Sub EscanearTwain_EscribeUnTifMultipaginaBlancoYNegro_EnLaRutaDadaOEnLaCarpetaTemporal()
        Dim ruta = Path.Combine(_carpeta, "escaneo.tif")
        ' False asks for a file rather than an array, so the ids argument is Nothing.
        Assert.Equal(EResultado.Correcto, Twain().EscanearTwain(ruta, False, Nothing).Codigo)
        Dim leidas = Paginas(ruta)
        Assert.Equal({110, 120, 130}, leidas.Select(Function(p) p.Item1))
        ' One bit per sample on every page confirms the black-and-white setting reached the
        ' output.
        Assert.All(leidas, Sub(p) Assert.Equal(1, p.Item2))

        ' With no path, the TIFF goes to a new name in the configuration's TEMP folder, which is emptied first.
        Dim viejo = Configuracion.RutaCarpetaTemporal() & "viejo.tif"
        ' An empty file is planted in the temporary folder, so its absence afterwards shows that
        ' the folder was emptied before the scan.
        File.WriteAllText(viejo, "")
        Dim temporal = ""
        ' temporal goes in empty and comes back holding the path of the file written.
        Assert.Equal(EResultado.Correcto, Twain().EscanearTwain(temporal, False, Nothing).Codigo)
        Assert.StartsWith(RutaArchivoTemporal(), temporal)
        Assert.Equal(3, Paginas(temporal).Count)
        Assert.False(File.Exists(viejo))
    End Sub

    <Fact>
    Public Sub EscanearTwain_EnArray_DaUnaImagenPorPaginaDeCadaDocumento()
        ' With two documents of three pages each, six images are expected, with each document's
        ' pages kept in order.
        glEscanerNumeroDocumentosAProcesar = 2
        Dim ids() As Integer = Nothing
        Assert.Equal(EResultado.Correcto, Twain().EscanearTwain("", True, ids).Codigo)
        ' The call fills ids, and the images live in the shared oGdPictureImaging, so the loop
        ' below must release each one.
        Assert.Equal({110, 120, 130, 110, 120, 130}, ids.Select(Function(id) oGdPictureImaging.GetWidth(id)))
        Assert.True(ids.All(Function(id) oGdPictureImaging.IsBitonal(id)))
        For Each id In ids
            oGdPictureImaging.ReleaseGdPictureImage(id)
        Next
    End Sub

    ''' <summary>
    ''' Three failures: a source with no pages, a source name with no folder, and no TWAIN_SOURCES
    ''' at all, which gives a different code and writes no file.
    ''' </summary>
    <Fact>
    Public Sub EscanearTwain_SinDriverSinEscanerOSinPapel_DaElErrorDeTwain()
        ConfigEscaner.EscanerNombre = "Vacio"
        Dim resultado = Twain().EscanearTwain(Path.Combine(_carpeta, "vacio.tif"), False, Nothing)
        Assert.Equal(EResultado.RC_FAILURE, resultado.Codigo)
        Assert.Equal("TwainFailure", resultado.Texto)

        ConfigEscaner.EscanerNombre = "Apagado"
        resultado = Twain().EscanearTwain(Path.Combine(_carpeta, "apagado.tif"), False, Nothing)
        Assert.Equal(EResultado.RC_FAILURE, resultado.Codigo)
        Assert.Equal("Escáner apagado o desconectado. Falló la comunicación con el escáner", resultado.Texto)

        ' Clearing the variable here does not reach later tests, because each test's constructor
        ' sets it again.
        Environment.SetEnvironmentVariable("TWAIN_SOURCES", Nothing)
        ConfigEscaner.EscanerNombre = "Escaner A"
        Assert.Equal(EResultado.RC_NOT_DS_FJTWAIN, Twain().EscanearTwain(Path.Combine(_carpeta, "sin.tif"), False, Nothing).Codigo)
        Assert.False(File.Exists(Path.Combine(_carpeta, "sin.tif")))
    End Sub

    <Fact>
    Public Sub DigitalizarScanSnap_EscribeElTifYDevuelveSuRuta()
        ' This name takes the ScanSnap route, and its three pages come from the IX500 folder under
        ' SCANSNAP_DEVICES.
        ConfigEscaner.EscanerNombre = "ScanSnap_IX500"
        Dim ruta = Path.Combine(_carpeta, "Escaneo.tif")
        Dim resultado = New ScanSnapDigitalizar().DigitalizarScanSnap(ruta, New ScanConfigurationModel With {.ColorImagen = EnumColorImagen.BlancoyNegro, .EpaperSuply = eEscanerOrigenPapel.ADF_DUPLEX})

        Assert.Equal(EResultado.Correcto, resultado.Codigo)
        ' The iX500 profile writes the name in lower case; the caller's path is replaced by the file written.
        Assert.Equal(Path.Combine(_carpeta, "escaneo.tif"), ruta)
        Dim leidas = Paginas(ruta)
        Assert.Equal({110, 120, 130}, leidas.Select(Function(p) p.Item1))
        Assert.All(leidas, Sub(p) Assert.Equal(1, p.Item2))
    End Sub

    <Fact>
    Public Sub RegistrarAplicacionLlamante_RegistraElProgramaConSuPerfilScanSnap()
        Dim programa = Process.GetCurrentProcess().ProcessName
        ' The test expects the key under Wow6432Node on a 64-bit OS; deleting it first means the
        ' assertion can only see a value written by this call.
        Dim clave = If(Environment.Is64BitOperatingSystem, "SOFTWARE\Wow6432Node\PFU\ScanSnap Extension\", "SOFTWARE\PFU\ScanSnap Extension\") & programa
        Registry.LocalMachine.DeleteSubKeyTree(clave, False)
        Try
            Call New ScanSnapDigitalizar().RegistrarAplicacionLlamante()
            Using registro = Registry.LocalMachine.OpenSubKey(clave)
                Dim perfil = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Lorvivex", "GarmeVia", programa & ".ScanSnapProfile.ini")
                ' Backslashes are turned into the platform separator, because the stored path may
                ' use backslashes while Path.Combine under Mono uses '/'.
                Assert.Equal(perfil, CStr(registro.GetValue("ProfileIni")).Replace("\"c, Path.DirectorySeparatorChar))
            End Using
        Finally
            Registry.LocalMachine.DeleteSubKeyTree(clave, False)
        End Try
    End Sub

    <Fact>
    Public Sub Config_ListaYSeleccionaEscaneres()
        Dim config As New Config()
        ' The TWAIN sources come first and then the ScanSnap device as "ScanSnap_IX500"; "Apagado"
        ' is absent because it has no folder.
        Assert.Equal({"Escaner A", "Escaner B", "Vacio", "ScanSnap_IX500"}, config.ObtenerListaEscaneres())

        ' Setting 1 first makes the later 0 prove that selecting "Escaner B" resets the flatbed
        ' flag.
        config.EscanerConCamaPlana = 1
        Assert.Equal(EResultado.Correcto, config.EscanerSeleccionarPorNombre("Escaner B").Codigo)
        Assert.Equal("Escaner B", config.EscanerNombre)
        Assert.Equal(0, config.EscanerConCamaPlana)

        ' A ScanSnap is stored without opening a TWAIN source; an unsupported model is refused.
        Assert.Equal(EResultado.Correcto, config.EscanerSeleccionarPorNombre("ScanSnap_IX500").Codigo)
        Assert.Equal("ScanSnap_IX500", config.EscanerNombre)
        ' A refused name returns General and leaves the stored name as it was, which the next line
        ' checks.
        Assert.Equal(EResultado.General, config.EscanerSeleccionarPorNombre("RICOH Aficio TYPE2018").Codigo)
        Assert.Equal("ScanSnap_IX500", config.EscanerNombre)
        Assert.Equal(EResultado.General, config.EscanerSeleccionarPorNombre("Apagado").Codigo)

        ' The selection dialog of the stand-in picks the first source.
        Assert.Equal(EResultado.Correcto, config.EscanerSeleccionar().Codigo)
        Assert.Equal("Escaner A", config.EscanerNombre)
        ' The stand-in source has no driver window.
        Assert.Equal(EResultado.RC_FAILURE, config.EscanerAbrirConfigurador().Codigo)
    End Sub

    <Fact>
    Public Sub Intercalador_AlternaAnversosYReversos()
        Dim intercalador As New ntnTwain_IntercaladorAnversosReversos
        ' The first half holds the fronts and the second half the backs, so 6 images alternate as
        ' 1,4,2,5,3,6; with 5, the first four alternate as 1,3,2,4 and 5 is appended, and with 3,
        ' the order stays unchanged.
        Assert.Equal({1, 4, 2, 5, 3, 6}, intercalador.IntercalarArrayImagenes({1, 2, 3, 4, 5, 6}))
        Assert.Equal({1, 3, 2, 4, 5}, intercalador.IntercalarArrayImagenes({1, 2, 3, 4, 5}))
        Assert.Equal({1, 2, 3}, intercalador.IntercalarArrayImagenes({1, 2, 3}))
    End Sub

    <Fact>
    Public Sub ScanSnapSV600_Intercalador_NumeraAnversosYReversosAlternos()
        ' Each file holds its own name as text, so its content shows where it landed after the
        ' renaming.
        Dim caras = {"a1", "a2", "r1", "r2"}.Select(
            Function(c)
                Dim archivo = Path.Combine(_carpeta, c & ".jpg")
                File.WriteAllText(archivo, c)
                Return archivo
            End Function).ToList()
        Dim destino = Path.Combine(_carpeta, "sinprocesar")
        Directory.CreateDirectory(destino)

        Assert.Equal(EResultado.Correcto, New ScanSnapSV600_Intercalador().MoverListaArchivos(caras, destino & Path.DirectorySeparatorChar).Codigo)

        Dim movidos = Directory.GetFiles(destino).OrderBy(Function(f) f).ToList()
        ' Files are renamed to three-digit numbers, and the fronts (a) alternate with the backs
        ' (r), taken from the two halves of the list.
        Assert.Equal({"001.jpg", "002.jpg", "003.jpg", "004.jpg"}, movidos.Select(Function(f) f.Substring(f.Length - 7)))
        Assert.Equal({"a1", "r1", "a2", "r2"}, movidos.Select(Function(f) File.ReadAllText(f)))
        Assert.Equal(EResultado.ErrorRutas, New ScanSnapSV600_Intercalador().MoverListaArchivos(caras, "").Codigo)
    End Sub

    <Fact>
    Public Sub Rotar180Grados_GuardaLaImagenGirada()
        ' The page is written to the folder root, so its path is hoja1.png directly under
        ' _carpeta.
        Hojas(_carpeta, 1)
        Dim tif = Path.Combine(_carpeta, "cara.tif")
        Dim id = oGdPictureImaging.CreateGdPictureImageFromFile(Path.Combine(_carpeta, "hoja1.png"))
        ' The image id is set through the field after construction, and the rotated image is saved
        ' to tif.
        Dim rotar As New obmezaRotarImagen(tif) With {._ImageId = id}

        Assert.Equal(EResultado.Correcto, rotar.Rotar180Grados().Codigo)

        oGdPictureImaging.ReleaseGdPictureImage(rotar._ImageId)
        ' Reading the bytes into memory keeps Bitmap from holding the file open, so Dispose can
        ' still delete the folder.
        Using s As New MemoryStream(File.ReadAllBytes(tif)), girada As New Bitmap(s)
            ' The black square of the page's top left corner is now at its bottom right.
            Assert.Equal(Color.White.ToArgb(), girada.GetPixel(15, 15).ToArgb())
            ' On the 110 by 60 page the square spans x 10 to 29 and y 10 to 29; rotated 180
            ' degrees it spans x 80 to 99 and y 30 to 49, so pixel (95, 45) is black.
            Assert.Equal(Color.Black.ToArgb(), girada.GetPixel(girada.Width - 15, girada.Height - 15).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub Resultado_DaElMensajeDeSuCodigoEnElIdiomaConfigurado()
        ' With no Texto set, the text is looked up from Codigo in the current language; an
        ' explicit Texto comes back unchanged in both languages.
        Dim cancelado As New Resultado With {.Codigo = EResultado.RC_CANCEL}
        Dim propio As New Resultado With {.Codigo = EResultado.General, .Texto = "Sin papel"}
        Assert.Equal("Operación cancelada", cancelado.Texto)
        Assert.Equal("Sin papel", propio.Texto)
        Configuracion.SetLocalizacionEnIngles()
        Try
            Assert.Equal("Operation cancelled", cancelado.Texto)
            Assert.Equal("Sin papel", propio.Texto)
        Finally
            ' Spanish is restored even if an assertion fails, because other tests, such as the
            ' scanner-off message check, expect Spanish text.
            Configuracion.SetLocalizacionEnCastellano()
        End Try
    End Sub
End Class
