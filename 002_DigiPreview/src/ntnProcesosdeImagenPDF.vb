' Cleans up and recompresses the images inside the PDF held in oGdPicturepdf, page by page,
' according to the flags in PrincipalSettings.Default. PDFCargadoAplicarCompConvSecuencial is the
' driver. It sets the PDF compression defaults and can first delete blank pages through
' EliminarCarasBlancasPDF. It then gets each page's image or images and passes each one to
' AplicarCompresionConversionPaginaRender, which changes bit depth and resolution and calls
' AplicarMejoraIMagenesPDF for the cleanup filters. An image goes back into the PDF through
' ReplaceImage only when the conversion reports a change, and every image handle is released after
' use.
Imports System.Drawing
Imports System.Windows
Imports GdPicture9

Public Class ntnProcesosdeImagenPDF
    ''' <summary>
    ''' Must be set before PDFCargadoAplicarCompConvSecuencial runs, because that method writes to
    ''' its notification text, viewer, page counter and progress bar.
    ''' </summary>
    Property Main As MainWindow
    ''' <summary>
    ''' Runs the enabled cleanup filters on the image in place and returns True if at least one
    ''' filter call was made. If the only flag set is Bordes, the gate passes but no branch matches,
    ''' so the result is False.
    ''' </summary>
    Function AplicarMejoraIMagenesPDF(ImageId As Integer) As Boolean
        Dim b As Boolean = False
        Dim esEscalaGris As Boolean = False
        ' Computed once before any filter runs, so a filter that changes the image does not change
        ' which later filters apply.
        esEscalaGris = oGdPictureImaging.IsGrayscale(ImageId)


        ' The image must be 1-bit, bitonal or grayscale, so an 8-bit grayscale image passes and a
        ' 24-bit colour image is left untouched with False returned. Grayscale images can only be
        ' deskewed, because every other branch requires esEscalaGris to be False.
        If SeTieneAplicarMejoraImagenBasicasAvanzPDF() AndAlso (Not (oGdPictureImaging.GetBitDepth(ImageId) <> 1 AndAlso oGdPictureImaging.IsBitonal(ImageId) = False) OrElse esEscalaGris) Then
            If PrincipalSettings.Default.Limpiar AndAlso esEscalaGris = False Then
                ' Removes isolated dots in two passes: first 2x2 clusters, then single dots by
                ' 8-neighbour connectivity.
                oGdPictureImaging.FxBitonalRemoveIsolatedDots2x2(ImageId)
                oGdPictureImaging.FxBitonalRemoveIsolatedDots8(ImageId)
                b = True
            End If
            If PrincipalSettings.Default.Enderezar = True Then
                If esEscalaGris Then
                    ' Grayscale pages are deskewed with the fixed arguments shown and a white fill
                    ' for uncovered corners; bitonal pages use the library defaults.
                    oGdPictureImaging.AutoDeskew(ImageId, 12, System.Drawing.Color.White, 0.25, False)
                Else
                    oGdPictureImaging.AutoDeskew(ImageId)
                End If
                b = True
            End If
            If PrincipalSettings.Default.ArreglarTexto AndAlso esEscalaGris = False Then
                oGdPictureImaging.FxBitonalDilateV(ImageId)
                b = True
            End If
            If PrincipalSettings.Default.QuitarFondoNegro AndAlso esEscalaGris = False Then
                oGdPictureImaging.FxBitonalErode4(ImageId)
                b = True
            End If
            If PrincipalSettings.Default.BordesNegros AndAlso esEscalaGris = False Then
                oGdPictureImaging.CropBlackBordersEx(ImageId)
                b = True
            End If
            If PrincipalSettings.Default.BordesBlancos AndAlso esEscalaGris = False Then
                oGdPictureImaging.FxBitonalDespeckle(ImageId, False)
                b = True
            End If
            If PrincipalSettings.Default.QuitarGrapas AndAlso esEscalaGris = False Then
                b = True
                oGdPictureImaging.FxBitonalFillHolesHV(ImageId)
            End If


            If PrincipalSettings.Default.QuitarManchasTinta = True AndAlso esEscalaGris = False Then
                b = True
                oGdPictureImaging.RemoveBlob(ImageId, 20, 20, 100, 100, BlobRemoveMode.BlobRemoveModeFavorSpeed)
            End If
            If PrincipalSettings.Default.QuitarHorizontales AndAlso esEscalaGris = False Then
                oGdPictureImaging.RemoveLines(ImageId, LineRemoveOrientation.LineRemoveHorizontal)
                b = True
            End If
            If PrincipalSettings.Default.QuitarVerticales AndAlso esEscalaGris = False Then

                oGdPictureImaging.RemoveLines(ImageId, LineRemoveOrientation.LineRemoveVertical)
                b = True
            End If
            If PrincipalSettings.Default.QuitarPerforaciones AndAlso esEscalaGris = False Then
                oGdPictureImaging.RemoveHolePunch(ImageId)
                b = True
            End If


        End If
        Return b

    End Function

    ''' <summary>
    ''' Converts the image's bit depth as the ConvertirBN and MejorarComprmirir flags request, sets
    ''' 200 dpi and applies the filters. The result starts as True and is only overwritten from the
    ''' filter result when both flags are off, so False means both flags were off and no filter ran.
    ''' In that case the caller does not replace the image.
    ''' </summary>
    Function AplicarCompresionConversionPaginaRender(ByRef ImageId As Integer) As Boolean

        Dim bHayCambio As Boolean = True
        Dim esEscalaGris As Boolean = False
        ' In the black-and-white branch every image ends at 1 bpp and 200 dpi before the filters
        ' run, so the filters always see a bitonal image.
        If PrincipalSettings.Default.ConvertirBN Then

            If oGdPictureImaging.GetBitDepth(ImageId) > 8 Then
                If PrincipalSettings.Default.MejorarComprmirir = True Then
                    If oGdPictureImaging.IsGrayscale(ImageId) Then
                        ' Changes the compression setting on the shared PDF object. It stays in
                        ' effect for the next ReplaceImage unless the caller sets it again.
                        oGdPicturepdf.SetCompressionForBitonalImage(PdfCompression.PdfCompressionJPEG)
                    Else
                        oGdPicturepdf.SetCompressionForBitonalImage(PdfCompression.PdfCompressionCCITT4)
                    End If
                    oGdPictureImaging.ConvertTo1BppSauvola(ImageId, 0.35, 50, 2)
                    oGdPictureImaging.ConvertTo1BppAT(ImageId, 65)
                Else
                    If oGdPictureImaging.IsGrayscale(ImageId) Then
                        ' Deeper images are first reduced to 8 bits, either gray or a 216-colour
                        ' palette, so that the Lanczos bitonal reduction starts from 8-bit data.
                        oGdPictureImaging.ConvertTo8BppGrayScale(ImageId)
                    Else
                        oGdPictureImaging.ConvertTo8Bpp216(ImageId)

                    End If
                    oGdPictureImaging.FxBlackNWhite(ImageId, BitonalReduction.BitonalReductionLanczos)
                    oGdPictureImaging.ConvertTo1BppAT(ImageId, 65)
                End If

            ElseIf oGdPictureImaging.GetBitDepth(ImageId) > 1 Then
                ' Images of 2 to 8 bits skip the 8-bit step and are made bitonal directly.
                If PrincipalSettings.Default.MejorarComprmirir = True Then
                    oGdPictureImaging.ConvertTo1BppSauvola(ImageId, 0.35, 50, 2)
                    oGdPictureImaging.ConvertTo1BppAT(ImageId, 65)
                Else
                    oGdPictureImaging.FxBlackNWhite(ImageId, BitonalReduction.BitonalReductionLanczos)
                    oGdPictureImaging.ConvertTo1BppAT(ImageId, 65)
                End If

            Else
                ' Reached for images of 1 bit or less. With MejorarComprmirir set, a non-grayscale
                ' image is equalized before the threshold of 150; otherwise the fast conversion is
                ' used.
                If PrincipalSettings.Default.MejorarComprmirir = True Then
                    If oGdPictureImaging.IsGrayscale(ImageId) = False Then

                        oGdPictureImaging.FxEqualizeIntensity(ImageId)

                    End If
                    oGdPictureImaging.ConvertTo1Bpp(ImageId, 150)

                Else
                    oGdPictureImaging.ConvertTo1BppFast(ImageId)
                End If
            End If
            oGdPictureImaging.SetHorizontalResolution(ImageId, 200)
            oGdPictureImaging.SetVerticalResolution(ImageId, 200)
            ' The filter result is ignored here, because the conversion above has already changed
            ' the image.
            AplicarMejoraIMagenesPDF(ImageId)

        Else
            If PrincipalSettings.Default.MejorarComprmirir Then
                ' Without black-and-white conversion, depth is reduced while gray or colour is
                ' kept. A colour image becomes 8-bit with the 216-colour palette, which is neither
                ' bitonal nor grayscale, so the filter call that follows skips it.
                If oGdPictureImaging.GetBitDepth(ImageId) > 8 Then
                    If oGdPictureImaging.IsGrayscale(ImageId) Then
                        oGdPictureImaging.ConvertTo8BppGrayScale(ImageId)
                    Else
                        oGdPictureImaging.ConvertTo8Bpp216(ImageId)
                    End If

                    AplicarMejoraIMagenesPDF(ImageId)
                    oGdPictureImaging.SetHorizontalResolution(ImageId, 200)
                    oGdPictureImaging.SetVerticalResolution(ImageId, 200)


                ElseIf oGdPictureImaging.GetBitDepth(ImageId) > 1 Then

                    ' Images of 2 to 8 bits are reduced to a 4-bit, 16-colour palette.
                    oGdPictureImaging.ConvertTo4Bpp16(ImageId)
                    oGdPictureImaging.SetHorizontalResolution(ImageId, 200)
                    oGdPictureImaging.SetVerticalResolution(ImageId, 200)
                    bHayCambio = AplicarMejoraIMagenesPDF(ImageId)
                    ' Overrides the filter result, so this branch always reports a change because
                    ' the depth reduction alone altered the image.
                    bHayCambio = True
                Else
                    ' A 1-bit image that is not grayscale is equalized and thresholded at 75; a
                    ' grayscale one goes straight to the filters.
                    If oGdPictureImaging.IsGrayscale(ImageId) = False Then
                        oGdPictureImaging.FxEqualizeIntensity(ImageId)
                        oGdPictureImaging.ConvertTo1BppAT(ImageId, 75)
                    Else
                    End If
                    AplicarMejoraIMagenesPDF(ImageId)

                End If
                oGdPictureImaging.SetHorizontalResolution(ImageId, 200)
                oGdPictureImaging.SetVerticalResolution(ImageId, 200)
            Else
                ' With neither conversion flag set, only the filters can change the image, so
                ' their result decides whether the caller replaces it.
                oGdPictureImaging.SetHorizontalResolution(ImageId, 200)
                oGdPictureImaging.SetVerticalResolution(ImageId, 200)
                bHayCambio = AplicarMejoraIMagenesPDF(ImageId)
            End If

        End If

        Return bHayCambio
    End Function

    ''' <summary>
    ''' Entry point for processing the loaded PDF. It updates the UI, optionally removes blank
    ''' pages, then walks every page and replaces the images whose conversion reported a change,
    ''' finally redrawing the viewer and thumbnails if anything changed.
    ''' </summary>
    Public Sub PDFCargadoAplicarCompConvSecuencial()

        Dim ImageId As Integer
        ' Matches the 200 dpi that the conversion assigns. This lets a rendered page be compared
        ' pixel for pixel with the embedded image size.
        Dim resolution = 200
        Dim bHayCambio As Boolean
        bHayCambio = False
        Dim ipaso = 1

        Main.NotificacionText.Content = "Mejorando imágenes"
        Main.NotificacionText.Refresh()
        Main.NotificacionText.UpdateLayout()

        Main.VisorGDPicture.DisplayFirstPage()

        Main.VisorGDPicture.Refresh()

        Main.PageCounter.Refresh()
        Main.PageCounter.UpdateLayout()
        Dim PaginaTotal As Integer
        ' PaginaTotal is assigned only here and read only under the same condition at the end of
        ' each page, so the percentage is never computed from an unset total.
        If PrincipalSettings.Default.ProcesarParaleloMaximo = False Then
            Main.progressBar.IsIndeterminate = False
            PaginaTotal = oGdPicturepdf.GetPageCount()
            Main.progressBar.Visibility = Windows.Visibility.Visible
            Main.progressBar.Refresh()
        End If

        Main.Cursor = Input.Cursors.Wait
        ' Default compression for the whole run: JPEG at quality 75 for colour, CCITT4 for
        ' bitonal. The single-image path below sets these again before each replacement.
        oGdPicturepdf.SetJpegQuality(75)
        oGdPicturepdf.EnableCompression(True)

        oGdPicturepdf.SetCompressionForBitonalImage(PdfCompression.PdfCompressionCCITT4)
        oGdPicturepdf.SetCompressionForColorImage(PdfCompression.PdfCompressionJPEG)

        Dim HuboaCambioIMg As Boolean = False
        ' Once any page or image fails, further failures in the same run show no message, so at
        ' most one error box appears per run.
        Dim pagTitulo As Boolean = False
        Dim ActualRotation As Integer = 0
        Dim bEmbebidas As Boolean = True
        ' Blank pages are deleted before the loop, because a For bound is evaluated only once and
        ' must already reflect the reduced page count.
        If PrincipalSettings.Default.LimpiarCarasEnBlanco = True Then

            If EliminarCarasBlancasPDF() = True Then
                Main.VisorGDPicture.DisplayFirstPage()
                Main.NumTotalPaginasImagen = Main.VisorGDPicture.PageCount
                Main.VisorGDPicture.Redraw()
                Main.CargarThumbnails()
            End If
        End If
        Dim tam1 As Integer
        Dim tam2 As Integer
        For NumPagina = 1 To oGdPicturepdf.GetPageCount

            oGdPicturepdf.SelectPage(NumPagina)
            ' Reset for each page. A page that skips the single-image block still has True here,
            ' so it reaches the extraction path only if it has more than one image.
            bEmbebidas = True
            ' A page with a single image is rendered at 200 dpi. If the page is not just that
            ' image, the render is used only when its size matches the embedded image, e.g.
            ' 1700×2200 against 1700×2200. Any mismatch sends the page to the extraction path
            ' below.
            If oGdPicturepdf.GetPageImageCount() = 1 Then

                ' A returned id of 0 means the render failed and sends the page to the error
                ' message branch.
                ImageId = oGdPicturepdf.RenderPageToGdPictureImageEx(resolution, True)
                If ImageId <> 0 Then
                    If oGdPicturepdf.IsPageImage() Then
                        bEmbebidas = True
                    Else
                        ' Reads the first embedded image's size into tam1 (width) and tam2
                        ' (height), which are then compared with the rendered bitmap.
                        oGdPicturepdf.GetPageImageSize(0, tam1, tam2)
                        If oGdPictureImaging.GetHeight(ImageId) <> tam2 OrElse oGdPictureImaging.GetWidth(ImageId) <> tam1 Then
                            bEmbebidas = False
                        End If
                    End If

                    If bEmbebidas Then
                        HuboaCambioIMg = AplicarCompresionConversionPaginaRender(ImageId)
                        If HuboaCambioIMg Then
                            Dim resourceName As String
                            resourceName = oGdPicturepdf.GetPageImageResName(0)
                            ActualRotation = oGdPicturepdf.GetPageRotation()
                            ' The render includes the page's rotation, while the page keeps
                            ' applying its own rotation to the replacement image. The image is
                            ' therefore turned back first: a page rotated by 90 gets a 270 turn,
                            ' so the final display is rotated only once.
                            Select Case ActualRotation
                                Case 180
                                    oGdPictureImaging.Rotate(ImageId, RotateFlipType.Rotate180FlipNone)
                                Case 90
                                    oGdPictureImaging.Rotate(ImageId, RotateFlipType.Rotate270FlipNone)
                                Case 270
                                    oGdPictureImaging.Rotate(ImageId, RotateFlipType.Rotate90FlipNone)
                                Case Else
                            End Select


                            ' Compression is set again here because
                            ' AplicarCompresionConversionPaginaRender may have changed the bitonal
                            ' setting on the shared PDF object.
                            oGdPicturepdf.ResetGraphicsState()
                            oGdPicturepdf.EnableCompression(True)
                            oGdPicturepdf.SetJpegQuality(75)

                            ' Bitonal or grayscale results get CCITT4 as their bitonal
                            ' compression; colour results get JPEG there too.
                            If oGdPictureImaging.IsBitonal(ImageId) OrElse oGdPictureImaging.IsGrayscale(ImageId) Then
                                oGdPicturepdf.SetCompressionForBitonalImage(PdfCompression.PdfCompressionCCITT4)
                            Else
                                oGdPicturepdf.SetCompressionForBitonalImage(PdfCompression.PdfCompressionJPEG)
                            End If
                            oGdPicturepdf.SetCompressionForColorImage(PdfCompression.PdfCompressionJPEG)

                            ' Replaces the first image resource of the page with the processed
                            ' render, under the same resource name.
                            oGdPicturepdf.ReplaceImage(resourceName, ImageId, False, False)
                            oGdPicturepdf.SaveGraphicsState()
                        End If
                    End If

                    ' Set whenever the render succeeds, even if nothing was replaced, so the
                    ' viewer and thumbnails are refreshed at the end.
                    bHayCambio = True
                Else

                    If pagTitulo = False Then
                        MessageBox.Show("No se puede renderizar la página " & Str(NumPagina), "Error PDF", MessageBoxButton.OK, MessageBoxImage.Information)
                        pagTitulo = True
                    End If
                End If
                ' Called on both branches, including when the render returned 0.
                oGdPictureImaging.ReleaseGdPictureImage(ImageId)

            End If
            ' Pages with several images, or whose render did not match the embedded image, process
            ' each image separately. Pages with no images skip both paths.
            If oGdPicturepdf.GetPageImageCount() > 1 OrElse bEmbebidas = False Then

                For imagenes = 0 To (oGdPicturepdf.GetPageImageCount() - 1)
                    ' ExtractPageImage takes a 1-based index, while GetPageImageResName below
                    ' takes a 0-based one. The second image is extracted with 2 and named with 1.
                    ImageId = oGdPicturepdf.ExtractPageImage(imagenes + 1)
                    If ImageId <> 0 Then

                        HuboaCambioIMg = AplicarCompresionConversionPaginaRender(ImageId)
                        If HuboaCambioIMg Then
                            Dim resourceName As String
                            resourceName = oGdPicturepdf.GetPageImageResName(imagenes)

                            ' Compression defaults are set again only after this replacement, so
                            ' they govern the next image. This one uses whatever settings were in
                            ' effect before.
                            oGdPicturepdf.ReplaceImage(resourceName, ImageId, False, False)

                            oGdPicturepdf.SetCompressionForBitonalImage(PdfCompression.PdfCompressionCCITT4)
                            oGdPicturepdf.SetCompressionForColorImage(PdfCompression.PdfCompressionJPEG)
                            oGdPicturepdf.SaveGraphicsState()
                            bHayCambio = True

                        End If
                        oGdPictureImaging.ReleaseGdPictureImage(ImageId)
                    Else

                        If pagTitulo = False Then
                            ' The image number shown is the 0-based loop index.
                            MessageBox.Show("No se puede renderizar la imágen " & Str(imagenes) & " de la página " & Str(NumPagina), "Error PDF", MessageBoxButton.OK, MessageBoxImage.Information)
                            pagTitulo = True
                        End If
                        oGdPictureImaging.ReleaseGdPictureImage(ImageId)

                    End If

                Next

            End If

            If PrincipalSettings.Default.ProcesarParaleloMaximo = False Then
                ' Percentage of pages done: page 3 of 12 gives CInt(300 / 12) = 25.
                ipaso = CInt((NumPagina * 100) / PaginaTotal)
                Main.progressBar.Value = ipaso
                Main.progressBar.Refresh()
                ' Moves the viewer forward one page per iteration so that it follows the page
                ' being processed.
                Main.VisorGDPicture.DisplayNextPage()
                Main.VisorGDPicture.Refresh()
                Main.PageCounter.Refresh()
                Main.PageCounter.UpdateLayout()
            End If
        Next
        Main.NotificacionText.Content = ""
        Main.NotificacionText.Refresh()
        Main.NotificacionText.UpdateLayout()

        Main.Cursor = Input.Cursors.Arrow
        If bHayCambio Then
            Main.VisorGDPicture.DisplayFirstPage()
            Main.VisorGDPicture.Redraw()
            Main.CargarThumbnails()
        End If
    End Sub
    ''' <summary>
    ''' Returns True when any of the processing flags is set. Compared with
    ''' SeTieneAplicarMejoraImagenBasicasAvanzPDF, it also counts blank-page removal,
    ''' MejorarComprmirir and ConvertirBN. If reading the settings throws, it shows the message and
    ''' returns False.
    ''' </summary>
    Function SeTieneAplicarProcMejoraImagenPDF() As Boolean
        Dim b As Boolean = False
        Try
            If PrincipalSettings.Default.Limpiar = True OrElse
                PrincipalSettings.Default.LimpiarCarasEnBlanco OrElse
                PrincipalSettings.Default.Enderezar OrElse
                PrincipalSettings.Default.MejorarComprmirir OrElse
                PrincipalSettings.Default.QuitarFondoNegro OrElse
                PrincipalSettings.Default.QuitarGrapas OrElse
                PrincipalSettings.Default.QuitarPerforaciones OrElse
                PrincipalSettings.Default.QuitarManchasTinta OrElse
                PrincipalSettings.Default.Bordes OrElse
                PrincipalSettings.Default.QuitarHorizontales OrElse
                PrincipalSettings.Default.QuitarVerticales OrElse
                PrincipalSettings.Default.BordesNegros OrElse
                PrincipalSettings.Default.BordesBlancos OrElse
                PrincipalSettings.Default.ConvertirBN OrElse
                PrincipalSettings.Default.ArreglarTexto Then b = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
        Return b
    End Function
    ''' <summary>
    ''' Gate used by AplicarMejoraIMagenesPDF: True only if one of the filter flags is set.
    ''' Conversion and blank-page flags do not count here.
    ''' </summary>
    Function SeTieneAplicarMejoraImagenBasicasAvanzPDF() As Boolean
        Dim bRes As Boolean = False
        Try


            If PrincipalSettings.Default.Limpiar = True OrElse
                PrincipalSettings.Default.Enderezar OrElse
                PrincipalSettings.Default.QuitarFondoNegro OrElse
                PrincipalSettings.Default.QuitarGrapas OrElse
                PrincipalSettings.Default.QuitarPerforaciones OrElse
                PrincipalSettings.Default.QuitarManchasTinta OrElse
                PrincipalSettings.Default.Bordes OrElse
                PrincipalSettings.Default.QuitarHorizontales OrElse
                PrincipalSettings.Default.QuitarVerticales OrElse
                PrincipalSettings.Default.BordesNegros OrElse
                PrincipalSettings.Default.BordesBlancos OrElse
                PrincipalSettings.Default.ArreglarTexto Then bRes = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)

        End Try
        Return bRes
    End Function
    ''' <summary>
    ''' Collects the numbers of blank pages first, then deletes them, and returns True if at least
    ''' one page was removed.
    ''' </summary>
    Function EliminarCarasBlancasPDF() As Boolean
        Dim bHayCambio As Boolean = False
        Dim listaCarasBlancas As New List(Of Integer)
        Dim tmp1 As Boolean
        For NumPagina = 1 To oGdPicturepdf.GetPageCount
            oGdPicturepdf.SelectPage(NumPagina)
            ' First case: a page with no images, no text and no shapes is blank.
            If oGdPicturepdf.GetPageImageCount = 0 AndAlso oGdPicturepdf.PageHasText = False AndAlso oGdPicturepdf.PageHasShape = False Then
                listaCarasBlancas.Add(NumPagina)
            ElseIf oGdPicturepdf.GetPageImageCount = 1 AndAlso oGdPicturepdf.PageHasText = False AndAlso oGdPicturepdf.PageHasShape = False Then
                Dim image As Integer
                image = oGdPicturepdf.RenderPageToGdPictureImage(72, True, False)

                If image <> 0 Then

                    tmp1 = False
                    If oGdPictureImaging.GetBitDepth(image) <> 1 Then
                        oGdPictureImaging.ConvertTo1BppAT(image, 80)
                    End If

                    tmp1 = oGdPictureImaging.IsBlank(image, PrincipalSettings.Default.IndiceConfianzaCarasEnBlanco)

                    If tmp1 Then
                        listaCarasBlancas.Add(NumPagina)
                    End If

                End If
                ' Released even when the render returned 0.
                oGdPictureImaging.ReleaseGdPictureImage(image)
            ElseIf oGdPicturepdf.GetPageImageCount = 0 AndAlso oGdPicturepdf.PageHasShape = False Then
                Dim oString As String
                oString = oGdPicturepdf.GetPageText
                oString = oString.Replace(vbCr, "")
                oString = oString.Replace(vbCrLf, "")
                oString = oString.Replace(vbLf, "")
                oString = oString.Replace(vbCr, "")
                oString = oString.Replace(" ", "")
                oString = oString.Replace(vbTab, "")
                If String.IsNullOrEmpty(oString) Then
                    listaCarasBlancas.Add(NumPagina)
                End If
            End If


        Next
        ' Deleting from the highest page number down keeps the remaining numbers valid. With pages
        ' 2 and 5 blank, page 5 is deleted first, so page 2 is still page 2.
        listaCarasBlancas.Reverse()
        bHayCambio = False
        For Each item In listaCarasBlancas
            bHayCambio = True
            oGdPicturepdf.DeletePage(item)
        Next
        Return bHayCambio
    End Function

End Class
