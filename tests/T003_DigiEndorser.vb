Imports BitMiracle.LibTiff.Classic
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports DigiEndorser
Imports GdPicture9
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.Content
Imports PdfSharp.Pdf.Content.Objects
Imports PdfSharp.Pdf.IO

' %APPDATA% (Mono: XDG_CONFIG_HOME) is pointed at a fresh folder, where ntnDigiEndorser.ini and the
' scanner driver's INI are written.
<Collection("AppData")>
Public Class T003_DigiEndorser
    Implements IDisposable

    ''' <summary>
    ''' A fresh temporary folder for each test, since xUnit builds a new instance of the class per
    ''' test; it holds the redirected appdata tree and every PDF and TIFF the test writes.
    ''' </summary>
    Private ReadOnly _carpeta As String = TempFolder.Create()
    ''' <summary>
    ''' The value XDG_CONFIG_HOME had before the test, kept so that Dispose can put it back for the
    ''' other tests of the AppData collection.
    ''' </summary>
    Private ReadOnly _xdg As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
    ''' <summary>
    ''' VB runs field initializers before the constructor body, so this endorser exists before
    ''' XDG_CONFIG_HOME is redirected; the INI it uses is written later by Configurar.
    ''' </summary>
    Private ReadOnly _endorser As New NtnUseDigiEndorser()

    Public Sub New()
        ' The endorser and the scanner dialog look for their INI files under this folder. The
        ' AppData collection keeps tests that change this process-wide variable from running in
        ' parallel.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(_carpeta, "appdata"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Restoring the variable matters because it is shared by the whole process and the next
        ' test of the collection reads it.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _xdg)
    End Sub

    Private ReadOnly Property IniFoliador As String
        Get
            ' The endorser INI sits under the redirected config folder at Lorvivex/DigiEndorser,
            ' so each test starts from its own copy.
            Return Path.Combine(_carpeta, "appdata", "Lorvivex", "DigiEndorser", "ntnDigiEndorser.ini")
        End Get
    End Property

    ''' <summary>
    ''' Writes the whole endorser INI for one test, with LF line endings and the key names spelt
    ''' exactly as written here. Posicion picks the corner, dx and dy are the offsets, Incremento is
    ''' passed through unchanged, and Texto carries the %...% placeholders the endorser fills in.
    ''' </summary>
    Private Sub Configurar(texto As String, posicion As Integer, incremento As Integer, Optional dx As Integer = 10, Optional dy As Integer = 20)
        Dim imaging As New GdPictureImaging()
        ' GdPicture numbers its fonts from 1, so the range runs from 1 to FontGetCount. If DejaVu
        ' Sans is not installed, First throws and the test fails here instead of stamping with
        ' another font.
        Dim fuente = Enumerable.Range(1, imaging.FontGetCount()).First(Function(i) imaging.FontGetName(i) = "DejaVu Sans")
        Directory.CreateDirectory(Path.GetDirectoryName(IniFoliador))
        File.WriteAllText(IniFoliador, $"[Fuente]{vbLf}Fuente={fuente}{vbLf}TamFuente=2{vbLf}FuenteNegrita=0{vbLf}[Foliador]{vbLf}Posicion={posicion}{vbLf}" &
                             $"DespalzamientoHorizontal={dx}{vbLf}DespalzamientoVertical={dy}{vbLf}Incremento={incremento}{vbLf}Texto={texto}{vbLf}")
    End Sub

    ''' <summary>
    ''' Builds one page for each entry and sets that entry as its /Rotate. For example, {0, 0, 0}
    ''' gives three upright pages and {90} gives one page turned a quarter turn. The file is always
    ''' doc.pdf, so each call overwrites the last one.
    ''' </summary>
    Private Function CrearPdf(rotaciones As Integer()) As String
        Dim ruta = Path.Combine(_carpeta, "doc.pdf")
        Using doc As New PdfDocument()
            For Each r In rotaciones
                doc.AddPage().Rotate = r
            Next
            doc.Save(ruta)
        End Using
        Return ruta
    End Function

    ''' <summary>Each text drawn on the page: its string, where it starts (points from the bottom-left) and its angle.</summary>
    Private Shared Function Textos(pagina As PdfPage) As List(Of Tuple(Of String, Double, Double, Double))
        ' Collects, for each Tj, its string, its x and y in default user space, and its angle in
        ' degrees.
        Dim lista As New List(Of Tuple(Of String, Double, Double, Double))
        Dim pila As New Stack(Of Double())
        ' Both matrices start as the identity [a b c d e f] = [1 0 0 1 0 0]. Sharing one array is
        ' harmless because every update assigns a new array and never writes into an old one.
        Dim ctm = {1.0, 0, 0, 1, 0, 0}, tm = ctm
        For Each o In ContentReader.ReadContent(pagina).OfType(Of COperator)()
            Dim numeros As New List(Of Double)
            For Each x In o.Operands
                ' Operands that are not numbers, such as the font name of Tf or the string of Tj,
                ' count as 0. This keeps one entry in n for each operand.
                numeros.Add(If(TypeOf x Is CInteger, DirectCast(x, CInteger).Value, If(TypeOf x Is CReal, DirectCast(x, CReal).Value, 0.0)))
            Next
            Dim n = numeros.ToArray()
            Select Case o.OpCode.Name
                ' Pushing the reference is enough because ctm is only ever replaced, never changed
                ' in place, so Q restores exactly the matrix that was current at q.
                Case "q" : pila.Push(ctm)
                Case "Q" : ctm = pila.Pop()
                Case "cm" : ctm = Por(n, ctm)
                Case "BT" : tm = {1.0, 0, 0, 1, 0, 0}
                Case "Tm" : tm = n
                ' Td moves the text origin by (tx, ty) in text space: the new tm is translate(tx,
                ' ty) times the old tm. For example, from the identity, "10 20 Td" gives e = 10
                ' and f = 20.
                Case "Td" : tm = Por({1.0, 0, 0, 1, n(0), n(1)}, tm)
                Case "Tj"
                    ' tm times ctm maps text space to user space, so m(4) and m(5) are where the
                    ' string starts. The angle is atan2(b, a) in degrees, shifted into 0 to 360.
                    ' For example, [0 -1 1 0 ..] gives atan2(-1, 0) = -90, and (-90 + 360) Mod 360
                    ' = 270.
                    Dim m = Por(tm, ctm)
                    lista.Add(Tuple.Create(DirectCast(o.Operands(0), CString).Value, m(4), m(5), (Math.Atan2(m(1), m(0)) * 180 / Math.PI + 360) Mod 360))
            End Select
        Next
        Return lista
    End Function

    ''' <summary>
    ''' Multiplies two affine matrices stored as [a b c d e f] in the row-vector order PDF uses, so
    ''' the result applies a first and then b. For example, translate(10, 20) times scale 2 gives [2
    ''' 0 0 2 20 40].
    ''' </summary>
    Private Shared Function Por(a As Double(), b As Double()) As Double()
        Return {a(0) * b(0) + a(1) * b(2), a(0) * b(1) + a(1) * b(3), a(2) * b(0) + a(3) * b(2), a(2) * b(1) + a(3) * b(3),
                a(4) * b(0) + a(5) * b(2) + b(4), a(4) * b(1) + a(5) * b(3) + b(5)}
    End Function

    <Fact>
    Public Sub FoliarPdfDesdeArchivo_EstampaElTextoEnCadaPagina()
        ' Top-left corner with Incremento 1. Page 2 of 3 is expected to read "EXP-7 Escritura
        ' Folio 2 de 3".
        Configurar("%IdExp% %NomDoc% Folio %NumPag% de %TotalPag%", 0, 1)
        Dim ruta = CrearPdf({0, 0, 0})
        Dim mensaje As String = ""

        ' The case-file id and document name passed here fill %IdExp% and %NomDoc%. mensaje is the
        ' assert's message, so a refusal shows its reason.
        Assert.True(_endorser.FoliarDocumentoPDF_DesdeArchivo(ruta, "EXP-7", "Escritura", mensaje), mensaje)

        Using doc = PdfReader.Open(ruta, PdfDocumentOpenMode.Import)
            For i = 0 To 2
                ' Single also checks that exactly one string was drawn on each page.
                Assert.Equal($"EXP-7 Escritura Folio {i + 1} de 3", Textos(doc.Pages(i)).Single().Item1)
            Next
        End Using
    End Sub

    ' Posicion (0 top-left, 1 top-right, 2 bottom-left, 3 bottom-right, as the page is shown) and the
    ' page's /Rotate give the corner of the stored page and the text's angle.
    <Theory>
    <InlineData(0, 0, "TL", 0)>
    <InlineData(3, 0, "BR", 0)>
    <InlineData(0, 90, "BL", 90)>
    <InlineData(1, 180, "BL", 180)>
    <InlineData(2, 270, "TL", 270)>
    Public Sub ProcesarPdfDesdeId_EsquinaYGiroSegunPosicionYRotacion(posicion As Integer, rotacion As Integer, esquina As String, angulo As Integer)
        ' Trace of one case: Posicion 1 (top-right as shown) on a page with /Rotate 180 must land
        ' at the bottom-left of the stored page, with the text turned 180 degrees so it reads
        ' upright on screen.
        Configurar("%NumPag%/%TotalPag%", posicion, 1)
        Dim ruta = CrearPdf({rotacion})
        Dim pdf As New GdPicturePDF()
        pdf.LoadFromFile(ruta, True)
        Dim mensaje As String = ""

        Assert.True(_endorser.ProcesarDocumentoPDF_DesdeID(pdf, "", "", mensaje), mensaje)
        ' The stamped document is written back onto the same file and closed before PdfSharp opens
        ' it again.
        pdf.SaveToFileInc(ruta)
        pdf.CloseDocument()

        Using doc = PdfReader.Open(ruta, PdfDocumentOpenMode.Import)
            Dim t = Textos(doc.Pages(0)).Single()
            Dim ancho = doc.Pages(0).MediaBox.Width, alto = doc.Pages(0).MediaBox.Height
            Assert.Equal("1/1", t.Item1)
            ' Textos gives coordinates of the unrotated stored page. A start above half the
            ' MediaBox height therefore means a top corner, and a start right of half the width
            ' means a right corner.
            Assert.Equal(esquina(0) = "T"c, t.Item3 > alto / 2)
            Assert.Equal(esquina(1) = "R"c, t.Item2 > ancho / 2)
            ' The start must lie within 80 points of the nearest vertical and horizontal edges, so
            ' the text is near the corner and not merely on the correct half. The default offsets
            ' are 10 and 20.
            Assert.True(Math.Min(t.Item2, ancho - t.Item2) < 80 AndAlso Math.Min(t.Item3, alto - t.Item3) < 80, $"{t.Item2}, {t.Item3}")
            Assert.Equal(angulo, Math.Round(t.Item4))
        End Using
    End Sub

    ''' <summary>A TIFF of white bitonal pages, 850 x 1100 at 100 dpi, loaded as DigiPreview loads it.</summary>
    Private Function CargarTif(paginas As Integer) As Integer
        Dim ruta = Path.Combine(_carpeta, "doc.tif")
        EscribirTif(ruta, paginas)
        ' Returns the GdPicture image id of the whole multi-page TIFF. Negros releases this id.
        Return New GdPictureImaging().TiffCreateMultiPageFromFile(ruta)
    End Function

    ''' <summary>Writes a TIFF of white bitonal pages, 850 x 1100 at 100 dpi (001's tests read it too).</summary>
    Friend Shared Sub EscribirTif(ruta As String, paginas As Integer)
        ' Each page is 850 x 1100 pixels at 1 bit per pixel. MINISWHITE makes 0 bits white, Group
        ' 4 compresses the page, and all 1100 rows go in one strip.
        Using tif = Tiff.Open(ruta, "w")
            For p = 0 To paginas - 1
                tif.SetField(TiffTag.IMAGEWIDTH, 850) : tif.SetField(TiffTag.IMAGELENGTH, 1100)
                tif.SetField(TiffTag.BITSPERSAMPLE, 1) : tif.SetField(TiffTag.SAMPLESPERPIXEL, 1)
                tif.SetField(TiffTag.PHOTOMETRIC, Photometric.MINISWHITE) : tif.SetField(TiffTag.COMPRESSION, Compression.CCITTFAX4)
                tif.SetField(TiffTag.XRESOLUTION, 100) : tif.SetField(TiffTag.YRESOLUTION, 100) : tif.SetField(TiffTag.ROWSPERSTRIP, 1100)
                For y = 0 To 1099
                    ' New Byte(106) has 107 bytes because VB gives the upper bound. That is 850
                    ' pixels rounded up to whole bytes (850 / 8 = 106.25), all zero, so the row is
                    ' white.
                    tif.WriteScanline(New Byte(106) {}, y)
                Next
                ' WriteDirectory closes the current page, so the next loop pass starts a new page
                ' of the file.
                tif.WriteDirectory()
            Next
        End Using
    End Sub

    ''' <summary>Saves the image as DigiPreview does and counts black pixels of each page inside the rectangle.</summary>
    Private Function Negros(id As Integer, zona As Rectangle) As Integer()
        Dim ruta = Path.Combine(_carpeta, "salida.tif")
        Dim imaging As New GdPictureImaging()
        ' Saved with CCITT4 as DigiPreview saves it, so the endorsement is checked in the form
        ' that program writes.
        Assert.Equal(GdPictureStatus.OK, imaging.TiffSaveMultiPageToFile(id, ruta, TiffCompression.TiffCompressionCCITT4))
        ' After this the id is released, so Negros must be the last use of the image in a test.
        imaging.ReleaseGdPictureImage(id)
        Using img = Image.FromFile(ruta)
            Return Enumerable.Range(0, img.GetFrameCount(FrameDimension.Page)).Select(
                Function(p)
                    ' System.Drawing reaches the pages of a multi-page TIFF by selecting each
                    ' frame in turn.
                    img.SelectActiveFrame(FrameDimension.Page, p)
                    Using b As New Bitmap(img)
                        ' Counts pixels whose brightness is below 0.5 inside the rectangle. The
                        ' rectangle must lie within the 850 x 1100 page, or GetPixel throws.
                        Return (From x In Enumerable.Range(zona.Left, zona.Width) From y In Enumerable.Range(zona.Top, zona.Height)
                                Where b.GetPixel(x, y).GetBrightness() < 0.5).Count()
                    End Using
                End Function).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub FoliarTifDesdeImageId_EstampaLaEsquinaDeCadaPagina()
        ' Bottom-right corner, 300 pixels in from the right and 40 up from the bottom. Page 1 of 2
        ' reads "EXP-7 1 de 2".
        Configurar("%IdExp% %NumPag% de %TotalPag%", 3, 1, 300, 40)
        Dim id = CargarTif(2)
        Dim mensaje As String = ""

        Assert.True(_endorser.FoliarDocumentoTIF_DesdeImageId(id, "EXP-7", "", mensaje), mensaje)

        ' Bottom-right: from 300 px left of the right edge and 40 px above the bottom, downwards.
        Assert.All(Negros(id, New Rectangle(550, 1060, 300, 40)), Sub(n) Assert.True(n > 20))
    End Sub

    <Fact>
    Public Sub FoliarCaraTif_ConDosCarasPorFolioSoloLasImpares()
        ' Top-left corner with Incremento 0 and text "Folio %NumPag%".
        Configurar("Folio %NumPag%", 0, 0)
        Dim id = CargarTif(3)
        Dim mensaje As String = ""

        ' Only faces 2 and 3 are asked for. The counts below show that face 2 stays blank and face
        ' 3 is stamped, while face 1, never asked for, stays blank too.
        Assert.True(_endorser.FoliarCaraTIF_DesdeImageId(id, 2, "", "", mensaje), mensaje)
        Assert.True(_endorser.FoliarCaraTIF_DesdeImageId(id, 3, "", "", mensaje), mensaje)

        ' A 300 x 100 pixel box at the top-left is where Posicion 0 puts the text.
        Dim n = Negros(id, New Rectangle(0, 0, 300, 100))
        Assert.Equal(0, n(0))
        Assert.Equal(0, n(1))
        Assert.True(n(2) > 20)
    End Sub

    <Fact>
    Public Sub AbrirConfiguradorFoliador_MuestraYGuardaLaConfiguracion()
        ' Posicion 2 is written here so the dialog's starting values can be told apart from what
        ' the tick writes.
        Configurar("%NumPag% de %TotalPag%", 2, 1)
        Dim visto As String = Nothing
        ' A Forms Timer ticks on the UI thread from whatever message loop is running, so it fires
        ' while the dialog opened below is on screen.
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick,
            Sub()
                Dim frm = Application.OpenForms.OfType(Of FrmConfigurarFoliador)().FirstOrDefault()
                If frm Is Nothing Then Return
                ' Stopping first makes the handler act once. A later tick would otherwise edit and
                ' click a second time.
                reloj.Stop()
                ' Records the text, corner and font the dialog loaded. The font index saved by
                ' Configurar must come back as the name DejaVu Sans.
                visto = $"{frm.txt_String.Text}|{frm.cbPosicion.SelectedIndex}|{frm.CbFuente.Text}"
                frm.txt_String.Text = "Folio %NumPag%"
                frm.cbPosicion.SelectedIndex = 3
                frm.txt_XOffset.Text = "15"
                frm.btn_Write.PerformClick()
            End Sub
        reloj.Start()
        Dim mensaje As String = ""

        Assert.True(_endorser.AbrirConfiguradorFoliador(mensaje), mensaje)

        ' The timer is disposed whether or not the tick ever found the form.
        reloj.Dispose()
        Assert.Equal("%NumPag% de %TotalPag%|2|DejaVu Sans", visto)
        Dim ini = File.ReadAllText(IniFoliador)
        Assert.Contains("Texto=Folio %NumPag%", ini)
        Assert.Contains("Posicion=3", ini)
        Assert.Contains("DespalzamientoHorizontal=15", ini)
    End Sub

    <Fact>
    Public Sub ConfigurarImprinter_GuardaObmezaImprinterIniYLeeElContadorDelEscaner()
        ' The scanner driver's INI folder, under the redirected appdata.
        Dim fjtwain = Path.Combine(_carpeta, "appdata", "Fujitsu", "Fjtwain")
        Directory.CreateDirectory(fjtwain)
        File.WriteAllText(Path.Combine(fjtwain, "FJTW0001.INI"), $"[Common]{vbLf}DEndoCount=1234{vbLf}")
        ' This INI is kept beside the test executable, not under appdata. It is deleted in Finally
        ' so that one run does not leave values for the next.
        Dim ini = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "ObmezaImprinter.ini")
        Try
            Using frm As New FrmConfigurarImprinter()
                ' Show followed by DoEvents lets the form's load handlers fill the controls before
                ' they are read.
                frm.Show()
                Application.DoEvents()
                ' With only one driver file and an empty endorse string, the counter comes from
                ' that file's DEndoCount.
                Assert.Equal(1234, frm.ObtenerDEndorse(""))
                ' Files of the same day: the one whose endorse string is asked for gives the counter.
                File.WriteAllText(Path.Combine(fjtwain, "FJTW0002.INI"), $"[Common]{vbLf}EndorseString=Notaria{vbLf}DEndoCount=77{vbLf}")
                File.WriteAllText(Path.Combine(fjtwain, "FJTW0003.INI"), $"[Common]{vbLf}EndorseString=Registro{vbLf}")
                File.WriteAllText(Path.Combine(fjtwain, "FJTW0004.INI"), $"[Common]{vbLf}EndorseString=Registro{vbLf}")
                ' "Notaria" picks FJTW0002, the file whose EndorseString matches. It gives 77, not
                ' 1234 from FJTW0001 or anything from the two Registro files.
                Assert.Equal(77, frm.ObtenerDEndorse("Notaria"))
                ' The combos are saved as their indexes and the checkbox as 1, as the asserts
                ' below expect.
                frm.CbModoImagen.SelectedIndex = 2
                frm.cbResolucion.SelectedIndex = 3
                frm.chkReiniciarContador.Checked = True
                frm.btn_Write.PerformClick()
            End Using
            Dim texto = File.ReadAllText(ini)
            Assert.Contains("ModoImagen=2", texto)
            Assert.Contains("Resolucion=3", texto)
            Assert.Contains("ReiniciarContador=1", texto)
            ' A second form loads from the file just written, which shows the settings persist and
            ' are read back into the controls.
            Using frm As New FrmConfigurarImprinter()
                frm.Show()
                Application.DoEvents()
                Assert.Equal(3, frm.cbResolucion.SelectedIndex)
                Assert.True(frm.chkReiniciarContador.Checked)
            End Using
        Finally
            ' Runs even when an assert fails, because the file lies outside the temporary folder.
            File.Delete(ini)
        End Try
    End Sub

End Class
