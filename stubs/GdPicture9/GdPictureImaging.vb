' Stand-in for GdPicture.NET 9's GdPictureImaging (not to be had): images held in memory under an id,
' read through System.Drawing (libgdiplus under Mono), TIFF written through LibTiff.Net, text drawn
' through System.Drawing and PDF made through PDFsharp. Only the members the suite calls.
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports BitMiracle.LibTiff.Classic
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Public Class GdPictureImaging

    ''' <summary>One image: its pages (32 bpp copies), which were bitonal, and the selected page.</summary>
    Friend Class Imagen
        Public Paginas As New List(Of Bitmap)
        Public Bitonal As New List(Of Boolean)
        Public Actual As Integer
        Public ReadOnly Property Pagina As Bitmap
            Get
                Return Paginas(Actual)
            End Get
        End Property
    End Class

    ' Ids are shared by every instance: a caller hands an id made by its own object to another's.
    Friend Shared ReadOnly Imagenes As New Dictionary(Of Integer, Imagen)
    Private Shared UltimoId As Integer
    Private ReadOnly Creadas As New List(Of Integer)
    Private Estado As GdPictureStatus = GdPictureStatus.OK

    Public Function GetStat() As GdPictureStatus
        Return Estado
    End Function

    ''' <summary>Files are read whole into memory and never held open, so the choice changes nothing here.</summary>
    Public Sub TiffOpenMultiPageForWrite(ByVal OpenForWrite As Boolean)
        Estado = GdPictureStatus.OK
    End Sub

    Public Function CreateGdPictureImageFromFile(ByVal FilePath As String) As Integer
        Return Cargar(FilePath)
    End Function

    Public Function TiffCreateMultiPageFromFile(ByVal FilePath As String) As Integer
        Return Cargar(FilePath)
    End Function

    ''' <summary>Loads every page (frame) of the file; returns the new id, or 0 with the status set.</summary>
    Private Function Cargar(ByVal Ruta As String) As Integer
        If Not File.Exists(Ruta) Then
            Estado = GdPictureStatus.FileNotFound
            Return 0
        End If
        Try
            Dim img As New Imagen
            Using s As New MemoryStream(File.ReadAllBytes(Ruta)), origen As Image = Image.FromStream(s)
                For i As Integer = 0 To origen.GetFrameCount(FrameDimension.Page) - 1
                    origen.SelectActiveFrame(FrameDimension.Page, i)
                    Dim pagina As New Bitmap(origen.Width, origen.Height, PixelFormat.Format32bppArgb)
                    ' A file that gives no resolution is taken as 96 dpi.
                    pagina.SetResolution(If(origen.HorizontalResolution > 0, origen.HorizontalResolution, 96), If(origen.VerticalResolution > 0, origen.VerticalResolution, 96))
                    Using g As Graphics = Graphics.FromImage(pagina)
                        g.DrawImage(origen, 0, 0, origen.Width, origen.Height)
                    End Using
                    img.Paginas.Add(pagina)
                    img.Bitonal.Add(origen.PixelFormat = PixelFormat.Format1bppIndexed)
                Next
            End Using
            Return Registrar(img)
        Catch ex As Exception
            Estado = GdPictureStatus.UnknownImageFormat
            Return 0
        End Try
    End Function

    Private Function Registrar(ByVal img As Imagen) As Integer
        SyncLock Imagenes
            UltimoId += 1
            Imagenes(UltimoId) = img
            Creadas.Add(UltimoId)
            Estado = GdPictureStatus.OK
            Return UltimoId
        End SyncLock
    End Function

    ''' <summary>The image of that id, or Nothing with the status set to InvalidParameter.</summary>
    Friend Function Buscar(ByVal ImageID As Integer) As Imagen
        Dim img As Imagen = Nothing
        SyncLock Imagenes
            Imagenes.TryGetValue(ImageID, img)
        End SyncLock
        Estado = If(img Is Nothing, GdPictureStatus.InvalidParameter, GdPictureStatus.OK)
        Return img
    End Function

    Public Function ReleaseGdPictureImage(ByVal ImageID As Integer) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img IsNot Nothing Then
            SyncLock Imagenes
                Imagenes.Remove(ImageID)
            End SyncLock
            img.Paginas.ForEach(Sub(p) p.Dispose())
        End If
        Return Estado
    End Function

    ''' <summary>Releases every image this object made that is still held.</summary>
    Public Sub ClearGdPicture()
        For Each id In Creadas.ToArray()
            ReleaseGdPictureImage(id)
        Next
        Creadas.Clear()
        Estado = GdPictureStatus.OK
    End Sub

    Public Function TiffIsMultiPage(ByVal ImageID As Integer) As Boolean
        Dim img = Buscar(ImageID)
        Return img IsNot Nothing AndAlso img.Paginas.Count > 1
    End Function

    Public Function TiffGetPageCount(ByVal ImageID As Integer) As Integer
        Dim img = Buscar(ImageID)
        Return If(img Is Nothing, 0, img.Paginas.Count)
    End Function

    ''' <summary>Page numbers start at 1.</summary>
    Public Function TiffSelectPage(ByVal ImageID As Integer, ByVal Page As Integer) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        If Page < 1 OrElse Page > img.Paginas.Count Then
            Estado = GdPictureStatus.InvalidParameter
        Else
            img.Actual = Page - 1
        End If
        Return Estado
    End Function

    Public Function GetWidth(ByVal ImageID As Integer) As Integer
        Dim img = Buscar(ImageID)
        Return If(img Is Nothing, 0, img.Pagina.Width)
    End Function

    Public Function GetHeight(ByVal ImageID As Integer) As Integer
        Dim img = Buscar(ImageID)
        Return If(img Is Nothing, 0, img.Pagina.Height)
    End Function

    Public Function IsBitonal(ByVal ImageID As Integer) As Boolean
        Dim img = Buscar(ImageID)
        Return img IsNot Nothing AndAlso img.Bitonal(img.Actual)
    End Function

    ''' <summary>Sets the resolution of every page of the image.</summary>
    Public Function SetHorizontalResolution(ByVal ImageID As Integer, ByVal Resolution As Single) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img IsNot Nothing Then img.Paginas.ForEach(Sub(p) p.SetResolution(Resolution, p.VerticalResolution))
        Return Estado
    End Function

    Public Function SetVerticalResolution(ByVal ImageID As Integer, ByVal Resolution As Single) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img IsNot Nothing Then img.Paginas.ForEach(Sub(p) p.SetResolution(p.HorizontalResolution, Resolution))
        Return Estado
    End Function

    ''' <summary>
    ''' Draws the text on the selected page with its top-left corner at (DstLeft, DstTop) pixels; the
    ''' size is in points at the page's resolution.
    ''' </summary>
    Public Function DrawText(ByVal ImageID As Integer, ByVal Text As String, ByVal DstLeft As Integer, ByVal DstTop As Integer,
                             ByVal FontSize As Single, ByVal FontStyle As FontStyle, ByVal TextColor As Color,
                             ByVal FontName As String, ByVal AntiAlias As Boolean) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Try
            Using g As Graphics = Graphics.FromImage(img.Pagina),
                  fuente As New Font(FontName, FontSize, CType(FontStyle, Drawing.FontStyle)),
                  pincel As New SolidBrush(TextColor)
                g.TextRenderingHint = If(AntiAlias, TextRenderingHint.AntiAlias, TextRenderingHint.SingleBitPerPixelGridFit)
                g.DrawString(Text, fuente, pincel, DstLeft, DstTop)
            End Using
        Catch ex As Exception
            Estado = GdPictureStatus.GenericError
        End Try
        Return Estado
    End Function

    ''' <summary>Installed font families, sorted, numbered from 1 to FontGetCount.</summary>
    Private Shared Function Fuentes() As List(Of String)
        Using coleccion As New InstalledFontCollection()
            Return coleccion.Families.Select(Function(f) f.Name).Distinct().OrderBy(Function(n) n, StringComparer.OrdinalIgnoreCase).ToList()
        End Using
    End Function

    Public Function FontGetCount() As Integer
        Estado = GdPictureStatus.OK
        Return Fuentes().Count
    End Function

    ''' <summary>The name of font FontNo (from 1); "" with InvalidParameter outside the list.</summary>
    Public Function FontGetName(ByVal FontNo As Integer) As String
        Dim lista = Fuentes()
        If FontNo < 1 OrElse FontNo > lista.Count Then
            Estado = GdPictureStatus.InvalidParameter
            Return ""
        End If
        Estado = GdPictureStatus.OK
        Return lista(FontNo - 1)
    End Function

    ''' <summary>
    ''' Writes every page to a multi-page TIFF. CCITT compressions take one bit a pixel, so those pages
    ''' are written black (darker than mid grey) on white; the others as 8-bit RGB.
    ''' </summary>
    Public Function TiffSaveMultiPageToFile(ByVal ImageID As Integer, ByVal FilePath As String, ByVal Compression As TiffCompression) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Try
            Dim bitonal = Compression = TiffCompression.TiffCompressionCCITT3 OrElse Compression = TiffCompression.TiffCompressionCCITT4
            Using tif As Tiff = Tiff.Open(FilePath, "w")
                For n As Integer = 0 To img.Paginas.Count - 1
                    Dim p = img.Paginas(n)
                    Dim w = p.Width, h = p.Height
                    tif.SetField(TiffTag.SUBFILETYPE, FileType.PAGE)
                    tif.SetField(TiffTag.PAGENUMBER, n, img.Paginas.Count)
                    tif.SetField(TiffTag.IMAGEWIDTH, w)
                    tif.SetField(TiffTag.IMAGELENGTH, h)
                    tif.SetField(TiffTag.XRESOLUTION, p.HorizontalResolution)
                    tif.SetField(TiffTag.YRESOLUTION, p.VerticalResolution)
                    tif.SetField(TiffTag.RESOLUTIONUNIT, ResUnit.INCH)
                    tif.SetField(TiffTag.PLANARCONFIG, PlanarConfig.CONTIG)
                    tif.SetField(TiffTag.ROWSPERSTRIP, h)
                    tif.SetField(TiffTag.COMPRESSION, CType(CInt(Compression), BitMiracle.LibTiff.Classic.Compression))
                    tif.SetField(TiffTag.BITSPERSAMPLE, If(bitonal, 1, 8))
                    tif.SetField(TiffTag.SAMPLESPERPIXEL, If(bitonal, 1, 3))
                    tif.SetField(TiffTag.PHOTOMETRIC, If(bitonal, Photometric.MINISWHITE, Photometric.RGB))
                    Dim argb(w * h - 1) As Integer
                    Dim datos = p.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
                    Marshal.Copy(datos.Scan0, argb, 0, argb.Length)
                    p.UnlockBits(datos)
                    Dim fila(If(bitonal, (w + 7) \ 8, w * 3) - 1) As Byte
                    For y As Integer = 0 To h - 1
                        Array.Clear(fila, 0, fila.Length)
                        For x As Integer = 0 To w - 1
                            Dim c = argb(y * w + x)
                            Dim rojo = (c >> 16) And &HFF, verde = (c >> 8) And &HFF, azul = c And &HFF
                            If bitonal Then
                                If rojo * 299 + verde * 587 + azul * 114 < 128000 Then fila(x >> 3) = fila(x >> 3) Or CByte(&H80 >> (x And 7))
                            Else
                                fila(x * 3) = CByte(rojo) : fila(x * 3 + 1) = CByte(verde) : fila(x * 3 + 2) = CByte(azul)
                            End If
                        Next
                        tif.WriteScanline(fila, y)
                    Next
                    tif.WriteDirectory()
                Next
            End Using
            Estado = GdPictureStatus.OK
        Catch ex As Exception
            Estado = GdPictureStatus.GenericError
        End Try
        Return Estado
    End Function

    ''' <summary>Saves the selected page as a one-page PDF. PDF/A is not made here: PDFA is ignored.</summary>
    Public Function SaveAsPDF(ByVal ImageID As Integer, ByVal FilePath As String, ByVal PDFA As Boolean, ByVal Title As String,
                              ByVal Author As String, ByVal Subject As String, ByVal Keywords As String, ByVal Creator As String) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Return GuardarPDF({img.Pagina}, FilePath, Title, Author, Subject, Keywords, Creator)
    End Function

    ''' <summary>Saves every page as a PDF page of the image's size. PDF/A is not made here: PDFA is ignored.</summary>
    Public Function PdfCreateFromMultipageTIFF(ByVal ImageID As Integer, ByVal FilePath As String, ByVal PDFA As Boolean, ByVal Title As String,
                                               ByVal Author As String, ByVal Subject As String, ByVal Keywords As String, ByVal Creator As String) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Return GuardarPDF(img.Paginas, FilePath, Title, Author, Subject, Keywords, Creator)
    End Function

    ''' <summary>The page as a PDFsharp image (through PNG, so no colour is lost).</summary>
    Friend Shared Function ComoXImage(ByVal Pagina As Bitmap) As XImage
        Dim s As New MemoryStream()
        Pagina.Save(s, ImageFormat.Png)
        s.Position = 0
        Return XImage.FromStream(s)
    End Function

    Private Function GuardarPDF(ByVal Paginas As IEnumerable(Of Bitmap), ByVal Ruta As String, ByVal Title As String,
                                ByVal Author As String, ByVal Subject As String, ByVal Keywords As String, ByVal Creator As String) As GdPictureStatus
        Try
            Using doc As New PdfDocument()
                doc.Info.Title = Title : doc.Info.Author = Author : doc.Info.Subject = Subject
                doc.Info.Keywords = Keywords : doc.Info.Creator = Creator
                For Each p In Paginas
                    Dim pagina = doc.AddPage()
                    pagina.Width = XUnit.FromPoint(p.Width * 72.0 / p.HorizontalResolution)
                    pagina.Height = XUnit.FromPoint(p.Height * 72.0 / p.VerticalResolution)
                    Using g = XGraphics.FromPdfPage(pagina), imagen = ComoXImage(p)
                        g.DrawImage(imagen, 0, 0, pagina.Width.Point, pagina.Height.Point)
                    End Using
                Next
                doc.Save(Ruta)
            End Using
            Estado = GdPictureStatus.OK
        Catch ex As Exception
            Estado = GdPictureStatus.GenericError
        End Try
        Return Estado
    End Function

End Class
