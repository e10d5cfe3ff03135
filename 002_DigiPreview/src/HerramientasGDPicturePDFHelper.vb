' Applies image-processing commands to the images inside the current PDF page and writes the
' results back into the document and the viewer. A caller first runs one of the two check
' functions, which confirm the page has images and fill the shared fields _ImageId and
' _UsarRender. It then calls AplicarComandoPDF or AplicarComandoSoloRenderPDF, which act on that
' image and release it. In render mode the page is drawn at 72 DPI into one raster, processed,
' turned against the page rotation and written over the page's single image; otherwise each
' embedded image is extracted, processed and replaced in turn. Afterwards the main viewer and the
' current page's thumbnail are redrawn.
Imports GdPicture9
Imports System.Windows

Public Class HerramientasGdPicturePDFHelper
    Private _Main As MainWindow
    ''' <summary>
    ''' Handle of the raster being worked on. The check functions or the extraction loop set it, and
    ''' the apply methods release it, so each apply call must follow a check.
    ''' </summary>
    Private _ImageId As Integer
    ''' <summary>
    ''' True when the page holds exactly one image that the page render can stand in for; set by the
    ''' check functions and read by AplicarComandoPDF.
    ''' </summary>
    Private _UsarRender As Boolean
    Public Property Main As MainWindow
        Get
            Return Me._Main
        End Get
        Set(ByVal value As MainWindow)
            Me._Main = value
        End Set
    End Property

    Public Sub AplicarComandoPDF(sNameComando As String)
        ' Render mode processes the raster kept from the check and then frees it. Otherwise that
        ' raster is freed first, and each embedded image is extracted, processed and released
        ' inside the loop.
        If _UsarRender Then
            Me.AplicarComandoPDFRender(sNameComando)
            ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_ImageId)
        Else
            ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_ImageId)
            Me.AplicarComandoPDFImagenesGeneral(sNameComando)

        End If
        Main.VisorGDPicture.Redraw()
        Main.VisorGDPicture.Refresh()

        ' Pages are numbered from 1 and thumbnail items from 0, so page 3 redraws item 2.
        Main.VisorThumbnails.RedrawItem(ntnGdPicture.oGdPicturepdf.GetCurrentPage() - 1)
        Main.VisorThumbnails.Refresh()
    End Sub

    ''' <summary>
    ''' Entry point for the selection commands (delete band, erode, crop). It expects
    ''' SePuedeAplicarComandosSoloPaginaRender to have returned True, so _ImageId holds the page
    ''' render and a rectangle is selected.
    ''' </summary>
    Public Sub AplicarComandoSoloRenderPDF(sNameComando As String)
        Me.AplicarComandosSoloRender(sNameComando)


        ' Releases whatever _ImageId now holds. After EliminarSeleccion this is the joined image
        ' rather than the first render.
        ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_ImageId)

        Main.VisorGDPicture.Redraw()
        Main.VisorGDPicture.Refresh()

        Main.VisorThumbnails.RedrawItem(ntnGdPicture.oGdPicturepdf.GetCurrentPage() - 1)

        Main.VisorThumbnails.Refresh()
    End Sub

    Public Sub AplicarComandosSoloRender(sNameComando As String)
        Dim Rotation As Integer = 0

        Me.AplicarUnComandoImagenRenderPDF(sNameComando)

        ' Index 0 is the page's only image, because the render check required exactly one.
        Dim pageImageName As String = ntnGdPicture.oGdPicturepdf.GetPageImageResName(0)

        Rotation = ntnGdPicture.oGdPicturepdf.GetPageRotation()

        ' The raster is turned by the inverse of the page rotation: page 90 gives a 270 turn, page
        ' 270 a 90 turn, and 180 stays 180. Any other value, such as 0, leaves the raster as it
        ' is.
        Select Case Rotation
            Case 180
                ntnGdPicture.oGdPictureImaging.Rotate(_ImageId, Drawing.RotateFlipType.Rotate180FlipNone)
            Case 90
                ntnGdPicture.oGdPictureImaging.Rotate(_ImageId, Drawing.RotateFlipType.Rotate270FlipNone)
            Case 270
                ntnGdPicture.oGdPictureImaging.Rotate(_ImageId, Drawing.RotateFlipType.Rotate90FlipNone)
        End Select

        ' Overwrites the page image resource with the processed raster. The raster handle still
        ' belongs to this class and is released by the caller.
        ntnGdPicture.oGdPicturepdf.ReplaceImage(pageImageName, _ImageId, False, False)
        ntnGdPicture.oGdPicturepdf.SaveGraphicsState()

    End Sub

    ''' <summary>
    ''' Runs the same render-mode sequence as AplicarComandosSoloRender, but with the tone and
    ''' filter commands of AplicarComandounaImagenPDF.
    ''' </summary>
    Public Sub AplicarComandoPDFRender(sNameComando As String)
        Dim Rotation As Integer = 0

        Me.AplicarComandounaImagenPDF(sNameComando)

        Dim pageImageName As String = ntnGdPicture.oGdPicturepdf.GetPageImageResName(0)

        Rotation = ntnGdPicture.oGdPicturepdf.GetPageRotation()

        Select Case Rotation
            Case 180
                ntnGdPicture.oGdPictureImaging.Rotate(_ImageId, Drawing.RotateFlipType.Rotate180FlipNone)
            Case 90
                ntnGdPicture.oGdPictureImaging.Rotate(_ImageId, Drawing.RotateFlipType.Rotate270FlipNone)
            Case 270
                ntnGdPicture.oGdPictureImaging.Rotate(_ImageId, Drawing.RotateFlipType.Rotate90FlipNone)
        End Select

        ntnGdPicture.oGdPicturepdf.ReplaceImage(pageImageName, _ImageId, False, False)
        ntnGdPicture.oGdPicturepdf.SaveGraphicsState()

    End Sub

    ''' <summary>
    ''' Applies one tone or filter command to _ImageId in place; unknown names leave the image
    ''' untouched. Errors are logged and shown but not rethrown, so callers go on to replace and
    ''' redraw.
    ''' </summary>
    Public Sub AplicarComandounaImagenPDF(sNameComando As String)
        Dim iX1, iY1, iX2, iY2 As Integer
        Dim bSelectedContent As Boolean = False
        Try
            Dim NoEstaEnElList As Boolean = True
            ' The first Select makes tone changes in steps of 10 on the whole image. Those names
            ' keep the flag True and return at once; any other name clears it and goes on to the
            ' filter Select.
            Select Case sNameComando
                Case "GammaMas"
                    ntnGdPicture.oGdPictureImaging.SetGammaCorrection(_ImageId, 10)
                Case "GammaMenos"
                    ntnGdPicture.oGdPictureImaging.SetGammaCorrection(_ImageId, -10)
                Case "SaturacionMenos"
                    ntnGdPicture.oGdPictureImaging.SetSaturation(_ImageId, -10)
                Case "SaturacionMas"
                    ntnGdPicture.oGdPictureImaging.SetSaturation(_ImageId, 10)
                Case "ContrasteMenos"
                    ntnGdPicture.oGdPictureImaging.SetContrast(_ImageId, -10)
                Case "ContrasteMas"
                    ntnGdPicture.oGdPictureImaging.SetContrast(_ImageId, 10)
                Case "BrilloMenos"
                    ntnGdPicture.oGdPictureImaging.SetBrightness(_ImageId, -10)
                Case "BrilloMas"
                    ntnGdPicture.oGdPictureImaging.SetBrightness(_ImageId, 10)
                Case Else
                    NoEstaEnElList = False
            End Select

            If NoEstaEnElList Then Return

            If Main.VisorGDPicture.IsRect() = True Then
                bSelectedContent = True
            End If

            ' The ROI lives on the shared imaging object, so it is cleared before and after the
            ' filter. If a rectangle is drawn in the viewer, its document coordinates limit the
            ' filter to that area; otherwise the whole image is filtered.
            ntnGdPicture.oGdPictureImaging.ResetROI()
            If bSelectedContent Then
                Main.VisorGDPicture.GetRectCoordinatesOnDocument(iX1, iY1, iX2, iY2)
                ntnGdPicture.oGdPictureImaging.SetROI(iX1, iY1, iX2, iY2)
            End If

            Select Case sNameComando
                Case "FxDilate"
                    ntnGdPicture.oGdPictureImaging.FxDilate(_ImageId)
                Case "FxEqualizeIntensity"
                    ntnGdPicture.oGdPictureImaging.FxEqualizeIntensity(_ImageId)
                Case "FxStretchContrast"
                    ntnGdPicture.oGdPictureImaging.FxStretchContrast(_ImageId)
                Case "FxDespeckle"
                    ntnGdPicture.oGdPictureImaging.FxBitonalDespeckleMore(_ImageId, False)
                Case "FxBitonalDespeckle"
                    ntnGdPicture.oGdPictureImaging.FxBitonalDespeckle(_ImageId, False)
                Case "FxBitonalRemoveIsolatedDots4"
                    ntnGdPicture.oGdPictureImaging.FxBitonalRemoveIsolatedDots4(_ImageId)
                Case "FxBitonalDilate4"
                    ntnGdPicture.oGdPictureImaging.FxBitonalDilate4(_ImageId)
                Case "FxBitonalErode4"
                    ntnGdPicture.oGdPictureImaging.FxBitonalErode4(_ImageId)
                Case "FxBitonalFillHolesH"
                    ntnGdPicture.oGdPictureImaging.FxBitonalFillHolesH(_ImageId)
                Case "FxBitonalFillHolesPunch"
                    ' Fills holes both ways, then removes punch holes along every margin.
                    ntnGdPicture.oGdPictureImaging.FxBitonalFillHolesHV(_ImageId)
                    ntnGdPicture.oGdPictureImaging.RemoveHolePunch(_ImageId, HolePunchMargins.MarginAll)
                Case "FxBitonalFillHolesV"
                    ntnGdPicture.oGdPictureImaging.FxBitonalFillHolesV(_ImageId)
                Case "FxRemoveLines"
                    ntnGdPicture.oGdPictureImaging.RemoveLines(_ImageId, CType(3, LineRemoveOrientation))
                Case "RemoveBlob"
                    ntnGdPicture.oGdPictureImaging.RemoveBlob(_ImageId, 15, 15, 120, 120, CType(0, BlobRemoveMode))
                Case "CropBlackBordersEx"
                    ntnGdPicture.oGdPictureImaging.CropBlackBordersEx(_ImageId, 98, 5)
                Case "CropBorders"
                    ntnGdPicture.oGdPictureImaging.CropBorders(_ImageId, 98.0!, CType(1, ReferencePoint), CType(0, ImagingContext))
                Case "AutoDeskew"
                    ntnGdPicture.oGdPictureImaging.AutoDeskew(_ImageId, 12, System.Drawing.Color.White, 0.25F, False)
                Case "FxSharpen"
                    ntnGdPicture.oGdPictureImaging.FxSharpen(_ImageId)
                Case "FxSharpenMore"
                    ntnGdPicture.oGdPictureImaging.FxSharpenMore(_ImageId)
                Case "FxAqua"
                    ntnGdPicture.oGdPictureImaging.FxAqua(_ImageId)
                Case "FxBlur"
                    ntnGdPicture.oGdPictureImaging.FxBlur(_ImageId)
                Case "FxDiffuse"
                    ntnGdPicture.oGdPictureImaging.FxDiffuse(_ImageId)
                Case "FxConnectedContour"
                    ntnGdPicture.oGdPictureImaging.FxConnectedContour(_ImageId)
                Case "FxContour"
                    ntnGdPicture.oGdPictureImaging.FxContour(_ImageId)
                Case "FxEmboss"
                    ntnGdPicture.oGdPictureImaging.FxEmboss(_ImageId)
                Case "FxEngrave"
                    ntnGdPicture.oGdPictureImaging.FxEngrave(_ImageId)
                Case "FxAddNoise"
                    ntnGdPicture.oGdPictureImaging.FxAddNoise(_ImageId)
                Case "FxPixelize"
                    ntnGdPicture.oGdPictureImaging.FxPixelize(_ImageId)
            End Select
            ntnGdPicture.oGdPictureImaging.ResetROI()

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Applies one selection command to _ImageId. Unlike the filter path, it always reads the
    ''' viewer rectangle as left, top, width and height, relying on ComprobarSiTieneROI having
    ''' confirmed that one exists.
    ''' </summary>
    Public Sub AplicarUnComandoImagenRenderPDF(sNameComando As String)
        Dim iX1, iY1, iX2, iY2 As Integer
        Dim bSelectedContent As Boolean = False
        Try
            ntnGdPicture.oGdPictureImaging.ResetROI()

            Main.VisorGDPicture.GetRectCoordinatesOnDocument(iX1, iY1, iX2, iY2)
            ntnGdPicture.oGdPictureImaging.SetROI(iX1, iY1, iX2, iY2)

            Select Case sNameComando
                ' Removes the selected horizontal band across the full page width by joining the
                ' strips above and below it. For a 1000-row image with top 200 and height 100, the
                ' upper clone keeps rows 0 to 199 and the lower one starts at row 300 with height
                ' 699.
                Case "EliminarSeleccion"
                    Dim ImageIdAux As Integer
                    Dim ImageIdAux2 As Integer
                    Dim ImageIdFinal As Integer
                    ImageIdAux = ntnGdPicture.oGdPictureImaging.CreateClonedGdPictureImage(_ImageId)
                    ImageIdAux2 = ntnGdPicture.oGdPictureImaging.CreateClonedGdPictureImage(_ImageId)
                    ntnGdPicture.oGdPictureImaging.Crop(ImageIdAux, 0, 0, ntnGdPicture.oGdPictureImaging.GetWidth(_ImageId), iY1)
                    ntnGdPicture.oGdPictureImaging.Crop(ImageIdAux2, 0, iY1 + iY2, ntnGdPicture.oGdPictureImaging.GetWidth(_ImageId), ntnGdPicture.oGdPictureImaging.GetHeight(_ImageId) - iY1 - iY2 - 1)

                    ImageIdFinal = ntnGdPicture.UnirVertical(ImageIdAux, ImageIdAux2)
                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(ImageIdAux)
                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(ImageIdAux2)
                    ' The joined image replaces the original, which is released here, so the later
                    ' rotation, replacement and release act on the new handle.
                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_ImageId)
                    _ImageId = ImageIdFinal
                Case "BorrarSeleccion"
                    ' Runs eight passes of 8-neighbour bitonal erosion, limited to the selected
                    ' region by the ROI.
                    ntnGdPicture.oGdPictureImaging.FxBitonalErode8(_ImageId)
                    ntnGdPicture.oGdPictureImaging.FxBitonalErode8(_ImageId)
                    ntnGdPicture.oGdPictureImaging.FxBitonalErode8(_ImageId)
                    ntnGdPicture.oGdPictureImaging.FxBitonalErode8(_ImageId)
                    ntnGdPicture.oGdPictureImaging.FxBitonalErode8(_ImageId)
                    ntnGdPicture.oGdPictureImaging.FxBitonalErode8(_ImageId)
                    ntnGdPicture.oGdPictureImaging.FxBitonalErode8(_ImageId)
                    ntnGdPicture.oGdPictureImaging.FxBitonalErode8(_ImageId)
                Case "Crop"
                    ' Cuts the image down to the selected rectangle, which changes the image size.
                    ntnGdPicture.oGdPictureImaging.Crop(_ImageId, iX1, iY1, iX2, iY2)
                ' Any other name leaves the image unchanged, though callers still write it back to
                ' the page.
                Case Else

            End Select

            ntnGdPicture.oGdPictureImaging.ResetROI()

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Decides whether the page can be processed through a single render. A page with exactly one
    ''' image is rendered at 72 DPI into _ImageId. It counts as render mode when the page is itself
    ''' an image or when the render has the same pixel size as that image. For example, a 2480 x
    ''' 3508 scan on an A4 page renders to about 595 x 842, so the sizes differ and the result is
    ''' False.
    ''' </summary>
    Public Function UsarRenderObtenerIdImagen() As Boolean
        UsarRenderObtenerIdImagen = True
        If ntnGdPicture.oGdPicturepdf.GetPageImageCount() = 1 Then
            _ImageId = ntnGdPicture.oGdPicturepdf.RenderPageToGdPictureImageEx(72, True)
            If _ImageId <> 0 Then
                If ntnGdPicture.oGdPicturepdf.IsPageImage() Then
                    UsarRenderObtenerIdImagen = True
                Else
                    Dim width As Integer
                    Dim height As Integer
                    ntnGdPicture.oGdPicturepdf.GetPageImageSize(0, width, height)

                    If ntnGdPicture.oGdPictureImaging.GetHeight(_ImageId) <> height OrElse ntnGdPicture.oGdPictureImaging.GetWidth(_ImageId) <> width Then
                        UsarRenderObtenerIdImagen = False
                    End If
                End If
            End If
        Else
            ' Nothing is rendered, so the caller's release finds no image of an earlier command.
            _ImageId = 0
            UsarRenderObtenerIdImagen = False
        End If

    End Function


    ''' <summary>
    ''' Processes every image embedded in the page, one by one. ExtractPageImage counts from 1 while
    ''' GetPageImageResName counts from 0, so image 1 pairs with name index 0. Each extracted raster
    ''' is released at the end of its loop pass, whether or not extraction worked.
    ''' </summary>
    Public Sub AplicarComandoPDFImagenesGeneral(sNameComando As String)
        Dim Rotation As Integer = 0

        For imageNum As Integer = 0 To ntnGdPicture.oGdPicturepdf.GetPageImageCount() - 1
            _ImageId = ntnGdPicture.oGdPicturepdf.ExtractPageImage(imageNum + 1)

            If _ImageId <> 0 Then
                ' The function extracted successfully the image no. imageNum (GdPictureImage object)
                Me.AplicarComandounaImagenPDF(sNameComando)

                Dim pageImageName As String = ntnGdPicture.oGdPicturepdf.GetPageImageResName(imageNum)
                ntnGdPicture.oGdPicturepdf.ReplaceImage(pageImageName, _ImageId, False, False)
                ntnGdPicture.oGdPicturepdf.SaveGraphicsState()

            Else
                ' Fails extracting image no. imageNum
                MessageBox.Show("No se puede renderizar la imagen" + Str(imageNum), "Error PDF", MessageBoxButton.OK, MessageBoxImage.Information)
            End If
            ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_ImageId)
        Next
    End Sub
    ''' <summary>
    ''' Gate for AplicarComandoPDF: the page needs at least one image, and the checked image must be
    ''' bitonal or grayscale. When the colour check fails, its raster is released here; on success
    ''' it stays in _ImageId for the apply call to use and release.
    ''' </summary>
    Public Function SePuedeAplicarComandosAPagina() As Boolean
        SePuedeAplicarComandosAPagina = True

        SePuedeAplicarComandosAPagina = ComprobarNumeroImagenes()
        If SePuedeAplicarComandosAPagina Then
            SePuedeAplicarComandosAPagina = ComprobarPrimeraImagenColor()
            If SePuedeAplicarComandosAPagina = False Then
                ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_ImageId)
                Return False
            End If
            Return SePuedeAplicarComandosAPagina
        Else
            Return False
        End If
    End Function

    Public Function ComprobarNumeroImagenes() As Boolean
        ComprobarNumeroImagenes = True

        If ntnGdPicture.oGdPicturepdf.GetPageImageCount() = 0 Then
            MessageBox.Show("Está página no contiene ninguna imágen para poder aplicarle cambios.", "El comando no se puede aplicar", MessageBoxButton.OK, MessageBoxImage.Information)
            ComprobarNumeroImagenes = False
        End If

    End Function

    ''' <summary>
    ''' Fills _UsarRender and _ImageId. Outside render mode the page is rendered again at 72 DPI
    ''' only for the colour test. An image passes when its depth is 1 bit or it reports bitonal or
    ''' grayscale; anything else is refused as colour.
    ''' </summary>
    Public Function ComprobarPrimeraImagenColor() As Boolean
        _UsarRender = UsarRenderObtenerIdImagen()

        If _UsarRender = False Then
            _ImageId = ntnGdPicture.oGdPicturepdf.RenderPageToGdPictureImageEx(72, True)
            If _ImageId = 0 Then
                MessageBox.Show("Está página no contiene una imágen válida para poder aplicarle cambios.", "El comando no se puede aplicar", MessageBoxButton.OK, MessageBoxImage.Information)
            End If
        End If
        If ntnGdPicture.oGdPictureImaging.GetBitDepth(_ImageId) <> 1 AndAlso ntnGdPicture.oGdPictureImaging.IsBitonal(_ImageId) = False AndAlso ntnGdPicture.oGdPictureImaging.IsGrayscale(_ImageId) = False Then
            MessageBox.Show("Está página contiene una imágen en color para poder  aplicarle cambios.", "El comando no se puede aplicar", MessageBoxButton.OK, MessageBoxImage.Information)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Gate for AplicarComandoSoloRenderPDF, checked in order: at least one image, a selected
    ''' rectangle, then render mode. The first two checks fail before anything is rendered, so only
    ''' the last failure has a raster to release.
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

        SePuedeAplicarComandosSoloPaginaRender = ComprobarEsPaginaRender()

        If SePuedeAplicarComandosSoloPaginaRender = False Then
            ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_ImageId)
            Return False
        End If

        Return SePuedeAplicarComandosSoloPaginaRender
    End Function

    ''' <summary>
    ''' Unlike ComprobarPrimeraImagenColor, this does not fall back to a fresh render: without
    ''' render mode the command is refused.
    ''' </summary>
    Public Function ComprobarEsPaginaRender() As Boolean
        _UsarRender = UsarRenderObtenerIdImagen()

        If _UsarRender = False Then
            MessageBox.Show("Está página no contiene una sola imágen igual a la página, para poder  aplicarle este comando.", "El comando no se puede aplicar", MessageBoxButton.OK, MessageBoxImage.Information)

        End If

        Return _UsarRender
    End Function

    ''' <summary>
    ''' Selection commands need a rectangle drawn in the viewer. If there is none, this shows a
    ''' message and returns False.
    ''' </summary>
    Public Function ComprobarSiTieneROI() As Boolean
        If Main.VisorGDPicture.IsRect() = False Then
            MessageBox.Show("No ha seleciconado un rectángulo que para aplicar este comando.", "El comando no se puede aplicar", MessageBoxButton.OK, MessageBoxImage.Information)

            ComprobarSiTieneROI = False
        Else
            ComprobarSiTieneROI = True
        End If
    End Function
End Class
