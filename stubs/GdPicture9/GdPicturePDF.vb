' Stand-in for GdPicture.NET 9's GdPicturePDF (not to be had): one PDF document at a time, read,
' drawn on and written through PDFsharp; fonts found by fontconfig (fc-match). Only the members the
' suite calls.
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Public Class GdPicturePDF

    ''' <summary>PDFsharp takes fonts as files: fontconfig names the file of a family and style.</summary>
    Private Class ResolutorFuentes
        Implements IFontResolver

        Public Function ResolveTypeface(ByVal familyName As String, ByVal isBold As Boolean, ByVal isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Dim info As New ProcessStartInfo("fc-match", String.Format("-f %{{file}} ""{0}:weight={1}:slant={2}""", familyName, If(isBold, "bold", "regular"), If(isItalic, "italic", "roman"))) With {
                .UseShellExecute = False, .RedirectStandardOutput = True}
            Using p = Process.Start(info)
                Dim archivo = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                Return If(File.Exists(archivo), New FontResolverInfo(archivo), Nothing)
            End Using
        End Function

        Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
            Return File.ReadAllBytes(faceName)
        End Function
    End Class

    Shared Sub New()
        GlobalFontSettings.FontResolver = New ResolutorFuentes()
    End Sub

    Private Documento As PdfDocument
    Private Ruta As String
    Private Pagina As PdfPage
    Private Cifrado As Boolean
    Private Comprimir As Boolean
    Private Origen As PdfOrigin = PdfOrigin.PdfOriginBottomLeft
    Private Unidad As PdfMeasurementUnit = PdfMeasurementUnit.PdfMeasurementUnitPoint
    Private ReadOnly Fuentes As New Dictionary(Of String, Tuple(Of String, XFontStyle, Boolean))
    Private ReadOnly Imagenes As New Dictionary(Of String, XImage)
    Private TamTexto As Single = 12
    Private ColorRelleno As XColor = XColors.Black
    Private Estado As GdPictureStatus = GdPictureStatus.OK

    Public Function GetStat() As GdPictureStatus
        Return Estado
    End Function

    ''' <summary>
    ''' Reads the whole file (it is not held open). A file that needs a password loads as encrypted,
    ''' with no document until SetPassword gives the right one.
    ''' </summary>
    Public Function LoadFromFile(ByVal FilePath As String, ByVal LoadInMemory As Boolean) As GdPictureStatus
        CloseDocument()
        If Not File.Exists(FilePath) Then
            Estado = GdPictureStatus.FileNotFound
            Return Estado
        End If
        Ruta = FilePath
        Estado = GdPictureStatus.OK
        Try
            Abrir("")
        Catch ex As PdfReaderException When ex.Message.IndexOf("password", StringComparison.OrdinalIgnoreCase) >= 0
            Cifrado = True
        Catch ex As Exception
            Estado = GdPictureStatus.GenericError
        End Try
        Return Estado
    End Function

    Private Sub Abrir(ByVal Clave As String)
        Documento = PdfReader.Open(Ruta, Clave, PdfDocumentOpenMode.Modify)
        Pagina = If(Documento.PageCount > 0, Documento.Pages(0), Nothing)
    End Sub

    Public Function IsEncrypted() As Boolean
        Return Cifrado
    End Function

    ''' <summary>Opens the encrypted file with the password; False when it is not the right one.</summary>
    Public Function SetPassword(ByVal Password As String) As Boolean
        Try
            Abrir(Password)
            Estado = GdPictureStatus.OK
            Return True
        Catch ex As Exception
            Estado = GdPictureStatus.PdfPasswordRequired
            Return False
        End Try
    End Function

    Public Function CloseDocument() As GdPictureStatus
        If Documento IsNot Nothing Then Documento.Dispose()
        Documento = Nothing
        Pagina = Nothing
        Cifrado = False
        Fuentes.Clear()
        Imagenes.Clear()
        Estado = GdPictureStatus.OK
        Return Estado
    End Function

    Public Function GetPageCount() As Integer
        Return If(Documento Is Nothing, 0, Documento.PageCount)
    End Function

    ''' <summary>Page numbers start at 1.</summary>
    Public Function SelectPage(ByVal PageNo As Integer) As GdPictureStatus
        If PageNo < 1 OrElse PageNo > GetPageCount() Then
            Estado = GdPictureStatus.InvalidParameter
        Else
            Pagina = Documento.Pages(PageNo - 1)
            Estado = GdPictureStatus.OK
        End If
        Return Estado
    End Function

    ''' <summary>The selected page's /Rotate as 0, 90, 180 or 270.</summary>
    Public Function GetPageRotation() As Integer
        If Pagina Is Nothing Then Return 0
        Return ((Pagina.Rotate Mod 360) + 360) Mod 360
    End Function

    Public Sub SetOrigin(ByVal Origin As PdfOrigin)
        Origen = Origin
    End Sub

    Public Sub SetMeasurementUnit(ByVal Unit As PdfMeasurementUnit)
        Unidad = Unit
    End Sub

    Public Sub SetTextMode(ByVal TextMode As PdfTextMode)
    End Sub

    Public Sub SetTextSize(ByVal TextSize As Single)
        TamTexto = TextSize
    End Sub

    ''' <summary>CMYK, each from 0 to 255: (0, 0, 0, 255) is black.</summary>
    Public Sub SetFillColor(ByVal Cyan As Byte, ByVal Magenta As Byte, ByVal Yellow As Byte, ByVal Black As Byte)
        ColorRelleno = XColor.FromCmyk(Cyan / 255.0, Magenta / 255.0, Yellow / 255.0, Black / 255.0)
    End Sub

    Public Sub EnableCompression(ByVal Enable As Boolean)
        Comprimir = Enable
    End Sub

    ''' <summary>Adds a font of the document; returns its resource name, or "" when there is no name.</summary>
    Public Function AddTrueTypeFont(ByVal FontName As String, ByVal Bold As Boolean, ByVal Italic As Boolean, ByVal Embedded As Boolean) As String
        If String.IsNullOrEmpty(FontName) OrElse Documento Is Nothing Then
            Estado = GdPictureStatus.InvalidParameter
            Return ""
        End If
        Dim id = "F" & Fuentes.Count
        Fuentes(id) = Tuple.Create(FontName, If(Bold, XFontStyle.Bold, XFontStyle.Regular) Or If(Italic, XFontStyle.Italic, XFontStyle.Regular), Embedded)
        Estado = GdPictureStatus.OK
        Return id
    End Function

    Public Function DrawText(ByVal FontResName As String, ByVal DstX As Single, ByVal DstY As Single, ByVal Text As String) As GdPictureStatus
        Return DrawRotatedText(FontResName, DstX, DstY, Text, 0)
    End Function

    ''' <summary>
    ''' Draws the text on the selected page with its top-left corner at (DstX, DstY), measured in the
    ''' current unit inwards from the current origin of the page as it is stored (before /Rotate), and
    ''' turned Angle degrees counter-clockwise about that point.
    ''' </summary>
    Public Function DrawRotatedText(ByVal FontResName As String, ByVal DstX As Single, ByVal DstY As Single, ByVal Text As String, ByVal Angle As Single) As GdPictureStatus
        If Pagina Is Nothing OrElse Not Fuentes.ContainsKey(FontResName) Then
            Estado = GdPictureStatus.InvalidParameter
            Return Estado
        End If
        Dim f = Fuentes(FontResName)
        Return Dibujar(DstX, DstY, Angle,
                       Sub(g, punto)
                           Dim opciones As New XPdfFontOptions(PdfFontEncoding.WinAnsi, If(f.Item3, PdfFontEmbedding.Always, PdfFontEmbedding.None))
                           g.DrawString(Text, New XFont(f.Item1, TamTexto, f.Item2, opciones), New XSolidBrush(ColorRelleno), punto, XStringFormats.TopLeft)
                       End Sub)
    End Function

    ''' <summary>Adds the image of that id to the document; with DrawImage it also covers a new last page of the image's size, then selected.</summary>
    Public Function AddImageFromGdPictureImage(ByVal ImageID As Integer, ByVal ImageMask As Boolean, ByVal DrawImage As Boolean) As String
        Dim img = New GdPictureImaging().Buscar(ImageID)
        If img Is Nothing OrElse Documento Is Nothing Then
            Estado = GdPictureStatus.InvalidParameter
            Return ""
        End If
        Dim id = "Image" & Imagenes.Count
        Imagenes(id) = GdPictureImaging.ComoXImage(img.Pagina)
        Estado = GdPictureStatus.OK
        If DrawImage Then
            Pagina = Documento.AddPage()
            Pagina.Width = XUnit.FromPoint(img.Pagina.Width * 72.0 / img.Pagina.HorizontalResolution)
            Pagina.Height = XUnit.FromPoint(img.Pagina.Height * 72.0 / img.Pagina.VerticalResolution)
            Dim a = Origen, u = Unidad
            Origen = PdfOrigin.PdfOriginTopLeft : Unidad = PdfMeasurementUnit.PdfMeasurementUnitPoint
            Me.DrawImage(id, 0, 0, CSng(Pagina.Width.Point), CSng(Pagina.Height.Point))
            Origen = a : Unidad = u
        End If
        Return id
    End Function

    ''' <summary>Draws an added image with its top-left corner at (DstX, DstY), as DrawRotatedText places text.</summary>
    Public Function DrawImage(ByVal ImageResName As String, ByVal DstX As Single, ByVal DstY As Single, ByVal Width As Single, ByVal Height As Single) As GdPictureStatus
        If Pagina Is Nothing OrElse Not Imagenes.ContainsKey(ImageResName) Then
            Estado = GdPictureStatus.InvalidParameter
            Return Estado
        End If
        Dim k = Puntos(1)
        Return Dibujar(DstX, DstY, 0, Sub(g, punto) g.DrawImage(Imagenes(ImageResName), punto.X, punto.Y, Width * k, Height * k))
    End Function

    Private Function Puntos(ByVal Valor As Double) As Double
        Select Case Unidad
            Case PdfMeasurementUnit.PdfMeasurementUnitMillimeter : Return Valor * 72 / 25.4
            Case PdfMeasurementUnit.PdfMeasurementUnitCentimeter : Return Valor * 72 / 2.54
            Case PdfMeasurementUnit.PdfMeasurementUnitInch : Return Valor * 72
            Case Else : Return Valor
        End Select
    End Function

    ''' <summary>
    ''' Draws on the selected page in its stored orientation (PDFsharp would turn a rotated page), at
    ''' the point measured from the origin, turned Angle degrees counter-clockwise.
    ''' </summary>
    Private Function Dibujar(ByVal X As Single, ByVal Y As Single, ByVal Angle As Single, ByVal Accion As Action(Of XGraphics, XPoint)) As GdPictureStatus
        Dim ancho = Pagina.MediaBox.Width, alto = Pagina.MediaBox.Height
        Dim px = Puntos(X), py = Puntos(Y)
        If Origen = PdfOrigin.PdfOriginTopRight OrElse Origen = PdfOrigin.PdfOriginBottomRight Then px = ancho - px
        If Origen = PdfOrigin.PdfOriginBottomLeft OrElse Origen = PdfOrigin.PdfOriginBottomRight Then py = alto - py
        Dim orientacion = Pagina.Orientation
        Pagina.Orientation = PageOrientation.Portrait
        Try
            Using g = XGraphics.FromPdfPage(Pagina)
                Dim punto As New XPoint(px, py)
                g.RotateAtTransform(-Angle, punto)
                Accion(g, punto)
            End Using
            Estado = GdPictureStatus.OK
        Catch ex As Exception
            Estado = GdPictureStatus.GenericError
        Finally
            Pagina.Orientation = orientacion
        End Try
        Return Estado
    End Function

    ''' <summary>
    ''' Writes the whole document to the file (PDFsharp does not append an incremental update), with
    ''' content streams compressed if EnableCompression asked so.
    ''' </summary>
    Public Function SaveToFileInc(ByVal FilePath As String) As GdPictureStatus
        If Documento Is Nothing Then
            Estado = GdPictureStatus.InvalidParameter
            Return Estado
        End If
        Try
            Documento.Options.CompressContentStreams = Comprimir
            Documento.Save(FilePath)
            Estado = GdPictureStatus.OK
        Catch ex As Exception
            Estado = GdPictureStatus.GenericError
        End Try
        Return Estado
    End Function

End Class
