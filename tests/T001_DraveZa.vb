Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Threading
Imports DraveZa
Imports DraveZa.ViewModels
Imports DraveZa.Views
Imports Microsoft.Win32
Imports PdfSharp.Pdf
Imports PixelLab.Wpf.Transitions
Imports WPFLocalizeExtension.Engine

' The reader 001 where it touches no WPF type: its command line, folder and file loading (in the
' background as the view model runs it), paging, two-way transitions, the file list's filter and the
' GarmeVia calls (NtnGarmeVia.* by ProgId, options under HKCU\Software\Lorvivex\GarmeVia).
<Collection("AppData")>
Public Class T001_DraveZa
    Implements IDisposable

    ''' <summary>
    ''' A fresh folder for each test, since xUnit builds a new instance of the class per test; the
    ''' folder tests below count every file in it, so files left by another test would change their
    ''' numbers.
    ''' </summary>
    Private ReadOnly _carpeta As String = TempFolder.Create()
    ''' <summary>
    ''' LocalizeDictionary.Instance is shared by the whole process, so the culture in force before
    ''' the test is kept here and put back in Dispose; otherwise the en-GB set by the paging test
    ''' would leak into later tests.
    ''' </summary>
    Private ReadOnly _cultura As Globalization.CultureInfo = LocalizeDictionary.Instance.Culture

    Public Sub Dispose() Implements IDisposable.Dispose
        LocalizeDictionary.Instance.Culture = _cultura
        ' Removes the GarmeVia options that the GarmeVia tests save through the code under test;
        ' False keeps this from throwing in the tests that never created the key.
        Registry.CurrentUser.DeleteSubKeyTree("Software\Lorvivex\GarmeVia", False)
    End Sub

    ''' <summary>
    ''' Writes the text "documento", not a real document of the name's extension, so such a file
    ''' loads as unknown (.docx, .odt) or fails to load (.tif).
    ''' </summary>
    Private Function Crear(nombre As String) As String
        Dim ruta = Path.Combine(_carpeta, nombre)
        File.WriteAllText(ruta, "documento")
        Return ruta
    End Function

    ''' <summary>
    ''' A real 20 by 10 PNG, so the loader can decode it as an image rather than treat it as an
    ''' unknown document.
    ''' </summary>
    Private Function CrearPng(nombre As String) As String
        Dim ruta = Path.Combine(_carpeta, nombre)
        Using bmp As New Bitmap(20, 10)
            bmp.Save(ruta, Imaging.ImageFormat.Png)
        End Using
        Return ruta
    End Function

    ''' <summary>
    ''' Always writes escritura.tif, so a second call in one test would overwrite the first file.
    ''' </summary>
    Private Function CrearTif(paginas As Integer) As String
        Dim ruta = Path.Combine(_carpeta, "escritura.tif")
        T003_DigiEndorser.EscribirTif(ruta, paginas)
        Return ruta
    End Function

    ''' <summary>
    ''' The loaders give rendered pages as byte arrays; this checks the letters P, N, G that follow
    ''' the first byte of the PNG signature. Anything that is not a Byte(), Nothing included, gives
    ''' False.
    ''' </summary>
    Private Shared Function EsPng(imagen As Object) As Boolean
        Dim datos = TryCast(imagen, Byte())
        Return datos IsNot Nothing AndAlso datos.Length > 8 AndAlso datos(1) = AscW("P"c) AndAlso datos(2) = AscW("N"c) AndAlso datos(3) = AscW("G"c)
    End Function

    <Fact>
    Public Sub LineaDeComandos_SeparaCarpetasYArchivosYDejaLoDemas()
        Dim archivo = Crear("123(Ana).pdf")
        Dim linea As New CommandsLineHelper
        ' The folder and the existing file are sorted into their lists; the switch "/I" and the
        ' path of a file that does not exist must appear in neither.
        linea.ProcessCommandLine({_carpeta, archivo, "/I", Path.Combine(_carpeta, "no.pdf")})
        Assert.Equal({_carpeta}, linea.DirectoryCommandLines)
        Assert.Equal({archivo}, linea.FilesCommandLines)
        Assert.Equal(archivo, linea.InfoFilesCommandLines.Single.FullName)
    End Sub

    <Fact>
    Public Sub CargarCarpeta_EntradaConLaListaYUnElementoPorDocumento()
        Dim imagen = CrearPng("a.png")
        Dim word = Crear("b.docx")
        Dim carpeta As New MainViewLoadFolderHelper With {.DirectoryLoaded = _carpeta}
        ' Two files of different kinds: the PNG must become an image item whose Imagen is its
        ' path, the .docx an unknown document.
        Assert.True(carpeta.LoadFolder())

        Dim entrada = Assert.IsType(Of UI)(carpeta.FileList_data(0))
        Assert.Equal("Carpeta" & vbCrLf & "Cargada", entrada.TextInfo)
        Assert.Equal(_carpeta, entrada.DirectorioName)
        Assert.Equal({"a.png", "b.docx"}, entrada.ListaFicherosDocumentos.Select(Function(f) f.FileInfoDoc.Name).OrderBy(Function(n) n))
        ' Only the first item's position is asserted; the documents are sorted by path so the test
        ' does not depend on the order in which the folder is read.
        Dim documentos = carpeta.FileList_data.Skip(1).Cast(Of FilesFolderListViewItem).OrderBy(Function(d) d.Uri).ToList
        Assert.Equal({imagen, word}, documentos.Select(Function(d) d.Uri))
        Assert.IsNotType(Of DocumentsUnkNow)(documentos(0))
        Assert.Equal(imagen, documentos(0).Imagen)
        Assert.IsType(Of DocumentsUnkNow)(documentos(1))
        Assert.Equal(2, carpeta.ListOfInfoFile.Count)
    End Sub

    <Fact>
    Public Sub CargarCarpetasDeLaLineaDeComandos_UnaEntradaPorCarpeta()
        Dim otra = TempFolder.Create()
        CrearPng("a.png")
        Dim carpeta As New MainViewLoadFolderHelper
        ' Expected count: the first folder gives its entry plus one for a.png, and the empty
        ' second folder gives only its entry, so 2 + 1 = 3; DirectoryLoaded is left at the last
        ' folder loaded.
        carpeta.LoadFolderSOnLoaded({_carpeta, otra})
        Assert.Equal({_carpeta, otra}, carpeta.FileList_data.OfType(Of UI).Select(Function(u) u.DirectorioName))
        Assert.Equal(3, carpeta.FileList_data.Count)
        Assert.Equal(otra, carpeta.DirectoryLoaded)
    End Sub

    <Fact>
    Public Sub CargarCarpetaEnSegundoPlano_InformaDelProgresoHastaElFinal()
        CrearPng("a.png") : CrearPng("b.png")
        Dim progreso As New List(Of Integer)
        Dim carpeta As New MainViewLoadFolderHelper With {.DirectoryLoaded = _carpeta}
        Using fin As New ManualResetEventSlim, trabajador As New BackgroundWorker With {.WorkerReportsProgress = True}
            ' The result of LoadFolder travels to RunWorkerCompleted through e.Result; the handler
            ' there only signals the end.
            AddHandler trabajador.DoWork, Sub(s, e) e.Result = carpeta.LoadFolder()
            AddHandler trabajador.ProgressChanged, Sub(s, e)
                                                       SyncLock progreso
                                                           progreso.Add(e.ProgressPercentage)
                                                       End SyncLock
                                                   End Sub
            AddHandler trabajador.RunWorkerCompleted, Sub(s, e) fin.Set()
            ' The helper reports its progress through this worker, so it must be assigned before
            ' RunWorkerAsync starts the load.
            carpeta.sBackWorker = trabajador
            trabajador.RunWorkerAsync()
            ' Bounds a hung load to 30 s instead of blocking the run.
            Assert.True(fin.Wait(30000))
        End Using
        ' Without a synchronization context the progress reports may still be on their way.
        SpinWait.SpinUntil(Function() progreso.Count >= 2, 5000)
        ' With two files each report gives the share done: 1 of 2 gives 50, 2 of 2 gives 100. The
        ' reports are sorted because, raised on pool threads, they may arrive out of order; if
        ' SpinUntil timed out, the assertion fails on the shorter list.
        SyncLock progreso
            Assert.Equal({50, 100}, progreso.OrderBy(Function(p) p))
        End SyncLock
    End Sub

    <Fact>
    Public Sub CargarArchivo_TiffPaginaAPagina()
        ' Three pages: the file entry first, then one item per page, all with the same Uri and
        ' each with its own PNG image.
        Dim ruta = CrearTif(3)
        Dim archivo As New MainViewLoadFileHelper(ruta)
        Assert.True(archivo.LoadFile())
        Assert.Equal(_carpeta, archivo.DirectoryFile)
        Assert.Equal("Archivo" & vbCrLf & "Cargado", Assert.IsType(Of UI)(archivo.FileList_data(0)).TextInfo)
        Dim paginas = archivo.FileList_data.Skip(1).Cast(Of FilesFolderListViewItem).ToList
        Assert.Equal(3, paginas.Count)
        Assert.All(paginas, Sub(p)
                                Assert.Equal(ruta, p.Uri)
                                Assert.True(EsPng(p.Imagen))
                            End Sub)
    End Sub

    <Fact>
    Public Sub CargarArchivo_PdfPaginaAPaginaSinLaEntradaCuandoSeCargaConLista()
        Dim ruta = Path.Combine(_carpeta, "acta.pdf")
        Using doc As New PdfDocument()
            doc.AddPage() : doc.AddPage()
            doc.Save(ruta)
        End Using
        ' With AddUiList False no entry item is added, so the two blank pages of the PDF are the
        ' whole list.
        Dim archivo As New MainViewLoadFileHelper(ruta) With {.AddUiList = False}
        Assert.True(archivo.LoadFile())
        Assert.Equal(2, archivo.FileList_data.Count)
        Assert.All(archivo.FileList_data, Sub(p) Assert.True(EsPng(DirectCast(p, FilesFolderListViewItem).Imagen)))
    End Sub

    <Fact>
    Public Sub CargarArchivo_DesconocidoEsUnDocumentoQueAbreSuPrograma()
        Dim archivo As New MainViewLoadFileHelper(Crear("nota.odt")) With {.AddUiList = False}
        Assert.True(archivo.LoadFile())
        Assert.Null(Assert.IsType(Of DocumentsUnkNow)(archivo.FileList_data.Single).Imagen)
        ' A .tif whose content is only text must make LoadFile return False, rather than load as
        ' an unknown document the way the .odt does.
        Assert.False(New MainViewLoadFileHelper(Crear("roto.tif")).LoadFile())
    End Sub

    <Fact>
    Public Sub VisorPagina_AvanzaYRetrocedeDandoLaVuelta()
        ' Title is read through the localization culture, so it is set to en-GB to get the English
        ' text.
        LocalizeDictionary.Instance.Culture = New Globalization.CultureInfo("en-GB")
        Dim visor As New MainViewModel
        Assert.Equal("Document viewer", visor.Title)
        Assert.Same(visor, glMainViewModel)
        visor.dataItemsSource = New List(Of Object) From {"a", "b", "c"}
        ' Paging wraps around a list of 3: Next from index 2 gives 0, Back from 0 gives 2, First
        ' gives 0.
        visor.DataSelectedIndex = 2
        visor.MoveNextListObject()
        Assert.Equal(0, visor.DataSelectedIndex)
        visor.MoveBackListObject()
        Assert.Equal(2, visor.DataSelectedIndex)
        visor.MoveFisrtListObject()
        Assert.Equal(0, visor.DataSelectedIndex)
    End Sub

    <Fact>
    Public Sub TransicionDeDosSentidos_HaciaDelanteOHaciaAtras()
        Dim lista As New List(Of Object) From {"a", "b", "c"}
        Dim adelante As New TranslateTransition, atras As New TranslateTransition
        Dim selector As New MainViewTranstionsHelper(adelante, atras, lista)
        ' The direction comes from the items' positions in lista: a (0) to c (2) is forward, c (2)
        ' to b (1) is backward; Assert.Same checks that the very instances passed in are returned.
        Assert.Same(adelante, selector.SelectTransition("a", "c"))
        Assert.Same(atras, selector.SelectTransition("c", "b"))
    End Sub

    <Fact>
    Public Sub ListaDeArchivos_FiltraPorNombreSinDistinguirMayusculas()
        Dim filtro As New DocumentosPorNOmbre("rep")
        ' "rep" matches "Report.PDF" whatever the case, "acta.pdf" does not, and Nothing is
        ' refused rather than throwing.
        Assert.True(filtro.FilterItem(New FilesFolderListViewItem(New FileInfo(Crear("Report.PDF")))))
        Assert.False(filtro.FilterItem(New FilesFolderListViewItem(New FileInfo(Crear("acta.pdf")))))
        Assert.False(filtro.FilterItem(Nothing))
    End Sub

    <Fact>
    Public Sub ListaDeArchivos_SuBotonOcultaYMuestraLosArchivos()
        Dim entrada As New UI("Carpeta" & vbCrLf & "Cargada", _carpeta, {New FileInfo(Crear("a.pdf"))}.ToList)
        Dim avisos As New List(Of String)
        AddHandler entrada.PropertyChanged, Sub(s, e) avisos.Add(e.PropertyName)
        Dim boton = entrada.LayoutToolBars("ArchivosDirectorio").LayoutToolBar
        ' The first run hides the list (IsChecked False, list Nothing) and the second shows it
        ' again; each toggle must raise exactly one PropertyChanged, for ListaFicherosDocumentos,
        ' as the final assertion checks.
        For Each mostrado In {False, True}
            boton.IsChecked = True ' the radio button checks itself before it runs the command
            entrada.LayoutCommand.Command.Execute(boton)
            Assert.Equal(mostrado, boton.IsChecked)
            Assert.Equal(mostrado, entrada.ListaFicherosDocumentos IsNot Nothing)
        Next
        Assert.Equal({"ListaFicherosDocumentos", "ListaFicherosDocumentos"}, avisos)
    End Sub

    <Fact>
    Public Sub GarmeVia_CarpetasYArchivadoDeDocumentos()
        Dim imagenes = Path.Combine(_carpeta, "expedientes")
        Dim sinProcesar = Directory.CreateDirectory(Path.Combine(_carpeta, "sinprocesar")).FullName
        ' The "expedientes" folder is not created here; the first copy has to create it and its
        ' subfolder.
        ntnGarmeViaV3.GuardarRutaExpedientesDigigGen(imagenes)
        ntnGarmeViaV3.GuardarRutaSinProcesar(sinProcesar)
        Assert.Equal(imagenes, ntnGarmeViaV3.RutaExpedietnesGarmeVia())
        Assert.Equal(sinProcesar, ntnGarmeViaV3.RutaSinProcesarGarmeVia())

        Dim documento = Crear("123(Ana).pdf")
        ' The id before the parentheses of "123(Ana).pdf" chooses the subfolder 123; sending the
        ' same document again, when the copy already exists, must return False.
        Assert.True(ntnGarmeViaV3.EnviarCopiaAGarmevia(documento))
        Assert.True(File.Exists(Path.Combine(imagenes, "123", "123(Ana).pdf")))
        Assert.False(ntnGarmeViaV3.EnviarCopiaAGarmevia(documento))

        File.WriteAllText(Path.Combine(sinProcesar, "escaneo.tif"), "tif")
        ' Every file waiting in sinProcesar is moved under the given id 456, leaving sinProcesar
        ' empty.
        ntnGarmeViaV3.ProcesarCopiaGarmeVia("456")
        Assert.True(File.Exists(Path.Combine(imagenes, "456", "escaneo.tif")))
        Assert.Empty(Directory.GetFiles(sinProcesar))
    End Sub

    <Fact>
    Public Sub GarmeVia_DesglosaIdYNombreDelArchivo()
        Dim id = "", nombre = ""
        ' id and nombre are ByRef outputs reused for both calls, so the second call must also
        ' clear nombre: a path ending in 789 with no parentheses gives id 789 and an empty name.
        ntnGarmeViaV3.DesglosarIdExpedientenombre("123(Ana)", id, nombre)
        Assert.Equal({"123", "Ana"}, {id, nombre})
        ntnGarmeViaV3.ObtenerIdExpNombyval(Path.Combine(_carpeta, "789"), id, nombre)
        Assert.Equal({"789", ""}, {id, nombre})
    End Sub

End Class
