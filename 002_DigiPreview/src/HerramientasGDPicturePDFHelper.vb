Imports GdPicture9
Imports System.Windows

''' <summary>
''' Applies commands to the images of the current PDF page. Call a SePuedeAplicar... check first: it
''' sets _UsarRender and _ImageId, which the AplicarComando... methods use and then release.
''' </summary>
Public Class HerramientasGdPicturePDFHelper
    Private _Main As MainWindow
    ''' <summary>
    ''' Id of the working GdPicture image. It is owned here and must be released before it is
    ''' reassigned.
    ''' </summary>
    Private _ImageId As Integer
    Private _UsarRender As Boolean
    Public Property Main As MainWindow
        Get
            Return Me._Main
        End Get
        Set(ByVal value As MainWindow)
            Me._Main = value
        End Set
    End Property

    ''' <summary>
    ''' Requires SePuedeAplicarComandosAPagina to have returned True, so that _ImageId and
    ''' _UsarRender belong to this page.
    ''' </summary>
    Public Sub AplicarComandoPDF(sNameComando As String)
        If _UsarRender Then
            Me.AplicarComandoPDFRender(sNameComando)
            obmezaGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_ImageId)
        Else
            ' Releases the image rendered by the check before the loop overwrites _ImageId with
            ' each extracted image. Otherwise that handle would be lost.
            obmezaGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_ImageId)
            Me.AplicarComandoPDFImagenesGeneral(sNameComando)

        End If
        Main.VisorGDPicture.Redraw()
        Main.VisorGDPicture.Refresh()

        ' Pages are numbered from 1 and thumbnails from 0, so page 3 redraws thumbnail 2.
        Main.VisorThumbnails.RedrawItem(obmezaGdPicture.oGdPicturepdf.GetCurrentPage() - 1)
        Main.VisorThumbnails.Refresh()
    End Sub

    ''' <summary>
    ''' Requires SePuedeAplicarComandosSoloPaginaRender to have returned True, which means a
    ''' rectangle is selected and the page holds one image matching the render.
    ''' </summary>
    Public Sub AplicarComandoSoloRenderPDF(sNameComando As String)
        Me.AplicarComandosSoloRender(sNameComando)


        obmezaGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_ImageId)

        Main.VisorGDPicture.Redraw()
        Main.VisorGDPicture.Refresh()

        Main.VisorThumbnails.RedrawItem(obmezaGdPicture.oGdPicturepdf.GetCurrentPage() - 1)

        Main.VisorThumbnails.Refresh()
    End Sub

    ''' <summary>
    ''' Runs a rectangle command (erase, delete band, crop) on the rendered page and writes the
    ''' result back as the page's only image.
    ''' </summary>
    Public Sub AplicarComandosSoloRender(sNameComando As String)
        Dim Rotation As Integer = 0

        Me.AplicarUnComandoImagenRenderPDF(sNameComando)

        ' Index 0 is enough because the render path accepts only pages with exactly one image.
        Dim pageImageName As String = obmezaGdPicture.oGdPicturepdf.GetPageImageResName(0)

        Rotation = obmezaGdPicture.oGdPicturepdf.GetPageRotation()

        ' Turns the image by the inverse of the page rotation, so 90 is undone by 270 (90 + 270 =
        ' 360). This makes the image replace the resource in the resource's own orientation. Any
        ' other value leaves the image as rendered.
        Select Case Rotation
            Case 180
                obmezaGdPicture.oGdPictureImaging.Rotate(_ImageId, Drawing.RotateFlipType.Rotate180FlipNone)
            Case 90
                obmezaGdPicture.oGdPictureImaging.Rotate(_ImageId, Drawing.RotateFlipType.Rotate270FlipNone)
            Case 270
                obmezaGdPicture.oGdPictureImaging.Rotate(_ImageId, Drawing.RotateFlipType.Rotate90FlipNone)
        End Select

        obmezaGdPicture.oGdPicturepdf.ReplaceImage(pageImageName, _ImageId, False, False)
        obmezaGdPicture.oGdPicturepdf.SaveGraphicsState()

    End Sub

    ''' <summary>
    ''' Same write-back as AplicarComandosSoloRender, but for the adjustment and filter commands in
    ''' AplicarComandounaImagenPDF.
    ''' </summary>
    Public Sub AplicarComandoPDFRender(sNameComando As String)
        Dim Rotation As Integer = 0

        Me.AplicarComandounaImagenPDF(sNameComando)

        Dim pageImageName As String = obmezaGdPicture.oGdPicturepdf.GetPageImageResName(0)

        Rotation = obmezaGdPicture.oGdPicturepdf.GetPageRotation()

        Select Case Rotation
            Case 180
                obmezaGdPicture.oGdPictureImaging.Rotate(_ImageId, Drawing.RotateFlipType.Rotate180FlipNone)
            Case 90
                obmezaGdPicture.oGdPictureImaging.Rotate(_ImageId, Drawing.RotateFlipType.Rotate270FlipNone)
            Case 270
                obmezaGdPicture.oGdPictureImaging.Rotate(_ImageId, Drawing.RotateFlipType.Rotate90FlipNone)
        End Select

        obmezaGdPicture.oGdPicturepdf.ReplaceImage(pageImageName, _ImageId, False, False)
        obmezaGdPicture.oGdPicturepdf.SaveGraphicsState()

    End Sub

    ''' <summary>
    ''' Errors are logged and shown but not rethrown, so callers still write the image back after a
    ''' failure.
    ''' </summary>
    Public Sub AplicarComandounaImagenPDF(sNameComando As String)
        Dim iX1, iY1, iX2, iY2 As Integer
        Dim bSelectedContent As Boolean = False
        Try
            Dim NoEstaEnElList As Boolean = True
            Select Case sNameComando
                ' These adjustments run before this method sets an ROI, and each moves its value
                ' by a fixed step of 10 up or down.
                Case "GammaMas"
                    obmezaGdPicture.oGdPictureImaging.SetGammaCorrection(_ImageId, 10)
                Case "GammaMenos"
                    obmezaGdPicture.oGdPictureImaging.SetGammaCorrection(_ImageId, -10)
                Case "SaturacionMenos"
                    obmezaGdPicture.oGdPictureImaging.SetSaturation(_ImageId, -10)
                Case "SaturacionMas"
                    obmezaGdPicture.oGdPictureImaging.SetSaturation(_ImageId, 10)
                Case "ContrasteMenos"
                    obmezaGdPicture.oGdPictureImaging.SetContrast(_ImageId, -10)
                Case "ContrasteMas"
                    obmezaGdPicture.oGdPictureImaging.SetContrast(_ImageId, 10)
                Case "BrilloMenos"
                    obmezaGdPicture.oGdPictureImaging.SetBrightness(_ImageId, -10)
                Case "BrilloMas"
                    obmezaGdPicture.oGdPictureImaging.SetBrightness(_ImageId, 10)
                Case Else
                    NoEstaEnElList = False
            End Select

            ' NoEstaEnElList stays True only when the first Select matched. Those commands stop
            ' here and never reach the filter list below.
            If NoEstaEnElList Then Return

            If Main.VisorGDPicture.IsRect() = True Then
                bSelectedContent = True
            End If

            ' With a rectangle drawn, the filters act only inside it. Without one, the ROI stays
            ' reset and they act on the whole image.
            obmezaGdPicture.oGdPictureImaging.ResetROI()
            If bSelectedContent Then
                Main.VisorGDPicture.GetRectCoordinatesOnDocument(iX1, iY1, iX2, iY2)
                obmezaGdPicture.oGdPictureImaging.SetROI(iX1, iY1, iX2, iY2)
            End If

            ' An unknown command name matches nothing here and leaves the image unchanged.
            Select Case sNameComando
                Case "FxDilate"
                    obmezaGdPicture.oGdPictureImaging.FxDilate(_ImageId)
                Case "FxEqualizeIntensity"
                    obmezaGdPicture.oGdPictureImaging.FxEqualizeIntensity(_ImageId)
                Case "FxStretchContrast"
                    obmezaGdPicture.oGdPictureImaging.FxStretchContrast(_ImageId)
                Case "FxDespeckle"
                    obmezaGdPicture.oGdPictureImaging.FxBitonalDespeckleMore(_ImageId, False)
                Case "FxBitonalDespeckle"
                    obmezaGdPicture.oGdPictureImaging.FxBitonalDespeckle(_ImageId, False)
                Case "FxBitonalRemoveIsolatedDots4"
                    obmezaGdPicture.oGdPictureImaging.FxBitonalRemoveIsolatedDots4(_ImageId)
                Case "FxBitonalDilate4"
                    obmezaGdPicture.oGdPictureImaging.FxBitonalDilate4(_ImageId)
                Case "FxBitonalErode4"
                    obmezaGdPicture.oGdPictureImaging.FxBitonalErode4(_ImageId)
                Case "FxBitonalFillHolesH"
                    obmezaGdPicture.oGdPictureImaging.FxBitonalFillHolesH(_ImageId)
                Case "FxBitonalFillHolesPunch"
                    obmezaGdPicture.oGdPictureImaging.FxBitonalFillHolesHV(_ImageId)
                    obmezaGdPicture.oGdPictureImaging.RemoveHolePunch(_ImageId, HolePunchMargins.MarginAll)
                Case "FxBitonalFillHolesV"
                    obmezaGdPicture.oGdPictureImaging.FxBitonalFillHolesV(_ImageId)
                Case "FxRemoveLines"
                    obmezaGdPicture.oGdPictureImaging.RemoveLines(_ImageId, CType(3, LineRemoveOrientation))
                Case "RemoveBlob"
                    obmezaGdPicture.oGdPictureImaging.RemoveBlob(_ImageId, 15, 15, 120, 120, CType(0, BlobRemoveMode))
                Case "CropBlackBordersEx"
                    obmezaGdPicture.oGdPictureImaging.CropBlackBordersEx(_ImageId, 98, 5)
                Case "CropBorders"
                    obmezaGdPicture.oGdPictureImaging.CropBorders(_ImageId, 98.0!, CType(1, ReferencePoint), CType(0, ImagingContext))
                Case "AutoDeskew"
                    obmezaGdPicture.oGdPictureImaging.AutoDeskew(_ImageId, 12, System.Drawing.Color.White, 0.25F, False)
                Case "FxSharpen"
                    obmezaGdPicture.oGdPictureImaging.FxSharpen(_ImageId)
                Case "FxSharpenMore"
                    obmezaGdPicture.oGdPictureImaging.FxSharpenMore(_ImageId)
                Case "FxAqua"
                    obmezaGdPicture.oGdPictureImaging.FxAqua(_ImageId)
                Case "FxBlur"
                    obmezaGdPicture.oGdPictureImaging.FxBlur(_ImageId)
                Case "FxDiffuse"
                    obmezaGdPicture.oGdPictureImaging.FxDiffuse(_ImageId)
                Case "FxConnectedContour"
                    obmezaGdPicture.oGdPictureImaging.FxConnectedContour(_ImageId)
                Case "FxContour"
                    obmezaGdPicture.oGdPictureImaging.FxContour(_ImageId)
                Case "FxEmboss"
                    obmezaGdPicture.oGdPictureImaging.FxEmboss(_ImageId)
                Case "FxEngrave"
                    obmezaGdPicture.oGdPictureImaging.FxEngrave(_ImageId)
                Case "FxAddNoise"
                    obmezaGdPicture.oGdPictureImaging.FxAddNoise(_ImageId)
                Case "FxPixelize"
                    obmezaGdPicture.oGdPictureImaging.FxPixelize(_ImageId)
            End Select
            ' Clears the ROI so later operations on the image are not confined to the selection.
            obmezaGdPicture.oGdPictureImaging.ResetROI()

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Requires a selected rectangle. The ROI is set from it without checking IsRect, and
    ''' ComprobarSiTieneROI enforces this beforehand.
    ''' </summary>
    Public Sub AplicarUnComandoImagenRenderPDF(sNameComando As String)
        Dim iX1, iY1, iX2, iY2 As Integer
        Dim bSelectedContent As Boolean = False
        Try
            obmezaGdPicture.oGdPictureImaging.ResetROI()

            ' The four values are used as left, top, width and height, as the Crop calls below
            ' show.
            Main.VisorGDPicture.GetRectCoordinatesOnDocument(iX1, iY1, iX2, iY2)
            obmezaGdPicture.oGdPictureImaging.SetROI(iX1, iY1, iX2, iY2)

            Select Case sNameComando
                Case "EliminarSeleccion"
                    Dim ImageIdAux As Integer
                    Dim ImageIdAux2 As Integer
                    Dim ImageIdFinal As Integer
                    ' Removes the selected horizontal band across the full width. With height
                    ' 1000, iY1 200 and iY2 300, the top strip is rows 0-199. The bottom strip
                    ' starts at 500 with height 1000-200-300-1 = 499, and the joined image is 699
                    ' high.
                    ImageIdAux = obmezaGdPicture.oGdPictureImaging.CreateClonedGdPictureImage(_ImageId)
                    ImageIdAux2 = obmezaGdPicture.oGdPictureImaging.CreateClonedGdPictureImage(_ImageId)
                    obmezaGdPicture.oGdPictureImaging.Crop(ImageIdAux, 0, 0, obmezaGdPicture.oGdPictureImaging.GetWidth(_ImageId), iY1)
                    obmezaGdPicture.oGdPictureImaging.Crop(ImageIdAux2, 0, iY1 + iY2, obmezaGdPicture.oGdPictureImaging.GetWidth(_ImageId), obmezaGdPicture.oGdPictureImaging.GetHeight(_ImageId) - iY1 - iY2 - 1)

                    ImageIdFinal = obmezaGdPicture.UnirVertical(ImageIdAux, ImageIdAux2)
                    obmezaGdPicture.oGdPictureImaging.ReleaseGdPictureImage(ImageIdAux)
                    obmezaGdPicture.oGdPictureImaging.ReleaseGdPictureImage(ImageIdAux2)
                    ' The old image is released only after both strips were cloned from it and
                    ' joined. _ImageId then takes ownership of the joined image.
                    obmezaGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_ImageId)
                    _ImageId = ImageIdFinal
                Case "BorrarSeleccion"
                    ' Eight repeated passes stack the same erosion, confined to the ROI.
                    obmezaGdPicture.oGdPictureImaging.FxBitonalErode8(_ImageId)
                    obmezaGdPicture.oGdPictureImaging.FxBitonalErode8(_ImageId)
                    obmezaGdPicture.oGdPictureImaging.FxBitonalErode8(_ImageId)
                    obmezaGdPicture.oGdPictureImaging.FxBitonalErode8(_ImageId)
                    obmezaGdPicture.oGdPictureImaging.FxBitonalErode8(_ImageId)
                    obmezaGdPicture.oGdPictureImaging.FxBitonalErode8(_ImageId)
                    obmezaGdPicture.oGdPictureImaging.FxBitonalErode8(_ImageId)
                    obmezaGdPicture.oGdPictureImaging.FxBitonalErode8(_ImageId)
                Case "Crop"
                    ' Shrinks the working image to the rectangle, so the replaced page image
                    ' becomes only that area.
                    obmezaGdPicture.oGdPictureImaging.Crop(_ImageId, iX1, iY1, iX2, iY2)
                Case Else

            End Select

            obmezaGdPicture.oGdPictureImaging.ResetROI()

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the page has exactly one image and that image can stand for the whole
    ''' page. Whenever the page has one image, _ImageId then holds a rendered page that the caller
    ''' must release.
    ''' </summary>
    Public Function UsarRenderObtenerIdImagen() As Boolean
        UsarRenderObtenerIdImagen = True
        If obmezaGdPicture.oGdPicturepdf.GetPageImageCount() = 1 Then
            ' At 72 DPI one PDF point is one pixel, so the render is as many pixels as the page is
            ' points.
            _ImageId = obmezaGdPicture.oGdPicturepdf.RenderPageToGdPictureImageEx(72, True)
            If _ImageId <> 0 Then
                If obmezaGdPicture.oGdPicturepdf.IsPageImage() Then
                    UsarRenderObtenerIdImagen = True
                Else
                    Dim width As Integer
                    Dim height As Integer
                    obmezaGdPicture.oGdPicturepdf.GetPageImageSize(0, width, height)

                    ' Outside image-only pages, an A4 page of 595x842 points renders to 595x842
                    ' pixels. It passes only if its single image is exactly 595x842 pixels.
                    If obmezaGdPicture.oGdPictureImaging.GetHeight(_ImageId) <> height OrElse obmezaGdPicture.oGdPictureImaging.GetWidth(_ImageId) <> width Then
                        UsarRenderObtenerIdImagen = False
                    End If
                End If
            End If
        Else
            UsarRenderObtenerIdImagen = False
        End If

    End Function


    ''' <summary>
    ''' Applies the command to each image of the page in turn and replaces each one in place.
    ''' </summary>
    Public Sub AplicarComandoPDFImagenesGeneral(sNameComando As String)
        Dim Rotation As Integer = 0

        For imageNum As Integer = 0 To obmezaGdPicture.oGdPicturepdf.GetPageImageCount() - 1
            ' ExtractPageImage counts images from 1, while GetPageImageResName counts from 0,
            ' hence imageNum + 1 against imageNum.
            _ImageId = obmezaGdPicture.oGdPicturepdf.ExtractPageImage(imageNum + 1)

            If _ImageId <> 0 Then
                ' The function extracted successfully the image no. imageNum (GdPictureImage object)
                Me.AplicarComandounaImagenPDF(sNameComando)

                Dim pageImageName As String = obmezaGdPicture.oGdPicturepdf.GetPageImageResName(imageNum)
                obmezaGdPicture.oGdPicturepdf.ReplaceImage(pageImageName, _ImageId, False, False)
                obmezaGdPicture.oGdPicturepdf.SaveGraphicsState()

            Else
                ' Fails extracting image no. imageNum
                MessageBox.Show("No se puede renderizar la imagen" + Str(imageNum), "Error PDF", MessageBoxButton.OK, MessageBoxImage.Information)
            End If
            ' Runs on every pass, so each extracted image is released before the next one
            ' overwrites _ImageId.
            obmezaGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_ImageId)
        Next
    End Sub
    ''' <summary>
    ''' On success _ImageId is left alive for AplicarComandoPDF to use and release. On failure it is
    ''' released here.
    ''' </summary>
    Public Function SePuedeAplicarComandosAPagina() As Boolean
        SePuedeAplicarComandosAPagina = True

        SePuedeAplicarComandosAPagina = ComprobarNumeroImagenes()
        If SePuedeAplicarComandosAPagina Then
            SePuedeAplicarComandosAPagina = ComprobarPrimeraImagenColor()
            If SePuedeAplicarComandosAPagina = False Then
                obmezaGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_ImageId)
                Return False
            End If
            Return SePuedeAplicarComandosAPagina
        Else
            Return False
        End If
    End Function

    Public Function ComprobarNumeroImagenes() As Boolean
        ComprobarNumeroImagenes = True

        If obmezaGdPicture.oGdPicturepdf.GetPageImageCount() = 0 Then
            MessageBox.Show("Está página no contiene ninguna imágen para poder aplicarle cambios.", "El comando no se puede aplicar", MessageBoxButton.OK, MessageBoxImage.Information)
            ComprobarNumeroImagenes = False
        End If

    End Function

    ''' <summary>
    ''' Accepts only 1-bit, bitonal or grayscale images. A colour page is rejected with a message.
    ''' </summary>
    Public Function ComprobarPrimeraImagenColor() As Boolean
        _UsarRender = UsarRenderObtenerIdImagen()

        If _UsarRender = False Then
            ' On the per-image path, the page is rendered at 72 DPI only so its colour depth can
            ' be tested.
            _ImageId = obmezaGdPicture.oGdPicturepdf.RenderPageToGdPictureImageEx(72, True)
            If _ImageId = 0 Then
                MessageBox.Show("Está página no contiene una imágen válida para poder aplicarle cambios.", "El comando no se puede aplicar", MessageBoxButton.OK, MessageBoxImage.Information)
            End If
        End If
        If obmezaGdPicture.oGdPictureImaging.GetBitDepth(_ImageId) <> 1 AndAlso obmezaGdPicture.oGdPictureImaging.IsBitonal(_ImageId) = False AndAlso obmezaGdPicture.oGdPictureImaging.IsGrayscale(_ImageId) = False Then
            MessageBox.Show("Está página contiene una imágen en color para poder  aplicarle cambios.", "El comando no se puede aplicar", MessageBoxButton.OK, MessageBoxImage.Information)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The checks run in this order so that only the last one allocates _ImageId. Earlier failures
    ''' leave nothing to release.
    ''' </summary>
    Public Function SePuedeAplicarComandosSoloPaginaRender() As Boolean
        SePuedeAplicarComandosSoloPaginaRender = True

        SePuedeAplicarComandosSoloPaginaRender = ComprobarNumeroImagenes()

        If SePuedeAplicarComandosSoloPaginaRender = False Then
            Return False
        End If

        SePuedeAplicarComandosSoloPaginaRender = ComprobarSiTieneROI()

        If SePuedeAplicarComandosSoloPaginaRender = False Then
            Return False
        End If

        ' This also sets _UsarRender and keeps the rendered page in _ImageId for
        ' AplicarComandoSoloRenderPDF.
        SePuedeAplicarComandosSoloPaginaRender = ComprobarEsPaginaRender()

        If SePuedeAplicarComandosSoloPaginaRender = False Then
            obmezaGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_ImageId)
            Return False
        End If

        Return SePuedeAplicarComandosSoloPaginaRender
    End Function

    Public Function ComprobarEsPaginaRender() As Boolean
        _UsarRender = UsarRenderObtenerIdImagen()

        If _UsarRender = False Then
            MessageBox.Show("Está página no contiene una sola imágen igual a la página, para poder  aplicarle este comando.", "El comando no se puede aplicar", MessageBoxButton.OK, MessageBoxImage.Information)

        End If

        Return _UsarRender
    End Function

    Public Function ComprobarSiTieneROI() As Boolean
        If Main.VisorGDPicture.IsRect() = False Then
            MessageBox.Show("No ha seleciconado un rectángulo que para aplicar este comando.", "El comando no se puede aplicar", MessageBoxButton.OK, MessageBoxImage.Information)

            ComprobarSiTieneROI = False
        Else
            ComprobarSiTieneROI = True
        End If
    End Function
End Class
