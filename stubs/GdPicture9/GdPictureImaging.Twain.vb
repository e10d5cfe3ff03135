' Stand-in for the TWAIN members of GdPicture.NET 9's GdPictureImaging (no scanner, no TWAIN here), and
' the image members that 029 calls with them. The TWAIN sources are the subfolders of the folder that
' the environment variable TWAIN_SOURCES names, each a source under its folder's name; the image files
' of a source's folder, read in name order, are the pages in its feeder, one acquired image each, every
' time the source is opened. No folder: no TWAIN library. The stand-in source has no flatbed, no duplex,
' no driver window and no capabilities beyond resolution and pixel type.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class GdPictureImaging

    Private EstadoTwain As TwainStatus = TwainStatus.TwainNotLoaded
    Private ResultadoTwain As TwainResultCode = TwainResultCode.TwainSuccess
    Private FuentePorDefecto As String = ""
    Private ReadOnly Alimentador As New Queue(Of String)
    Private TipoPixel As TwainPixelType = TwainPixelType.TwainRGB
    Private Resolucion As Single
    ' A multi-page file being written, by the id it was started with: the image of its pages, its path, its compression.
    Private ReadOnly ArchivosMultiPagina As New Dictionary(Of Integer, Tuple(Of Integer, String, TiffCompression))

    ''' <summary>The sources' folders in name order, or Nothing when TWAIN_SOURCES names no folder.</summary>
    Private Shared Function FuentesTwain() As List(Of String)
        Dim carpeta = Environment.GetEnvironmentVariable("TWAIN_SOURCES")
        If String.IsNullOrEmpty(carpeta) OrElse Not Directory.Exists(carpeta) Then Return Nothing
        Return Directory.GetDirectories(carpeta).OrderBy(Function(d) d, StringComparer.OrdinalIgnoreCase).ToList()
    End Function

    Private Function CargarGestor() As Boolean
        If FuentesTwain() Is Nothing Then
            EstadoTwain = TwainStatus.TwainLibraryNotFound
            ResultadoTwain = TwainResultCode.TwainFailure
            Return False
        End If
        If EstadoTwain < TwainStatus.TwainManagerLoaded Then EstadoTwain = TwainStatus.TwainManagerLoaded
        Return True
    End Function

    Public Function TwainGetState() As TwainStatus
        Return EstadoTwain
    End Function

    Public Function TwainGetLastResultCode() As TwainResultCode
        Return ResultadoTwain
    End Function

    Public Function TwainGetSourceCount(ByVal hwnd As IntPtr) As Integer
        Return If(CargarGestor(), FuentesTwain().Count, 0)
    End Function

    ''' <summary>Sources are numbered from 1.</summary>
    Public Function TwainGetSourceName(ByVal hwnd As IntPtr, ByVal SourceNo As Integer) As String
        If Not CargarGestor() OrElse SourceNo < 1 OrElse SourceNo > FuentesTwain().Count Then Return ""
        Return Path.GetFileName(FuentesTwain()(SourceNo - 1))
    End Function

    ''' <summary>No dialog can be shown: the first source becomes the default one. False when there is none.</summary>
    Public Function TwainSelectSource(ByVal hwnd As IntPtr) As Boolean
        If TwainGetSourceCount(hwnd) = 0 Then
            ResultadoTwain = TwainResultCode.TwainOperationCancelled
            Return False
        End If
        FuentePorDefecto = TwainGetSourceName(hwnd, 1)
        ResultadoTwain = TwainResultCode.TwainSuccess
        Return True
    End Function

    Public Function TwainGetDefaultSourceName(ByVal hwnd As IntPtr) As String
        If FuentesTwain() IsNot Nothing AndAlso FuentesTwain().Any(Function(d) Path.GetFileName(d) = FuentePorDefecto) Then Return FuentePorDefecto
        Return TwainGetSourceName(hwnd, 1)
    End Function

    Public Function TwainOpenDefaultSource(ByVal hwnd As IntPtr) As Boolean
        Return TwainOpenSource(hwnd, TwainGetDefaultSourceName(hwnd))
    End Function

    ''' <summary>Opens the source of that name (any case) and loads its feeder with the folder's image files.</summary>
    Public Function TwainOpenSource(ByVal hwnd As IntPtr, ByVal SourceName As String) As Boolean
        If Not CargarGestor() Then Return False
        Dim carpeta = FuentesTwain().FirstOrDefault(Function(d) String.Equals(Path.GetFileName(d), SourceName, StringComparison.OrdinalIgnoreCase))
        If EstadoTwain >= TwainStatus.TwainSourceOpen OrElse carpeta Is Nothing Then
            ResultadoTwain = TwainResultCode.TwainFailure
            Return False
        End If
        Alimentador.Clear()
        For Each archivo In Directory.GetFiles(carpeta).OrderBy(Function(f) f, StringComparer.OrdinalIgnoreCase)
            Alimentador.Enqueue(archivo)
        Next
        EstadoTwain = TwainStatus.TwainSourceOpen
        ResultadoTwain = TwainResultCode.TwainSuccess
        Return True
    End Function

    Public Function TwainCloseSource() As Boolean
        If EstadoTwain < TwainStatus.TwainSourceOpen Then Return False
        Alimentador.Clear()
        EstadoTwain = TwainStatus.TwainManagerLoaded
        Return True
    End Function

    Public Function TwainCloseSourceManager(ByVal hwnd As IntPtr) As Boolean
        TwainCloseSource()
        If EstadoTwain = TwainStatus.TwainManagerLoaded Then EstadoTwain = TwainStatus.TwainLoaded
        Return True
    End Function

    Public Function TwainUnloadSourceManager(ByVal hwnd As IntPtr) As Boolean
        TwainCloseSourceManager(hwnd)
        EstadoTwain = TwainStatus.TwainNotLoaded
        Return True
    End Function

    ''' <summary>
    ''' The next page of the feeder as a new image, in the pixel type and resolution asked for; 0 with
    ''' TwainFailure when the feeder is empty. The state stays TwainTransferReady while pages are left.
    ''' </summary>
    Public Function TwainAcquireToGdPictureImage(ByVal hwnd As IntPtr) As Integer
        If EstadoTwain < TwainStatus.TwainSourceOpen OrElse Alimentador.Count = 0 Then
            ResultadoTwain = TwainResultCode.TwainFailure
            Return 0
        End If
        Dim id = Cargar(Alimentador.Dequeue())
        EstadoTwain = If(Alimentador.Count > 0, TwainStatus.TwainTransferReady, TwainStatus.TwainSourceOpen)
        If id = 0 Then
            ResultadoTwain = TwainResultCode.TwainFailure
            Return 0
        End If
        Dim img = Imagenes(id)
        For n As Integer = 0 To img.Paginas.Count - 1
            Dim p = img.Paginas(n)
            If Resolucion > 0 Then p.SetResolution(Resolucion, Resolucion)
            If TipoPixel <> TwainPixelType.TwainRGB Then
                Dim argb = Pixeles(p)
                For i As Integer = 0 To argb.Length - 1
                    Dim c = argb(i)
                    Dim tono = Gris(c)
                    If TipoPixel = TwainPixelType.TwainBW Then tono = If(tono < 128, 0, 255)
                    argb(i) = &HFF000000 Or (tono << 16) Or (tono << 8) Or tono
                Next
                EscribirPixeles(p, argb)
            End If
            img.Bitonal(n) = TipoPixel = TwainPixelType.TwainBW
        Next
        ResultadoTwain = TwainResultCode.TwainSuccess
        Return id
    End Function

    Private Shared Function Pixeles(ByVal p As Bitmap) As Integer()
        Dim argb(p.Width * p.Height - 1) As Integer
        Dim datos = p.LockBits(New Rectangle(0, 0, p.Width, p.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
        Marshal.Copy(datos.Scan0, argb, 0, argb.Length)
        p.UnlockBits(datos)
        Return argb
    End Function

    Public Function TwainSetResolution(ByVal Resolution As Single) As Boolean
        Resolucion = Resolution
        Return True
    End Function

    Public Function TwainSetPixelType(ByVal PixelType As TwainPixelType) As Boolean
        TipoPixel = PixelType
        Return True
    End Function

    ''' <summary>The bit depth follows the pixel type here.</summary>
    Public Function TwainSetBitDepth(ByVal BitDepth As Integer) As Boolean
        Return True
    End Function

    Public Function TwainSetHideUI(ByVal Hide As Boolean) As Boolean
        Return True
    End Function

    Public Function TwainSetIndicators(ByVal ShowIndicators As Boolean) As Boolean
        Return True
    End Function

    Public Function TwainSetDSMPath(ByVal DSMPath As String) As Boolean
        Return True
    End Function

    Public Function TwainHasFlatBed() As Boolean
        Return False
    End Function

    Public Function TwainSelectFeeder(ByVal SelectFeeder As Boolean) As Boolean
        Return SelectFeeder
    End Function

    ''' <summary>0: the source has no duplex.</summary>
    Public Function TwainGetDuplexMode() As Integer
        Return 0
    End Function

    Public Function TwainEnableDuplex(ByVal Duplex As Boolean) As Boolean
        Return Not Duplex
    End Function

    Public Function TwainIsAutomaticBorderDetectionAvailable() As Boolean
        Return False
    End Function

    Public Function TwainSetAutomaticBorderDetection(ByVal AutoBorderDetect As Boolean) As Boolean
        Return False
    End Function

    Public Function TwainIsAutoSizeAvailable() As Boolean
        Return False
    End Function

    Public Function TwainSetAutoSize(ByVal AutoSize As Boolean) As Boolean
        Return False
    End Function

    Public Function TwainIsAutomaticDeskewAvailable() As Boolean
        Return False
    End Function

    Public Function TwainSetAutomaticDeskew(ByVal AutoDeskew As Boolean) As Boolean
        Return False
    End Function

    Public Function TwainResetImageLayout() As Boolean
        Return True
    End Function

    ''' <summary>Pages are taken at the size of their files.</summary>
    Public Function TwainSetPaperSize(ByVal PaperSize As TwainPaperSize) As Boolean
        Return True
    End Function

    Public Function TwainIsSetupDialogSourceAvailable() As Boolean
        Return False
    End Function

    Public Function TwainShowSetupDialogSource(ByVal hwnd As IntPtr) As Boolean
        ResultadoTwain = TwainResultCode.TwainFailure
        Return False
    End Function

    Public Function TwainGetAvailableCapValuesCount(ByVal Capability As TwainCapabilities) As Integer
        Return 0
    End Function

    Public Function TwainGetAvailableCapValueNoNumeric(ByVal Capability As TwainCapabilities, ByVal Index As Integer) As Double
        Return 0
    End Function

    Public Function TwainGetCapItemType(ByVal Capability As TwainCapabilities) As TwainItemType
        Return TwainItemType.TWTY_BOOL
    End Function

    Public Function TwainSetCapCurrentNumeric(ByVal Capability As TwainCapabilities, ByVal ItemType As TwainItemType, ByVal Value As Integer) As Boolean
        ResultadoTwain = TwainResultCode.TwainFailure
        Return False
    End Function

    ''' <summary>True for a page that is not bitonal and whose every pixel is a grey.</summary>
    Public Function IsGrayscale(ByVal ImageID As Integer) As Boolean
        Dim img = Buscar(ImageID)
        If img Is Nothing OrElse img.Bitonal(img.Actual) Then Return False
        Return Pixeles(img.Pagina).All(Function(c) ((c >> 16) And &HFF) = ((c >> 8) And &HFF) AndAlso ((c >> 8) And &HFF) = (c And &HFF))
    End Function

    ''' <summary>True when at least Confidence per cent of the selected page's pixels are near white.</summary>
    Public Function IsBlank(ByVal ImageID As Integer, ByVal Confidence As Single) As Boolean
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return False
        Dim argb = Pixeles(img.Pagina)
        Dim blancos = argb.Count(Function(c) Gris(c) >= 224)
        Return blancos * 100.0 >= argb.Length * Confidence
    End Function

    ''' <summary>Page numbers start at 1.</summary>
    Public Function TiffDeletePage(ByVal ImageID As Integer, ByVal Page As Integer) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        If Page < 1 OrElse Page > img.Paginas.Count Then
            Estado = GdPictureStatus.InvalidParameter
            Return Estado
        End If
        img.Paginas(Page - 1).Dispose()
        img.Paginas.RemoveAt(Page - 1)
        img.Bitonal.RemoveAt(Page - 1)
        img.Actual = 0
        Return Estado
    End Function

    ''' <summary>Appends a copy of the selected page of AddImageID to the pages of ImageID.</summary>
    Public Function TiffAppendPageFromGdPictureImage(ByVal ImageID As Integer, ByVal AddImageID As Integer) As GdPictureStatus
        Dim origen = Buscar(AddImageID)
        Dim destino = If(origen Is Nothing, Nothing, Buscar(ImageID))
        If destino Is Nothing Then Return Estado
        destino.Paginas.Add(DirectCast(origen.Pagina.Clone(), Bitmap))
        destino.Bitonal.Add(origen.Bitonal(origen.Actual))
        Return Estado
    End Function

    ''' <summary>A new image holding a copy of the selected page of ImageID; 0 when there is none.</summary>
    Private Function CopiarPagina(ByVal ImageID As Integer) As Integer
        If Buscar(ImageID) Is Nothing Then Return 0
        Dim copia = Registrar(New Imagen)
        TiffAppendPageFromGdPictureImage(copia, ImageID)
        Return copia
    End Function

    ''' <summary>
    ''' Starts a multi-page TIFF file with the selected page of ImageID; TiffAddToMultiPageFile(ImageID, ...)
    ''' adds pages to it. The file is written whole at each step.
    ''' </summary>
    Public Function TiffSaveAsMultiPageFile(ByVal ImageID As Integer, ByVal FilePath As String, ByVal Compression As TiffCompression,
                                            Optional ByVal JpegQuality As Integer = 75) As GdPictureStatus
        Dim paginas = CopiarPagina(ImageID)
        If paginas = 0 Then Return Estado
        ArchivosMultiPagina(ImageID) = Tuple.Create(paginas, FilePath, Compression)
        Return TiffSaveMultiPageToFile(paginas, FilePath, Compression)
    End Function

    Public Function TiffAddToMultiPageFile(ByVal ImageID As Integer, ByVal AddImageID As Integer) As GdPictureStatus
        Dim archivo As Tuple(Of Integer, String, TiffCompression) = Nothing
        If Not ArchivosMultiPagina.TryGetValue(ImageID, archivo) Then
            Estado = GdPictureStatus.InvalidParameter
            Return Estado
        End If
        If TiffAppendPageFromGdPictureImage(archivo.Item1, AddImageID) <> GdPictureStatus.OK Then Return Estado
        Return TiffSaveMultiPageToFile(archivo.Item1, archivo.Item2, archivo.Item3)
    End Function

    ''' <summary>Saves the selected page alone.</summary>
    Public Function SaveAsTIFF(ByVal ImageID As Integer, ByVal FilePath As String, ByVal Compression As TiffCompression) As GdPictureStatus
        Dim pagina = CopiarPagina(ImageID)
        If pagina = 0 Then Return Estado
        Dim resultado = TiffSaveMultiPageToFile(pagina, FilePath, Compression)
        ReleaseGdPictureImage(pagina)
        Estado = resultado
        Return Estado
    End Function

    Public Function SaveAsJPEG(ByVal ImageID As Integer, ByVal FilePath As String, ByVal Quality As Integer) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        Try
            Dim codificador = ImageCodecInfo.GetImageEncoders().First(Function(c) c.FormatID = ImageFormat.Jpeg.Guid)
            Using parametros As New EncoderParameters(1)
                parametros.Param(0) = New EncoderParameter(Encoder.Quality, CLng(Quality))
                img.Pagina.Save(FilePath, codificador, parametros)
            End Using
        Catch ex As Exception
            Estado = GdPictureStatus.GenericError
        End Try
        Return Estado
    End Function

    Public Function Rotate(ByVal ImageID As Integer, ByVal RotateFlipType As RotateFlipType) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img IsNot Nothing Then img.Pagina.RotateFlip(RotateFlipType)
        Return Estado
    End Function

End Class

''' <summary>TWAIN's states, 1 to 7; 0 when no TWAIN library is found.</summary>
Public Enum TwainStatus
    TwainLibraryNotFound = 0
    TwainNotLoaded = 1
    TwainLoaded = 2
    TwainManagerLoaded = 3
    TwainSourceOpen = 4
    TwainSourceEnabled = 5
    TwainTransferReady = 6
    TwainTransferring = 7
End Enum

''' <summary>TWAIN's return codes (TWRC_*).</summary>
Public Enum TwainResultCode
    TwainSuccess = 0
    TwainFailure = 1
    TwainOperationCancelled = 3
End Enum

''' <summary>TWAIN's pixel types (TWPT_*).</summary>
Public Enum TwainPixelType
    TwainBW = 0
    TwainGray = 1
    TwainRGB = 2
End Enum

''' <summary>TWAIN's supported sizes (TWSS_*).</summary>
Public Enum TwainPaperSize
    TwainPaperSizeA4 = 1
End Enum

''' <summary>TWAIN's capability codes.</summary>
Public Enum TwainCapabilities
    CAP_PAPERDETECTABLE = &H112D
End Enum

''' <summary>TWAIN's item types (TWTY_*).</summary>
Public Enum TwainItemType
    TWTY_BOOL = 6
End Enum
