' Stand-in for GdPicture.NET 9 (not to be had): the members of GdPictureImaging that 002 (DigiPreview)
' calls beside the others, worked on the selected page's pixels (32 bpp) through System.Drawing.
' Tone, colour, crop, page and black-and-white work is done for real; the cleanup filters work on
' the page's black pixels (luminance under 128): specks and blobs are connected groups of black
' pixels, erosion and dilation take the 4 or 8 neighbours, holes are short white runs between black
' ones, lines are black runs longer than a quarter of the page. Deskewing is an image engine's work
' that no served package does: AutoDeskew leaves the page as it is. A region set by SetROI limits
' the tone and effect filters.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class GdPictureImaging

    Private Shared Region As Rectangle

    Private Shared Sub EscribirPixeles(ByVal p As Bitmap, ByVal argb As Integer())
        Dim datos = p.LockBits(New Rectangle(0, 0, p.Width, p.Height), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
        Marshal.Copy(argb, 0, datos.Scan0, argb.Length)
        p.UnlockBits(datos)
    End Sub

    Private Shared Function Gris(ByVal c As Integer) As Integer
        Return (((c >> 16) And &HFF) * 299 + ((c >> 8) And &HFF) * 587 + (c And &HFF) * 114) \ 1000
    End Function

    Private Shared Function Rgb(ByVal r As Integer, ByVal g As Integer, ByVal b As Integer) As Integer
        Return &HFF000000 Or (Math.Min(255, Math.Max(0, r)) << 16) Or (Math.Min(255, Math.Max(0, g)) << 8) Or Math.Min(255, Math.Max(0, b))
    End Function

    ''' <summary>Each pixel of the selected page (within the region) through the function.</summary>
    Private Function PorPixel(ByVal ImageID As Integer, ByVal Funcion As Func(Of Integer, Integer), Optional ByVal Bitonal As Boolean? = Nothing) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Dim p = img.Pagina, argb = Pixeles(p), zona = ZonaDe(p)
        For y = zona.Top To zona.Bottom - 1
            For x = zona.Left To zona.Right - 1
                argb(y * p.Width + x) = Funcion(argb(y * p.Width + x))
            Next
        Next
        EscribirPixeles(p, argb)
        If Bitonal.HasValue Then img.Bitonal(img.Actual) = Bitonal.Value
        Return Estado
    End Function

    Private Shared Function ZonaDe(ByVal p As Bitmap) As Rectangle
        Dim todo As New Rectangle(0, 0, p.Width, p.Height)
        If Region.IsEmpty Then Return todo
        Return Rectangle.Intersect(todo, Region)
    End Function

    ''' <summary>Each pixel from its 3x3 neighbourhood (edges repeated), as a weighted sum plus an offset.</summary>
    Private Function Convolucion(ByVal ImageID As Integer, ByVal Pesos As Integer(), ByVal Desplazamiento As Integer) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Dim p = img.Pagina, origen = Pixeles(p), argb = DirectCast(origen.Clone(), Integer()), zona = ZonaDe(p)
        Dim divisor = Math.Max(1, Pesos.Sum())
        For y = zona.Top To zona.Bottom - 1
            For x = zona.Left To zona.Right - 1
                Dim r = 0, g = 0, b = 0, k = 0
                For dy = -1 To 1
                    For dx = -1 To 1
                        Dim c = origen(Math.Min(p.Height - 1, Math.Max(0, y + dy)) * p.Width + Math.Min(p.Width - 1, Math.Max(0, x + dx)))
                        r += ((c >> 16) And &HFF) * Pesos(k) : g += ((c >> 8) And &HFF) * Pesos(k) : b += (c And &HFF) * Pesos(k)
                        k += 1
                    Next
                Next
                argb(y * p.Width + x) = Rgb(r \ divisor + Desplazamiento, g \ divisor + Desplazamiento, b \ divisor + Desplazamiento)
            Next
        Next
        EscribirPixeles(p, argb)
        Return Estado
    End Function

    ''' <summary>
    ''' Every page is stored as 32 bpp ARGB, so the depth is taken from the bitonal and greyscale
    ''' flags rather than from the pixels. Only 1, 8 or 24 is ever returned, unlike GdPicture, which
    ''' reports the image's real depth. A page made by ConvertTo4Bpp16 therefore never reports 4.
    ''' </summary>
    Public Function GetBitDepth(ByVal ImageID As Integer) As Integer
        If IsBitonal(ImageID) Then Return 1
        Return If(IsGrayscale(ImageID), 8, 24)
    End Function

    Public Function GetHorizontalResolution(ByVal ImageID As Integer) As Single
        Dim img = Buscar(ImageID)
        Return If(img Is Nothing, 0, img.Pagina.HorizontalResolution)
    End Function

    Public Function GetVerticalResolution(ByVal ImageID As Integer) As Single
        Dim img = Buscar(ImageID)
        Return If(img Is Nothing, 0, img.Pagina.VerticalResolution)
    End Function

    Public Function GetWidthInches(ByVal ImageID As Integer) As Single
        Return GetWidth(ImageID) / Math.Max(1, GetHorizontalResolution(ImageID))
    End Function

    Public Function GetHeightInches(ByVal ImageID As Integer) As Single
        Return GetHeight(ImageID) / Math.Max(1, GetVerticalResolution(ImageID))
    End Function

    Public Function TiffGetCurrentPage(ByVal ImageID As Integer) As Integer
        Dim img = Buscar(ImageID)
        Return If(img Is Nothing, 0, img.Actual + 1)
    End Function

    ''' <summary>A new image with a copy of every page; the same page selected.</summary>
    Public Function CreateClonedGdPictureImage(ByVal ImageID As Integer) As Integer
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return 0
        Dim copia As New Imagen With {.Actual = img.Actual}
        copia.Paginas.AddRange(img.Paginas.Select(Function(p) DirectCast(p.Clone(), Bitmap)))
        copia.Bitonal.AddRange(img.Bitonal)
        Return Registrar(copia)
    End Function

    Public Function TiffCreateMultiPageFromGdPictureImage(ByVal ImageID As Integer) As Integer
        Return CreateClonedGdPictureImage(ImageID)
    End Function

    ''' <summary>Files are read whole into memory, so the choice to keep them open changes nothing here.</summary>
    Public Function TiffCreateMultiPageFromFile(ByVal FilePath As String, ByVal LoadInMemory As Boolean) As Integer
        Return Cargar(FilePath)
    End Function

    ''' <summary>A new one-page image of that size, at 96 dpi, filled with the colour (1 bpp: bitonal).</summary>
    Public Function CreateNewGdPictureImage(ByVal Width As Integer, ByVal Height As Integer, ByVal BitDepth As Integer, ByVal BackColor As Color) As Integer
        ' The page is made 32 bpp ARGB whatever BitDepth asks for. BitDepth only sets the bitonal
        ' flag, whereas GdPicture creates the image in the requested depth.
        Dim pagina As New Bitmap(Math.Max(1, Width), Math.Max(1, Height), PixelFormat.Format32bppArgb)
        pagina.SetResolution(96, 96)
        Using g = Graphics.FromImage(pagina)
            g.Clear(BackColor)
        End Using
        Dim id = CrearImagen(pagina)
        Imagenes(id).Bitonal(0) = (BitDepth = 1)
        Return id
    End Function

    Public Function ClearImage(ByVal ImageID As Integer, ByVal BackColor As Color) As GdPictureStatus
        Return PorPixel(ImageID, Function(c) BackColor.ToArgb())
    End Function

    ''' <summary>Draws the selected page of SrcImage into the selected page of DstImage, scaled to the rectangle.</summary>
    Public Function DrawGdPictureImage(ByVal SrcImage As Integer, ByVal DstImage As Integer, ByVal DstLeft As Integer, ByVal DstTop As Integer,
                                       ByVal DstWidth As Integer, ByVal DstHeight As Integer, Optional ByVal InterpolationMode As InterpolationMode = InterpolationMode.Default) As GdPictureStatus
        Dim origen = Buscar(SrcImage), destino = If(origen Is Nothing, Nothing, Buscar(DstImage))
        If destino Is Nothing Then Return Estado
        Using g = Graphics.FromImage(destino.Pagina)
            g.InterpolationMode = InterpolationMode
            g.DrawImage(origen.Pagina, New Rectangle(DstLeft, DstTop, DstWidth, DstHeight))
        End Using
        Return Estado
    End Function

    ''' <summary>The selected page becomes the rectangle; none, or one outside the page, is InvalidParameter.</summary>
    Public Function Crop(ByVal ImageID As Integer, ByVal Left As Integer, ByVal Top As Integer, ByVal Width As Integer, ByVal Height As Integer) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Dim zona = Rectangle.Intersect(New Rectangle(0, 0, img.Pagina.Width, img.Pagina.Height), New Rectangle(Left, Top, Width, Height))
        If zona.Width <= 0 OrElse zona.Height <= 0 Then
            Estado = GdPictureStatus.InvalidParameter
            Return Estado
        End If
        Dim recorte = img.Pagina.Clone(zona, PixelFormat.Format32bppArgb)
        recorte.SetResolution(img.Pagina.HorizontalResolution, img.Pagina.VerticalResolution)
        img.Pagina.Dispose()
        img.Paginas(img.Actual) = recorte
        Return Estado
    End Function

    ''' <summary>Inserts a copy of AddImageID's selected page as page Page (from 1; one past the last appends).</summary>
    Public Function TiffInsertPageFromGdPictureImage(ByVal ImageID As Integer, ByVal Page As Integer, ByVal AddImageID As Integer) As GdPictureStatus
        Dim origen = Buscar(AddImageID), destino = If(origen Is Nothing, Nothing, Buscar(ImageID))
        If destino Is Nothing Then Return Estado
        If Page < 1 OrElse Page > destino.Paginas.Count + 1 Then
            Estado = GdPictureStatus.InvalidParameter
            Return Estado
        End If
        destino.Paginas.Insert(Page - 1, DirectCast(origen.Pagina.Clone(), Bitmap))
        destino.Bitonal.Insert(Page - 1, origen.Bitonal(origen.Actual))
        Return Estado
    End Function

    ''' <summary>Moves page From to position To (both from 1).</summary>
    Public Function TiffMovePage(ByVal ImageID As Integer, ByVal From As Integer, ByVal [To] As Integer) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        If From < 1 OrElse [To] < 1 OrElse From > img.Paginas.Count OrElse [To] > img.Paginas.Count Then
            Estado = GdPictureStatus.InvalidParameter
            Return Estado
        End If
        Dim pagina = img.Paginas(From - 1), bitonal = img.Bitonal(From - 1)
        img.Paginas.RemoveAt(From - 1) : img.Bitonal.RemoveAt(From - 1)
        img.Paginas.Insert([To] - 1, pagina) : img.Bitonal.Insert([To] - 1, bitonal)
        Return Estado
    End Function

    Public Sub SetROI(ByVal Left As Integer, ByVal Top As Integer, ByVal Width As Integer, ByVal Height As Integer)
        Region = New Rectangle(Left, Top, Width, Height)
    End Sub

    Public Sub ResetROI()
        Region = Rectangle.Empty
    End Sub

#Region "Tone and colour"
    ''' <summary>Percent from -100 to 100 of the full range added to each channel.</summary>
    Public Function SetBrightness(ByVal ImageID As Integer, ByVal Percent As Integer) As GdPictureStatus
        Dim d = Percent * 255 \ 100
        Return PorPixel(ImageID, Function(c) Rgb(((c >> 16) And &HFF) + d, ((c >> 8) And &HFF) + d, (c And &HFF) + d))
    End Function

    ''' <summary>Each channel's distance from mid-grey scaled by (100 + Percent) / 100.</summary>
    Public Function SetContrast(ByVal ImageID As Integer, ByVal Percent As Integer) As GdPictureStatus
        Dim k = (100 + Percent) / 100
        Return PorPixel(ImageID, Function(c) Rgb(CInt(128 + (((c >> 16) And &HFF) - 128) * k), CInt(128 + (((c >> 8) And &HFF) - 128) * k), CInt(128 + ((c And &HFF) - 128) * k)))
    End Function

    ''' <summary>Gamma 1 - Percent / 100 (positive lightens the mid-tones).</summary>
    Public Function SetGammaCorrection(ByVal ImageID As Integer, ByVal Percent As Integer) As GdPictureStatus
        Dim gamma = Math.Max(0.1, 1 - Percent / 100)
        Dim tabla = Enumerable.Range(0, 256).Select(Function(v) CInt(255 * Math.Pow(v / 255, gamma))).ToArray()
        Return PorPixel(ImageID, Function(c) Rgb(tabla((c >> 16) And &HFF), tabla((c >> 8) And &HFF), tabla(c And &HFF)))
    End Function

    ''' <summary>Each channel's distance from the pixel's grey scaled by (100 + Percent) / 100.</summary>
    Public Function SetSaturation(ByVal ImageID As Integer, ByVal Percent As Integer) As GdPictureStatus
        Dim k = (100 + Percent) / 100
        Return PorPixel(ImageID, Function(c)
                                     Dim l = Gris(c)
                                     Return Rgb(CInt(l + (((c >> 16) And &HFF) - l) * k), CInt(l + (((c >> 8) And &HFF) - l) * k), CInt(l + ((c And &HFF) - l) * k))
                                 End Function)
    End Function

    ''' <summary>The page's darkest and lightest grey stretched to black and white.</summary>
    Public Function FxStretchContrast(ByVal ImageID As Integer) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Dim grises = Pixeles(img.Pagina).Select(Function(c) Gris(c)).ToArray()
        Dim minimo = grises.Min(), rango = Math.Max(1, grises.Max() - minimo)
        Return PorPixel(ImageID, Function(c) Rgb((((c >> 16) And &HFF) - minimo) * 255 \ rango, (((c >> 8) And &HFF) - minimo) * 255 \ rango, ((c And &HFF) - minimo) * 255 \ rango))
    End Function

    ''' <summary>Histogram equalization of the grey level, each channel scaled by the same factor.</summary>
    Public Function FxEqualizeIntensity(ByVal ImageID As Integer) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Dim histograma(255) As Integer
        Dim argb = Pixeles(img.Pagina)
        For Each c In argb
            histograma(Gris(c)) += 1
        Next
        Dim acumulado(255) As Integer, suma = 0
        For v = 0 To 255
            suma += histograma(v) : acumulado(v) = CInt(255L * suma \ argb.Length)
        Next
        Return PorPixel(ImageID, Function(c)
                                     Dim l = Math.Max(1, Gris(c)), n = acumulado(Gris(c))
                                     Return Rgb(((c >> 16) And &HFF) * n \ l, ((c >> 8) And &HFF) * n \ l, (c And &HFF) * n \ l)
                                 End Function)
    End Function

    Public Function ConvertTo8BppGrayScale(ByVal ImageID As Integer) As GdPictureStatus
        ' The grey value is written into all three channels, and the page stays 32 bpp; only the
        ' flag changes. GdPicture, by contrast, turns the image into an 8 bpp greyscale one.
        Return PorPixel(ImageID, Function(c) Rgb(Gris(c), Gris(c), Gris(c)), False)
    End Function

    ''' <summary>6 levels a channel (the 216-colour palette).</summary>
    Public Function ConvertTo8Bpp216(ByVal ImageID As Integer) As GdPictureStatus
        ' Only the colours are quantised: the page keeps 32 bpp storage with no palette, unlike
        ' GdPicture, which converts to an 8 bpp palettised image.
        Return Niveles(ImageID, 6)
    End Function

    ''' <summary>2 levels a channel: the 8 corner colours of the 16-colour palette.</summary>
    Public Function ConvertTo4Bpp16(ByVal ImageID As Integer) As GdPictureStatus
        Return Niveles(ImageID, 2)
    End Function

    Private Function Niveles(ByVal ImageID As Integer, ByVal n As Integer) As GdPictureStatus
        Dim paso = 255 \ (n - 1)
        Return PorPixel(ImageID, Function(c) Rgb(CInt(((c >> 16) And &HFF) / paso) * paso, CInt(((c >> 8) And &HFF) / paso) * paso, CInt((c And &HFF) / paso) * paso), False)
    End Function
#End Region

#Region "Black and white"
    ''' <summary>Black under the threshold (0 to 255), else white.</summary>
    Public Function ConvertTo1Bpp(ByVal ImageID As Integer, ByVal Threshold As Integer) As GdPictureStatus
        ' Pixels become pure black or white, but the page stays 32 bpp and only the bitonal flag
        ' marks it. GdPicture instead changes the image to 1 bpp.
        Return PorPixel(ImageID, Function(c) If(Gris(c) < Threshold, &HFF000000, -1), True)
    End Function

    ''' <summary>Threshold as a percentage of the full range.</summary>
    Public Function ConvertTo1BppAT(ByVal ImageID As Integer, ByVal Threshold As Integer) As GdPictureStatus
        Return ConvertTo1Bpp(ImageID, Threshold * 255 \ 100)
    End Function

    Public Function ConvertTo1BppFast(ByVal ImageID As Integer) As GdPictureStatus
        Return ConvertTo1Bpp(ImageID, 128)
    End Function

    Public Function FxBlackNWhite(ByVal ImageID As Integer, ByVal Mode As BitonalReduction) As GdPictureStatus
        ' Mode is ignored here: every mode gives the same plain threshold at grey 128. GdPicture
        ' instead reduces to black and white by the method named, such as Stucki dithering.
        Return ConvertTo1Bpp(ImageID, 128)
    End Function

    ''' <summary>
    ''' Sauvola's local threshold: mean * (1 + K * (deviation / R - 1)) over a window of WindowSize
    ''' pixels (from a summed-area table); R is the deviation range, 128.
    ''' </summary>
    Public Function ConvertTo1BppSauvola(ByVal ImageID As Integer, ByVal K As Single, ByVal WindowSize As Integer, ByVal Contrast As Integer) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Dim p = img.Pagina, w = p.Width, h = p.Height, argb = Pixeles(p)
        Dim s(w, h) As Double, s2(w, h) As Double
        For y = 1 To h
            For x = 1 To w
                Dim v As Double = Gris(argb((y - 1) * w + x - 1))
                s(x, y) = v + s(x - 1, y) + s(x, y - 1) - s(x - 1, y - 1)
                s2(x, y) = v * v + s2(x - 1, y) + s2(x, y - 1) - s2(x - 1, y - 1)
            Next
        Next
        Dim r = Math.Max(1, WindowSize \ 2)
        For y = 0 To h - 1
            For x = 0 To w - 1
                Dim x0 = Math.Max(0, x - r), y0 = Math.Max(0, y - r), x1 = Math.Min(w, x + r + 1), y1 = Math.Min(h, y + r + 1)
                Dim n = (x1 - x0) * (y1 - y0)
                Dim media = (s(x1, y1) - s(x0, y1) - s(x1, y0) + s(x0, y0)) / n
                Dim desviacion = Math.Sqrt(Math.Max(0, (s2(x1, y1) - s2(x0, y1) - s2(x1, y0) + s2(x0, y0)) / n - media * media))
                argb(y * w + x) = If(Gris(argb(y * w + x)) < media * (1 + K * (desviacion / 128 - 1)), &HFF000000, -1)
            Next
        Next
        EscribirPixeles(p, argb)
        img.Bitonal(img.Actual) = True
        Return Estado
    End Function
#End Region

#Region "Effects"
    Public Function FxBlur(ByVal ImageID As Integer) As GdPictureStatus
        Return Convolucion(ImageID, {1, 1, 1, 1, 1, 1, 1, 1, 1}, 0)
    End Function

    Public Function FxSharpen(ByVal ImageID As Integer) As GdPictureStatus
        Return Convolucion(ImageID, {0, -1, 0, -1, 5, -1, 0, -1, 0}, 0)
    End Function

    Public Function FxSharpenMore(ByVal ImageID As Integer) As GdPictureStatus
        Return Convolucion(ImageID, {-1, -1, -1, -1, 9, -1, -1, -1, -1}, 0)
    End Function

    Public Function FxEmboss(ByVal ImageID As Integer) As GdPictureStatus
        Return Convolucion(ImageID, {-1, -1, 0, -1, 1, 1, 0, 1, 1}, 128)
    End Function

    Public Function FxEngrave(ByVal ImageID As Integer) As GdPictureStatus
        Return Convolucion(ImageID, {1, 1, 0, 1, 1, -1, 0, -1, -1}, 128)
    End Function

    Public Function FxContour(ByVal ImageID As Integer) As GdPictureStatus
        Convolucion(ImageID, {-1, -1, -1, -1, 8, -1, -1, -1, -1}, 0)
        Return PorPixel(ImageID, Function(c) Rgb(255 - ((c >> 16) And &HFF), 255 - ((c >> 8) And &HFF), 255 - (c And &HFF)))
    End Function

    Public Function FxConnectedContour(ByVal ImageID As Integer) As GdPictureStatus
        Return Convolucion(ImageID, {0, -1, 0, -1, 4, -1, 0, -1, 0}, 0)
    End Function

    Public Function FxAqua(ByVal ImageID As Integer) As GdPictureStatus
        FxBlur(ImageID)
        Return PorPixel(ImageID, Function(c) Rgb(((c >> 16) And &HFF) * 3 \ 4, (c >> 8) And &HFF, Math.Min(255, (c And &HFF) + 32)))
    End Function

    ''' <summary>Each pixel the lightest of its 3x3 neighbourhood.</summary>
    Public Function FxDilate(ByVal ImageID As Integer) As GdPictureStatus
        Return Vecindad(ImageID, Function(vecinos) vecinos.OrderBy(Function(c) Gris(c)).Last())
    End Function

    ''' <summary>Each pixel one of its 3x3 neighbourhood at random.</summary>
    Public Function FxDiffuse(ByVal ImageID As Integer) As GdPictureStatus
        Dim azar As New Random(ImageID)
        Return Vecindad(ImageID, Function(vecinos) vecinos(azar.Next(vecinos.Length)))
    End Function

    Public Function FxAddNoise(ByVal ImageID As Integer) As GdPictureStatus
        Dim azar As New Random(ImageID)
        Return PorPixel(ImageID, Function(c)
                                     Dim d = azar.Next(-32, 33)
                                     Return Rgb(((c >> 16) And &HFF) + d, ((c >> 8) And &HFF) + d, (c And &HFF) + d)
                                 End Function)
    End Function

    ''' <summary>Blocks of 8x8 pixels take their top-left pixel's colour.</summary>
    Public Function FxPixelize(ByVal ImageID As Integer) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Dim p = img.Pagina, argb = Pixeles(p)
        For y = 0 To p.Height - 1
            For x = 0 To p.Width - 1
                argb(y * p.Width + x) = argb((y \ 8 * 8) * p.Width + x \ 8 * 8)
            Next
        Next
        EscribirPixeles(p, argb)
        Return Estado
    End Function

    Private Function Vecindad(ByVal ImageID As Integer, ByVal Elegir As Func(Of Integer(), Integer)) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Dim p = img.Pagina, origen = Pixeles(p), argb = DirectCast(origen.Clone(), Integer())
        For y = 0 To p.Height - 1
            For x = 0 To p.Width - 1
                Dim vecinos As New List(Of Integer)
                For dy = Math.Max(0, y - 1) To Math.Min(p.Height - 1, y + 1)
                    For dx = Math.Max(0, x - 1) To Math.Min(p.Width - 1, x + 1)
                        vecinos.Add(origen(dy * p.Width + dx))
                    Next
                Next
                argb(y * p.Width + x) = Elegir(vecinos.ToArray())
            Next
        Next
        EscribirPixeles(p, argb)
        Return Estado
    End Function
#End Region

#Region "Cleanup of black and white pages"
    ''' <summary>The selected page's black pixels (luminance under 128), its width and its height.</summary>
    Private Function Negros(ByVal img As Imagen) As Boolean(,)
        Dim p = img.Pagina, argb = Pixeles(p)
        Dim negro(p.Width - 1, p.Height - 1) As Boolean
        For y = 0 To p.Height - 1
            For x = 0 To p.Width - 1
                negro(x, y) = Gris(argb(y * p.Width + x)) < 128
            Next
        Next
        Return negro
    End Function

    Private Sub Pintar(ByVal img As Imagen, ByVal Negro As Boolean(,))
        Dim p = img.Pagina, argb(p.Width * p.Height - 1) As Integer
        For y = 0 To p.Height - 1
            For x = 0 To p.Width - 1
                argb(y * p.Width + x) = If(Negro(x, y), &HFF000000, -1)
            Next
        Next
        EscribirPixeles(p, argb)
    End Sub

    Private Shared ReadOnly Vecinos4 As Point() = {New Point(1, 0), New Point(-1, 0), New Point(0, 1), New Point(0, -1)}
    Private Shared ReadOnly Vecinos8 As Point() = Vecinos4.Concat({New Point(1, 1), New Point(-1, -1), New Point(1, -1), New Point(-1, 1)}).ToArray()
    Private Shared ReadOnly VecinosV As Point() = {New Point(0, 1), New Point(0, -1)}

    ''' <summary>A pixel becomes Valor where the test on its neighbours (inside the page) holds.</summary>
    Private Function Morfologia(ByVal ImageID As Integer, ByVal Vecinos As Point(), ByVal Valor As Boolean, ByVal Prueba As Func(Of Integer, Integer, Boolean)) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Dim negro = Negros(img), resultado = DirectCast(negro.Clone(), Boolean(,))
        Dim w = negro.GetLength(0), h = negro.GetLength(1)
        For y = 0 To h - 1
            For x = 0 To w - 1
                Dim negrosVecinos = 0, dentro = 0
                For Each v In Vecinos
                    If x + v.X >= 0 AndAlso x + v.X < w AndAlso y + v.Y >= 0 AndAlso y + v.Y < h Then
                        dentro += 1
                        If negro(x + v.X, y + v.Y) Then negrosVecinos += 1
                    End If
                Next
                If negro(x, y) <> Valor AndAlso Prueba(negrosVecinos, dentro) Then resultado(x, y) = Valor
            Next
        Next
        Pintar(img, resultado)
        Return Estado
    End Function

    ''' <summary>A black pixel stays only if all its 4 (8) neighbours are black.</summary>
    Public Function FxBitonalErode4(ByVal ImageID As Integer) As GdPictureStatus
        Return Morfologia(ImageID, Vecinos4, False, Function(n, dentro) n < dentro)
    End Function

    Public Function FxBitonalErode8(ByVal ImageID As Integer) As GdPictureStatus
        Return Morfologia(ImageID, Vecinos8, False, Function(n, dentro) n < dentro)
    End Function

    ''' <summary>A white pixel turns black if one of its 4 (vertical) neighbours is black.</summary>
    Public Function FxBitonalDilate4(ByVal ImageID As Integer) As GdPictureStatus
        Return Morfologia(ImageID, Vecinos4, True, Function(n, dentro) n > 0)
    End Function

    Public Function FxBitonalDilateV(ByVal ImageID As Integer) As GdPictureStatus
        Return Morfologia(ImageID, VecinosV, True, Function(n, dentro) n > 0)
    End Function

    ''' <summary>A black pixel with no black 4 (8) neighbour turns white.</summary>
    Public Function FxBitonalRemoveIsolatedDots4(ByVal ImageID As Integer) As GdPictureStatus
        Return Morfologia(ImageID, Vecinos4, False, Function(n, dentro) n = 0)
    End Function

    Public Function FxBitonalRemoveIsolatedDots8(ByVal ImageID As Integer) As GdPictureStatus
        Return Morfologia(ImageID, Vecinos8, False, Function(n, dentro) n = 0)
    End Function

    ''' <summary>Groups of black pixels that fit in 2x2 (3x3, 5x5 with More) turn white.</summary>
    Public Function FxBitonalRemoveIsolatedDots2x2(ByVal ImageID As Integer) As GdPictureStatus
        Return QuitarGrupos(ImageID, Function(zona) zona.Width <= 2 AndAlso zona.Height <= 2)
    End Function

    Public Function FxBitonalDespeckle(ByVal ImageID As Integer, ByVal Inverted As Boolean) As GdPictureStatus
        Return QuitarGrupos(ImageID, Function(zona) zona.Width <= 3 AndAlso zona.Height <= 3)
    End Function

    Public Function FxBitonalDespeckleMore(ByVal ImageID As Integer, ByVal Inverted As Boolean) As GdPictureStatus
        Return QuitarGrupos(ImageID, Function(zona) zona.Width <= 5 AndAlso zona.Height <= 5)
    End Function

    ''' <summary>Groups of black pixels whose bounds lie between the minimum and maximum size turn white.</summary>
    Public Function RemoveBlob(ByVal ImageID As Integer, ByVal MinBlobWidth As Integer, ByVal MinBlobHeight As Integer, ByVal MaxBlobWidth As Integer, ByVal MaxBlobHeight As Integer,
                               Optional ByVal Mode As BlobRemoveMode = BlobRemoveMode.FavorQuality) As GdPictureStatus
        Return QuitarGrupos(ImageID, Function(zona) zona.Width >= MinBlobWidth AndAlso zona.Height >= MinBlobHeight AndAlso zona.Width <= MaxBlobWidth AndAlso zona.Height <= MaxBlobHeight)
    End Function

    ''' <summary>
    ''' Punched holes: groups of black pixels about as wide as high, from 1/50 to 1/10 of the page's
    ''' width, that lie within the outer eighth of the page (of the margins asked).
    ''' </summary>
    Public Function RemoveHolePunch(ByVal ImageID As Integer, Optional ByVal Margins As HolePunchMargins = HolePunchMargins.MarginAll) As GdPictureStatus
        Dim w = GetWidth(ImageID), h = GetHeight(ImageID)
        Return QuitarGrupos(ImageID, Function(zona)
                                         Dim tamaño = zona.Width >= w \ 50 AndAlso zona.Width <= w \ 10 AndAlso Math.Abs(zona.Width - zona.Height) <= zona.Width \ 4
                                         Dim margen = ((Margins And HolePunchMargins.MarginLeft) <> 0 AndAlso zona.Right <= w \ 8) OrElse
                                                      ((Margins And HolePunchMargins.MarginRight) <> 0 AndAlso zona.Left >= w - w \ 8) OrElse
                                                      ((Margins And HolePunchMargins.MarginTop) <> 0 AndAlso zona.Bottom <= h \ 8) OrElse
                                                      ((Margins And HolePunchMargins.MarginBottom) <> 0 AndAlso zona.Top >= h - h \ 8)
                                         Return tamaño AndAlso margen
                                     End Function)
    End Function

    ''' <summary>Each group of 8-connected black pixels whose bounds pass the test turns white.</summary>
    Private Function QuitarGrupos(ByVal ImageID As Integer, ByVal Quitar As Func(Of Rectangle, Boolean)) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Dim negro = Negros(img), w = negro.GetLength(0), h = negro.GetLength(1)
        Dim visto(w - 1, h - 1) As Boolean
        For y = 0 To h - 1
            For x = 0 To w - 1
                If Not negro(x, y) OrElse visto(x, y) Then Continue For
                Dim grupo As New List(Of Point), pila As New Stack(Of Point)
                pila.Push(New Point(x, y)) : visto(x, y) = True
                Dim x0 = x, y0 = y, x1 = x, y1 = y
                While pila.Count > 0
                    Dim q = pila.Pop()
                    grupo.Add(q)
                    x0 = Math.Min(x0, q.X) : x1 = Math.Max(x1, q.X) : y0 = Math.Min(y0, q.Y) : y1 = Math.Max(y1, q.Y)
                    For Each v In Vecinos8
                        Dim n As New Point(q.X + v.X, q.Y + v.Y)
                        If n.X >= 0 AndAlso n.X < w AndAlso n.Y >= 0 AndAlso n.Y < h AndAlso negro(n.X, n.Y) AndAlso Not visto(n.X, n.Y) Then
                            visto(n.X, n.Y) = True : pila.Push(n)
                        End If
                    Next
                End While
                If Quitar(Rectangle.FromLTRB(x0, y0, x1 + 1, y1 + 1)) Then grupo.ForEach(Sub(q) negro(q.X, q.Y) = False)
            Next
        Next
        Pintar(img, negro)
        Return Estado
    End Function

    ''' <summary>White runs of up to 2 pixels between black ones turn black, along rows (H) or columns (V).</summary>
    Public Function FxBitonalFillHolesH(ByVal ImageID As Integer) As GdPictureStatus
        Return RellenarHuecos(ImageID, True, False)
    End Function

    Public Function FxBitonalFillHolesV(ByVal ImageID As Integer) As GdPictureStatus
        Return RellenarHuecos(ImageID, False, True)
    End Function

    Public Function FxBitonalFillHolesHV(ByVal ImageID As Integer) As GdPictureStatus
        Return RellenarHuecos(ImageID, True, True)
    End Function

    Private Function RellenarHuecos(ByVal ImageID As Integer, ByVal Filas As Boolean, ByVal Columnas As Boolean) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Dim negro = Negros(img), w = negro.GetLength(0), h = negro.GetLength(1)
        For y = 0 To h - 1
            For x = 0 To w - 1
                If negro(x, y) Then Continue For
                For largo = 1 To 2
                    If (Filas AndAlso x > 0 AndAlso x + largo < w AndAlso negro(x - 1, y) AndAlso negro(x + largo, y)) OrElse
                       (Columnas AndAlso y > 0 AndAlso y + largo < h AndAlso negro(x, y - 1) AndAlso negro(x, y + largo)) Then negro(x, y) = True : Exit For
                Next
            Next
        Next
        Pintar(img, negro)
        Return Estado
    End Function

    ''' <summary>Black runs longer than a quarter of the page's width (height) turn white.</summary>
    Public Function RemoveLines(ByVal ImageID As Integer, ByVal Orientation As LineRemoveOrientation) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Dim negro = Negros(img), w = negro.GetLength(0), h = negro.GetLength(1), lineas = DirectCast(negro.Clone(), Boolean(,))
        If (Orientation And LineRemoveOrientation.Horizontal) <> 0 Then
            For y = 0 To h - 1
                Dim inicio = 0
                For x = 0 To w
                    If x < w AndAlso negro(x, y) Then Continue For
                    If x - inicio > w \ 4 Then
                        For i = inicio To x - 1 : lineas(i, y) = False : Next
                    End If
                    inicio = x + 1
                Next
            Next
        End If
        If (Orientation And LineRemoveOrientation.Vertical) <> 0 Then
            For x = 0 To w - 1
                Dim inicio = 0
                For y = 0 To h
                    If y < h AndAlso negro(x, y) Then Continue For
                    If y - inicio > h \ 4 Then
                        For i = inicio To y - 1 : lineas(x, i) = False : Next
                    End If
                    inicio = y + 1
                Next
            Next
        End If
        Pintar(img, lineas)
        Return Estado
    End Function

    ''' <summary>Not rebuilt: no served package measures a page's skew. The page is left as it is.</summary>
    Public Function AutoDeskew(ByVal ImageID As Integer, Optional ByVal MaxAngle As Double = 10, Optional ByVal BackColor As Color = Nothing,
                               Optional ByVal AngleStep As Single = 0.1, Optional ByVal Optimistic As Boolean = False) As GdPictureStatus
        ' Only the lookup is done, so a bad id still sets Estado. MaxAngle, BackColor, AngleStep
        ' and Optimistic are all ignored here, unlike GdPicture, whose AutoDeskew measures the
        ' skew and rotates the page upright.
        Buscar(ImageID)
        Return Estado
    End Function

    ''' <summary>Crops the margins of the colour of the page's top-left pixel (within 2% of the range).</summary>
    Public Function CropBorders(ByVal ImageID As Integer, Optional ByVal Confidence As Single = 98, Optional ByVal Reference As ReferencePoint = ReferencePoint.ReferencePointTopLeft,
                                Optional ByVal Context As ImagingContext = ImagingContext.ContextDocument) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Dim fondo = Gris(img.Pagina.GetPixel(0, 0).ToArgb())
        ' Confidence, Reference and Context are ignored. The margin colour is always the top-left
        ' pixel's grey, with a fixed tolerance of 5 levels. In GdPicture, by contrast, Confidence
        ' sets how strict the border detection is.
        Return RecortarMargen(ImageID, Function(c) Math.Abs(Gris(c) - fondo) <= 5)
    End Function

    ''' <summary>Crops the black margins (rows and columns that are all black); a page that is all margin stays.</summary>
    Public Function CropBlackBordersEx(ByVal ImageID As Integer, Optional ByVal Confidence As Integer = 98, Optional ByVal SkipLinesCount As Integer = 0) As GdPictureStatus
        ' Confidence and SkipLinesCount are ignored here: a row or column is margin only when
        ' every pixel in it is under grey 128.
        Return RecortarMargen(ImageID, Function(c) Gris(c) < 128)
    End Function

    Private Function RecortarMargen(ByVal ImageID As Integer, ByVal Margen As Func(Of Integer, Boolean)) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Dim p = img.Pagina, argb = Pixeles(p), w = p.Width, h = p.Height
        Dim fila = Function(y As Integer) Enumerable.Range(0, w).All(Function(x) Margen(argb(y * w + x)))
        Dim columna = Function(x As Integer) Enumerable.Range(0, h).All(Function(y) Margen(argb(y * w + x)))
        Dim arriba = 0, abajo = h - 1, izquierda = 0, derecha = w - 1
        While arriba < abajo AndAlso fila(arriba) : arriba += 1 : End While
        While abajo > arriba AndAlso fila(abajo) : abajo -= 1 : End While
        While izquierda < derecha AndAlso columna(izquierda) : izquierda += 1 : End While
        While derecha > izquierda AndAlso columna(derecha) : derecha -= 1 : End While
        If arriba = abajo AndAlso fila(arriba) Then Return Estado
        Return Crop(ImageID, izquierda, arriba, derecha - izquierda + 1, abajo - arriba + 1)
    End Function
#End Region

End Class

Public Enum BitonalReduction
    BitonalReductionStucki = 0
    BitonalReductionLanczos = 5
End Enum

Public Enum BlobRemoveMode
    FavorQuality = 0
    FavorSpeed = 1
    BlobRemoveModeFavorSpeed = 1
End Enum

<Flags>
Public Enum HolePunchMargins
    MarginLeft = 1
    MarginTop = 2
    MarginRight = 4
    MarginBottom = 8
    MarginAll = 15
    HolePunchMarginAll = 15
End Enum

<Flags>
Public Enum LineRemoveOrientation
    Horizontal = 1
    Vertical = 2
    LineRemoveHorizontal = 1
    LineRemoveVertical = 2
    LineRemoveOrientationFull = 3
End Enum

Public Enum ReferencePoint
    ReferencePointTopLeft = 0
    ReferencePointPercentage = 1
End Enum

Public Enum ImagingContext
    ContextDocument = 0
End Enum
