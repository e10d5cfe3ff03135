' Stand-in for GdPicture.NET 9 (not to be had): the members of GdPicturePDF that 002 (DigiPreview)
' calls beside those of GdPicturePDF.vb, through PDFsharp: new documents, pages (delete, move,
' rotate, copy from another document, merge), information, the page's images (count, name, size,
' depth, extracted when stored as JPEG or as 8-bit grey or RGB, replaced), text and shapes found in
' the page's content, signature fields and the PDF/A part declared in the metadata. PDFsharp writes
' no PDF/A: NewPDF(True) makes a plain PDF. Image compression is left to PDFsharp (the choices are
' kept). A PDF renderer is not rebuilt: a page renders as its only image, else as a white page.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.Advanced
Imports PdfSharp.Pdf.IO

Partial Public Class GdPicturePDF
    Implements IDisposable

    Private CompresionBitonal As PdfCompression
    Private CompresionColor As PdfCompression
    Private CalidadJpeg As Integer = 75

    ''' <summary>The selected page's size in points.</summary>
    Friend Function TamañoPagina() As SizeF
        If Pagina Is Nothing Then Return SizeF.Empty
        Return New SizeF(CSng(Pagina.Width.Point), CSng(Pagina.Height.Point))
    End Function

    Private Function Hecho(ByVal Ok As Boolean) As GdPictureStatus
        Estado = If(Ok, GdPictureStatus.OK, GdPictureStatus.InvalidParameter)
        Return Estado
    End Function

    ''' <summary>A new empty document (PDFsharp makes no PDF/A: the flag changes nothing).</summary>
    Public Function NewPDF(Optional ByVal PDFA As Boolean = False) As Boolean
        CloseDocument()
        Documento = New PdfDocument()
        Return Hecho(True) = GdPictureStatus.OK
    End Function

    Public Sub SetTitle(ByVal Title As String)
        If Documento IsNot Nothing Then Documento.Info.Title = Title
    End Sub

    Public Sub SetAuthor(ByVal Author As String)
        If Documento IsNot Nothing Then Documento.Info.Author = Author
    End Sub

    Public Sub SetSubject(ByVal Subject As String)
        If Documento IsNot Nothing Then Documento.Info.Subject = Subject
    End Sub

    Public Sub SetProducer(ByVal Producer As String)
        If Documento IsNot Nothing Then Documento.Info.Creator = Producer
    End Sub

    Public Sub SetCompressionForBitonalImage(ByVal Compression As PdfCompression)
        CompresionBitonal = Compression
    End Sub

    Public Sub SetCompressionForColorImage(ByVal Compression As PdfCompression)
        CompresionColor = Compression
    End Sub

    Public Sub SetJpegQuality(ByVal Quality As Integer)
        CalidadJpeg = Quality
    End Sub

    ''' <summary>Each drawing here opens and closes its own graphics state, so there is none to keep.</summary>
    Public Function SaveGraphicsState() As GdPictureStatus
        Return Hecho(True)
    End Function

    Public Function ResetGraphicsState() As GdPictureStatus
        Return Hecho(True)
    End Function

    Public Function SaveToFile(ByVal FilePath As String, Optional ByVal PackDocument As Boolean = False) As GdPictureStatus
        Return SaveToFileInc(FilePath)
    End Function

    Public Function GetCurrentPage() As Integer
        If Pagina Is Nothing Then Return 0
        For i = 0 To Documento.PageCount - 1
            If Documento.Pages(i) Is Pagina Then Return i + 1
        Next
        Return 0
    End Function

    Public Function GetPageWidth() As Single
        Return TamañoPagina().Width
    End Function

    Public Function GetPageHeight() As Single
        Return TamañoPagina().Height
    End Function

    ''' <summary>Deletes page PageNo (from 1); the first page is selected.</summary>
    Public Function DeletePage(ByVal PageNo As Integer) As GdPictureStatus
        If PageNo < 1 OrElse PageNo > GetPageCount() Then Return Hecho(False)
        Documento.Pages.RemoveAt(PageNo - 1)
        Pagina = If(Documento.PageCount > 0, Documento.Pages(0), Nothing)
        Return Hecho(True)
    End Function

    ''' <summary>Moves page From to position To (both from 1).</summary>
    Public Function MovePage(ByVal From As Integer, ByVal [To] As Integer) As GdPictureStatus
        If From < 1 OrElse [To] < 1 OrElse From > GetPageCount() OrElse [To] > GetPageCount() Then Return Hecho(False)
        Documento.Pages.MovePage(From - 1, [To] - 1)
        Return Hecho(True)
    End Function

    ''' <summary>Turns the selected page clockwise by the angle (a multiple of 90).</summary>
    Public Function RotatePage(ByVal Angle As Integer) As GdPictureStatus
        If Pagina Is Nothing Then Return Hecho(False)
        Pagina.Rotate = (((Pagina.Rotate + Angle) Mod 360) + 360) Mod 360
        Return Hecho(True)
    End Function

    ''' <summary>The document as PDFsharp imports pages from it (a copy read in import mode).</summary>
    Private Function ParaImportar() As PdfDocument
        Dim s As New MemoryStream()
        Documento.Save(s, False)
        s.Position = 0
        Return PdfReader.Open(s, PdfDocumentOpenMode.Import)
    End Function

    ''' <summary>Appends a copy of page PageNo of the other document; the copy is selected.</summary>
    Public Function ClonePage(ByVal FromPDF As GdPicturePDF, ByVal PageNo As Integer) As GdPictureStatus
        If Documento Is Nothing OrElse FromPDF Is Nothing OrElse PageNo < 1 OrElse PageNo > FromPDF.GetPageCount() Then Return Hecho(False)
        Pagina = Documento.AddPage(FromPDF.ParaImportar().Pages(PageNo - 1))
        Return Hecho(True)
    End Function

    ''' <summary>A new document with every page of the documents, in order.</summary>
    Public Function MergeDocuments(ByVal Documents As GdPicturePDF()) As GdPicturePDF
        Dim unido As New GdPicturePDF()
        unido.NewPDF()
        For Each d In Documents.Where(Function(x) x IsNot Nothing AndAlso x.GetPageCount() > 0)
            For i = 1 To d.GetPageCount()
                unido.ClonePage(d, i)
            Next
        Next
        Estado = unido.GetStat()
        Return unido
    End Function

    Public Function Merge2Documents(ByVal Document1 As GdPicturePDF, ByVal Document2 As GdPicturePDF) As GdPicturePDF
        Return MergeDocuments({Document1, Document2})
    End Function

    ''' <summary>The part (1, 2, 3) that the document's XMP metadata declares as pdfaid:part; 0 for none.</summary>
    Public Function GetPDFAConformance() As Integer
        Dim metadatos = If(Documento Is Nothing, Nothing, Documento.Internals.Catalog.Elements.GetDictionary("/Metadata"))
        If metadatos Is Nothing OrElse metadatos.Stream Is Nothing Then Return 0
        Dim m = Regex.Match(Text.Encoding.UTF8.GetString(metadatos.Stream.UnfilteredValue), "pdfaid:part(?:>|=[""'])(\d)")
        Return If(m.Success, CInt(m.Groups(1).Value), 0)
    End Function

    ''' <summary>The document's signature fields (/FT /Sig).</summary>
    Private Function Firmas() As List(Of PdfDictionary)
        Dim lista As New List(Of PdfDictionary)
        Dim formulario = If(Documento Is Nothing, Nothing, Documento.Internals.Catalog.Elements.GetDictionary("/AcroForm"))
        Dim campos = If(formulario Is Nothing, Nothing, formulario.Elements.GetArray("/Fields"))
        If campos Is Nothing Then Return lista
        For i = 0 To campos.Elements.Count - 1
            Dim campo = TryCast(campos.Elements.GetObject(i), PdfDictionary)
            If campo IsNot Nothing AndAlso campo.Elements.GetName("/FT") = "/Sig" AndAlso campo.Elements.ContainsKey("/V") Then lista.Add(campo)
        Next
        Return lista
    End Function

    Public Function GetSignatureCount() As Integer
        Return Firmas().Count
    End Function

    ''' <summary>Takes the value (the signature) out of signature field SignatureIdx (from 0) of those signed when counted.</summary>
    Public Function RemoveSignature(ByVal SignatureIdx As Integer) As GdPictureStatus
        Dim lista = Firmas()
        If SignatureIdx < 0 OrElse SignatureIdx >= lista.Count Then Return Hecho(False)
        lista(SignatureIdx).Elements.Remove("/V")
        Return Hecho(True)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseDocument()
    End Sub

#Region "The selected page's content"
    ''' <summary>The operators and operands of the selected page's content streams, as text.</summary>
    Private Function Contenido() As String
        If Pagina Is Nothing Then Return ""
        Dim texto As New Text.StringBuilder
        For i = 0 To Pagina.Contents.Elements.Count - 1
            Dim flujo = TryCast(Pagina.Contents.Elements.GetObject(i), PdfDictionary)
            If flujo IsNot Nothing AndAlso flujo.Stream IsNot Nothing Then texto.AppendLine(Text.Encoding.GetEncoding(28591).GetString(flujo.Stream.UnfilteredValue))
        Next
        Return texto.ToString()
    End Function

    Public Function PageHasText() As Boolean
        Return Regex.IsMatch(Contenido(), "(\)|\]|>)\s*(Tj|TJ|'|"")(\s|$)")
    End Function

    ''' <summary>A path that is stroked or filled.</summary>
    Public Function PageHasShape() As Boolean
        Return Regex.IsMatch(Contenido(), "\s(re|l|c|v|y)\s+(.*\s)?(S|s|f|F|f\*|B|B\*|b|b\*)(\s|$)")
    End Function

    ''' <summary>The literal strings the page shows (Tj, TJ), one line each; hex strings (glyph ids) are not read.</summary>
    Public Function GetPageText() As String
        Dim texto As New Text.StringBuilder
        For Each m As Match In Regex.Matches(Contenido(), "(\((?:\\.|[^\\)])*\)|\[(?:[^\]])*\])\s*(Tj|TJ)")
            texto.AppendLine(String.Concat(Regex.Matches(m.Groups(1).Value, "\(((?:\\.|[^\\)])*)\)").Cast(Of Match)().Select(Function(s) Regex.Unescape(s.Groups(1).Value))))
        Next
        Return texto.ToString()
    End Function

    ''' <summary>The image XObjects of the selected page's resources, by resource name.</summary>
    Private Function ImagenesPagina() As List(Of KeyValuePair(Of String, PdfDictionary))
        Dim lista As New List(Of KeyValuePair(Of String, PdfDictionary))
        Dim objetos = If(Pagina Is Nothing, Nothing, Pagina.Resources.Elements.GetDictionary("/XObject"))
        If objetos Is Nothing Then Return lista
        For Each nombre In objetos.Elements.Keys
            Dim objeto = TryCast(objetos.Elements.GetObject(nombre), PdfDictionary)
            If objeto IsNot Nothing AndAlso objeto.Elements.GetName("/Subtype") = "/Image" Then lista.Add(New KeyValuePair(Of String, PdfDictionary)(nombre.TrimStart("/"c), objeto))
        Next
        Return lista
    End Function

    Public Function GetPageImageCount() As Integer
        Return ImagenesPagina().Count
    End Function

    ''' <summary>True for a page that is one image and nothing else.</summary>
    Public Function IsPageImage() As Boolean
        Return GetPageImageCount() = 1 AndAlso Not PageHasText() AndAlso Not PageHasShape()
    End Function

    Public Function GetPageImageResName(ByVal ImageIdx As Integer) As String
        Dim lista = ImagenesPagina()
        Return If(ImageIdx >= 0 AndAlso ImageIdx < lista.Count, lista(ImageIdx).Key, "")
    End Function

    Public Function GetPageImageSize(ByVal ImageIdx As Integer, ByRef Width As Integer, ByRef Height As Integer) As GdPictureStatus
        Dim lista = ImagenesPagina()
        If ImageIdx < 0 OrElse ImageIdx >= lista.Count Then Return Hecho(False)
        Width = lista(ImageIdx).Value.Elements.GetInteger("/Width")
        Height = lista(ImageIdx).Value.Elements.GetInteger("/Height")
        Return Hecho(True)
    End Function

    ''' <summary>Bits per pixel: bits per component times the components of its colour space (1 for a mask).</summary>
    Public Function GetPageImageBitDepth(ByVal ImageIdx As Integer) As Integer
        Dim lista = ImagenesPagina()
        If ImageIdx < 0 OrElse ImageIdx >= lista.Count Then Return 0
        Dim imagen = lista(ImageIdx).Value
        If imagen.Elements.GetBoolean("/ImageMask") Then Return 1
        Dim componentes = If(imagen.Elements.GetName("/ColorSpace") = "/DeviceRGB", 3, If(imagen.Elements.GetName("/ColorSpace") = "/DeviceCMYK", 4, 1))
        Return imagen.Elements.GetInteger("/BitsPerComponent") * componentes
    End Function

    ''' <summary>Image ImageNo (from 1) of the page as a new image; 0 when it is stored in a way not read here.</summary>
    Public Function ExtractPageImage(ByVal ImageNo As Integer) As Integer
        Dim lista = ImagenesPagina()
        If ImageNo < 1 OrElse ImageNo > lista.Count Then
            Hecho(False)
            Return 0
        End If
        Dim mapa = Leer(lista(ImageNo - 1).Value)
        If mapa Is Nothing Then
            Estado = GdPictureStatus.UnknownImageFormat
            Return 0
        End If
        Dim ancho = TamañoPagina().Width
        Dim dpi = If(ancho > 0, mapa.Width * 72 / ancho, 96)
        mapa.SetResolution(dpi, dpi)
        Estado = GdPictureStatus.OK
        Dim imaging As New GdPictureImaging()
        Dim id = imaging.CrearImagen(mapa)
        If GetPageImageBitDepth(ImageNo - 1) = 1 Then GdPictureImaging.Imagenes(id).Bitonal(0) = True
        Return id
    End Function

    ''' <summary>A JPEG stream, or an 8-bit grey, RGB or 1-bit image whose filters PDFsharp decodes.</summary>
    Private Shared Function Leer(ByVal Imagen As PdfDictionary) As Bitmap
        Dim filtro = Imagen.Elements("/Filter")
        If filtro IsNot Nothing AndAlso filtro.ToString().Contains("DCTDecode") Then
            Using s As New MemoryStream(Imagen.Stream.Value), origen = Image.FromStream(s)
                Return New Bitmap(origen)
            End Using
        End If
        Dim datos As Byte()
        Try
            datos = Imagen.Stream.UnfilteredValue
        Catch ex As Exception
            Return Nothing
        End Try
        Dim w = Imagen.Elements.GetInteger("/Width"), h = Imagen.Elements.GetInteger("/Height")
        Dim bits = If(Imagen.Elements.GetBoolean("/ImageMask"), 1, Imagen.Elements.GetInteger("/BitsPerComponent"))
        Dim componentes = If(Imagen.Elements.GetName("/ColorSpace") = "/DeviceRGB", 3, 1)
        Dim fila = (w * bits * componentes + 7) \ 8
        If datos.Length < fila * h OrElse Not (bits = 8 OrElse (bits = 1 AndAlso componentes = 1)) Then Return Nothing
        Dim argb(w * h - 1) As Integer
        For y = 0 To h - 1
            For x = 0 To w - 1
                If bits = 1 Then
                    Dim v = If((datos(y * fila + x \ 8) >> (7 - x Mod 8) And 1) = 1, 255, 0)
                    argb(y * w + x) = &HFF000000 Or (v << 16) Or (v << 8) Or v
                ElseIf componentes = 3 Then
                    Dim i = y * fila + x * 3
                    argb(y * w + x) = &HFF000000 Or (CInt(datos(i)) << 16) Or (CInt(datos(i + 1)) << 8) Or datos(i + 2)
                Else
                    Dim v As Integer = datos(y * fila + x)
                    argb(y * w + x) = &HFF000000 Or (v << 16) Or (v << 8) Or v
                End If
            Next
        Next
        Dim mapa As New Bitmap(w, h, PixelFormat.Format32bppArgb)
        Dim bloque = mapa.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
        Marshal.Copy(argb, 0, bloque.Scan0, argb.Length)
        mapa.UnlockBits(bloque)
        Return mapa
    End Function

    ''' <summary>The page's only image, when it is read here, at the resolution; else a white page (RenderPageToGdPictureImage).</summary>
    Public Function RenderPageToGdPictureImageEx(ByVal Dpi As Single, ByVal RenderFormFields As Boolean) As Integer
        If GetPageImageCount() = 1 Then
            Dim id = ExtractPageImage(1)
            If id <> 0 Then
                Dim imaging As New GdPictureImaging()
                Dim tamaño = TamañoPagina()
                Dim pagina = imaging.CreateNewGdPictureImage(CInt(tamaño.Width * Dpi / 72), CInt(tamaño.Height * Dpi / 72), 24, Color.White)
                imaging.DrawGdPictureImage(id, pagina, 0, 0, imaging.GetWidth(pagina), imaging.GetHeight(pagina))
                imaging.SetHorizontalResolution(pagina, Dpi) : imaging.SetVerticalResolution(pagina, Dpi)
                imaging.ReleaseGdPictureImage(id)
                Return pagina
            End If
        End If
        Return RenderPageToGdPictureImage(Dpi, RenderFormFields)
    End Function

    Public Function RenderPageToGdPictureImage(ByVal Dpi As Single, ByVal RenderFormFields As Boolean, ByVal RenderAnnotations As Boolean) As Integer
        Return RenderPageToGdPictureImageEx(Dpi, RenderFormFields)
    End Function

    ''' <summary>
    ''' The image resource of that name now holds the selected page of the image (drawn where the old
    ''' one was drawn): the new image is written on a page added for the moment and its resource moved.
    ''' </summary>
    Public Function ReplaceImage(ByVal ImageResName As String, ByVal ImageID As Integer, ByVal ImageMask As Boolean, Optional ByVal Recompress As Boolean = False) As GdPictureStatus
        Dim img = New GdPictureImaging().Buscar(ImageID)
        Dim objetos = If(Pagina Is Nothing, Nothing, Pagina.Resources.Elements.GetDictionary("/XObject"))
        If img Is Nothing OrElse objetos Is Nothing OrElse Not objetos.Elements.ContainsKey("/" & ImageResName) Then Return Hecho(False)
        Dim auxiliar = Documento.AddPage()
        Using g = XGraphics.FromPdfPage(auxiliar), imagen = GdPictureImaging.ComoXImage(img.Pagina)
            g.DrawImage(imagen, 0, 0)
        End Using
        Dim nuevos = auxiliar.Resources.Elements.GetDictionary("/XObject")
        objetos.Elements("/" & ImageResName) = nuevos.Elements(nuevos.Elements.Keys.First())
        Documento.Pages.Remove(auxiliar)
        Return Hecho(True)
    End Function
#End Region

End Class

Public Enum PdfCompression
    PdfCompressionNONE = 0
    PdfCompressionFlate = 1
    PdfCompressionJPEG = 2
    PdfCompressionCCITT4 = 3
End Enum
