' Runs the image-improvement pass over every page of the multipage TIFF held in
' MainWindow.CurrentImage, driven by the PrincipalSettings flags. It first deletes blank pages
' (and the matching PDF pages for non-TIFF originals), working from the last page back. It then
' walks the pages forward: ClonarTIFCargado copies each page into CurrentImageClone before any
' change, then the page is binarized or reduced in depth, cleaned up and compressed. Main must be
' assigned before any call, and the window's blur, cursor and progress bar are reset at the end
' whether or not an error occurred.
Imports GdPicture9
Imports System.Windows
Imports System.Windows.Media.Effects

Public Class ntnProcesosdeImagen




    ''' <summary>
    ''' Every method dereferences this window without checking it, so it has to be set first.
    ''' </summary>
    Property Main As MainWindow

    ''' <summary>
    ''' Returns False when an exception occurs or the user cancels the black-and-white prompt; True
    ''' otherwise, including when no setting asks for any change.
    ''' </summary>
    Function AplicarMejorasImagenTodasPaginas() As Boolean

        Dim blnOK As Boolean = True
        Dim oStatus As GdPicture9.GdPictureStatus
        Dim bBorrado As Boolean = False
        Dim strMsg As String = String.Empty
        Try

            Main.VisorGDPicture.DisplayFirstPage()
            Main.VisorGDPicture.Refresh()
            Main.PageCounter.Refresh()
            Main.PageCounter.UpdateLayout()
            ' The zoom is saved here and put back at the end, after the pages have been edited and
            ' redisplayed.
            Dim dblZoomCopy As Double = Main.VisorGDPicture.Zoom

            Dim blurEffect = New BlurEffect
            blurEffect.Radius = 5
            ' The blur stays on the whole window while pages are processed and is removed after
            ' the Try block on every path.
            Main.Effect = blurEffect
            PrincipalSettings.Default.Save()
            '----------------------------------------------------------------------------
            'quitar pag en blanco
            If PrincipalSettings.Default.LimpiarCarasEnBlanco Then

                ' Running from the last page down means deleting page i never shifts the numbers
                ' of pages still to be checked; e.g. with 5 pages, deleting page 4 leaves pages 1
                ' to 3 in place for the next passes.
                For i = Main.NumTotalPaginasImagen To 1 Step -1
                    bBorrado = False
                    ntnGdPicture.oGdPictureImaging.TiffSelectPage(Main.CurrentImage, i)
                    Dim blnBlanco As Boolean = False
                    ' Pages that are grayscale or deeper than 1 bit are tested on a temporary
                    ' 1-bit copy made with threshold 80, so the page itself keeps its tones; the
                    ' copy is released straight after.
                    If ntnGdPicture.oGdPictureImaging.IsGrayscale(Main.CurrentImage) OrElse Not ntnGdPicture.oGdPictureImaging.GetBitDepth(Main.CurrentImage) = 1 Then

                        Dim idCloneImageTemp As Integer = ntnGdPicture.oGdPictureImaging.CreateClonedGdPictureImage(Main.CurrentImage)
                        ntnGdPicture.oGdPictureImaging.ConvertTo1BppAT(idCloneImageTemp, 80)
                        blnBlanco = ntnGdPicture.oGdPictureImaging.IsBlank(idCloneImageTemp, PrincipalSettings.Default.IndiceConfianzaCarasEnBlanco)
                        ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(idCloneImageTemp)
                    Else
                        blnBlanco = ntnGdPicture.oGdPictureImaging.IsBlank(Main.CurrentImage, PrincipalSettings.Default.IndiceConfianzaCarasEnBlanco)
                    End If
                    If blnBlanco Then
                        ntnGdPicture.oGdPictureImaging.TiffDeletePage(Main.CurrentImage, i)
                        bBorrado = True
                        ' For an original that is not a TIFF, the same page is removed from the
                        ' PDF so its numbering stays in step with the TIFF.
                        If Not Main.TipoArchivoOriginal = EnumFormatosImagen.TIFF Then
                            ntnGdPicture.oGdPicturepdf.DeletePage(i)
                        End If
                    End If

                Next
                ' The views are rebuilt once after the whole loop instead of after each deletion,
                ' and the window is told the page set has changed.
                If bBorrado Then
                    Main.ShowBitmap()
                    Main.CargarThumbnails()
                    Main.TotalPage.Refresh()
                    Main.TotalPage.UpdateLayout()
                    Main.PageCounter.Refresh()
                    Main.PageCounter.UpdateLayout()
                    Main.SeHanAgregadoPaginas = True
                End If
            End If
            ' ClonarTIFCargado frees the previous clone when it builds a new one during the page
            ' loop.
            '-----------------------------------------------------------------------------

            Dim boolConfirmoBN As Boolean
            ' boolConfirmoBN is still False at this point, so entry depends on
            ' SeTieneAplicarProcMejoraImagen alone.
            If SeTieneAplicarProcMejoraImagen() OrElse boolConfirmoBN Then
                Main.Cursor = Input.Cursors.Wait

                ' In maximum-parallel mode the progress bar stays hidden and progress is shown
                ' only as page-numbered text.
                If Not PrincipalSettings.Default.ProcesarParaleloMaximo Then
                    Main.progressBar.IsIndeterminate = False
                    Main.progressBar.Visibility = Visibility.Visible
                    Main.progressBar.Refresh()
                End If
                Main.NotificacionText.Content = "Mejorando imágenes"
                Main.NotificacionText.Refresh()
                Main.NotificacionText.UpdateLayout()

                Dim intProgress As Integer
                Dim blnPrimerAvisoConversorBN As Boolean = False
                For iPag = 1 To Main.NumTotalPaginasImagen
                    If PrincipalSettings.Default.ProcesarParaleloMaximo Then
                        ' In this mode the TIFF page is selected explicitly before it is worked
                        ' on.
                        ntnGdPicture.oGdPictureImaging.TiffSelectPage(Main.CurrentImage, iPag)
                        Main.NotificacionText.Content = "Mejorando imágenes, página " & iPag.ToString
                        Main.NotificacionText.Refresh()
                        Main.NotificacionText.UpdateLayout()
                    End If
                    ' Every page is copied into the clone before any of its tones can be
                    ' discarded.
                    ClonarTIFCargado(iPag)
                    Dim bisGray As Boolean = False
                    bisGray = ntnGdPicture.oGdPictureImaging.IsGrayscale(Main.CurrentImage)

                    ' This block decides whether the page goes to 1 bit; pages that are already
                    ' bitonal and not grayscale go to the Else branch.
                    If boolConfirmoBN OrElse PrincipalSettings.Default.ConvertirBN Then
                        If Not ntnGdPicture.oGdPictureImaging.IsBitonal(Main.CurrentImage) OrElse bisGray Then
                            ' With the ConvertirBN setting on, the page is converted without
                            ' asking and the prompt below is skipped.
                            If PrincipalSettings.Default.ConvertirBN Then
                                blnPrimerAvisoConversorBN = True
                                boolConfirmoBN = True
                            End If
                            If Not blnPrimerAvisoConversorBN Then
                                Dim msgresult As MessageBoxResult = MessageBox.Show("¿DESEA CONVERTIR EL DOCUMENTO A BLANCO Y NEGRO?" & vbCr & "El documento puede ser mayor de 10Mg. Es necesario convertirlo a Blanco y Negro, para reducir su tamaño.", "Convertir B/N. ¿Desea Convertirlo?", MessageBoxButton.YesNoCancel, MessageBoxImage.Question, MessageBoxResult.Yes)
                                ' No keeps the tones, Cancel marks the run as failed and leaves
                                ' the page loop at once, and any other answer converts; the
                                ' question is asked only once per run.
                                Select Case msgresult
                                    Case MessageBoxResult.No
                                        boolConfirmoBN = False
                                    Case MessageBoxResult.Cancel
                                        blnOK = False
                                        Exit For
                                    Case Else
                                        boolConfirmoBN = True
                                End Select
                                blnPrimerAvisoConversorBN = True
                            End If
                            If Not boolConfirmoBN Then
                                If PrincipalSettings.Default.MejorarComprmirir Then

                                End If
                                ' Without conversion, only pages deeper than 8 bits are reduced:
                                ' grayscale pages to 8-bit gray, colour pages to a 216-colour
                                ' palette.
                                If ntnGdPicture.oGdPictureImaging.GetBitDepth(Main.CurrentImage) > 8 Then
                                    If bisGray Then
                                        ntnGdPicture.oGdPictureImaging.ConvertTo8BppGrayScale(Main.CurrentImage)
                                    Else
                                        ntnGdPicture.oGdPictureImaging.ConvertTo8Bpp216(Main.CurrentImage)
                                    End If
                                End If
                            Else
                                If PrincipalSettings.Default.MejorarComprmirir Then
                                    ' With compression on, a Sauvola binarization is applied first
                                    ' and then a fixed threshold of 65.
                                    ntnGdPicture.oGdPictureImaging.ConvertTo1BppSauvola(Main.CurrentImage, 0.35F, 50, 2)
                                    ntnGdPicture.oGdPictureImaging.ConvertTo1BppAT(Main.CurrentImage, 65)
                                Else
                                    ' The clone already holds the page with its tones.
                                    ntnGdPicture.oGdPictureImaging.FxBlackNWhite(Main.CurrentImage, CType(5, BitonalReduction))
                                    ntnGdPicture.oGdPictureImaging.ConvertTo1BppAT(Main.CurrentImage, 65)
                                End If
                            End If
                        Else
                            If PrincipalSettings.Default.MejorarComprmirir AndAlso Not bisGray Then
                                ntnGdPicture.oGdPictureImaging.FxEqualizeIntensity(Main.CurrentImage)
                            End If
                            ' Already-bitonal colour pages are equalized first when compression is
                            ' on; every page here is then thresholded at 65.
                            ntnGdPicture.oGdPictureImaging.ConvertTo1BppAT(Main.CurrentImage, 65)
                        End If
                    End If
                    ' Grayscale is read again because the steps above may have turned the page
                    ' into 1 bit.
                    bisGray = ntnGdPicture.oGdPictureImaging.IsGrayscale(Main.CurrentImage)

                    If SeTieneAplicarProcMejoraImagen() Then
                        ' The bitonal cleanup filters run only on pages that are not grayscale,
                        ' unless compression is on.
                        If PrincipalSettings.Default.Limpiar AndAlso (Not bisGray OrElse PrincipalSettings.Default.MejorarComprmirir) Then
                            ntnGdPicture.oGdPictureImaging.FxBitonalRemoveIsolatedDots2x2(Main.CurrentImage)
                            ntnGdPicture.oGdPictureImaging.FxBitonalRemoveIsolatedDots8(Main.CurrentImage)
                        End If
                        If PrincipalSettings.Default.Enderezar Then
                            ' Grayscale pages are deskewed with explicit parameters and a white
                            ' fill colour; other pages use the library defaults.
                            If bisGray Then
                                ntnGdPicture.oGdPictureImaging.AutoDeskew(Main.CurrentImage, 12, Drawing.Color.White, 0.25, False)
                            Else
                                ntnGdPicture.oGdPictureImaging.AutoDeskew(Main.CurrentImage)
                            End If
                        End If
                        If PrincipalSettings.Default.ArreglarTexto AndAlso (Not bisGray OrElse PrincipalSettings.Default.MejorarComprmirir) Then ntnGdPicture.oGdPictureImaging.FxBitonalDilateV(Main.CurrentImage)
                        If PrincipalSettings.Default.QuitarFondoNegro AndAlso (Not bisGray OrElse PrincipalSettings.Default.MejorarComprmirir) Then ntnGdPicture.oGdPictureImaging.FxBitonalErode4(Main.CurrentImage)
                        If PrincipalSettings.Default.BordesNegros AndAlso (Not bisGray OrElse PrincipalSettings.Default.MejorarComprmirir) Then ntnGdPicture.oGdPictureImaging.CropBlackBordersEx(Main.CurrentImage)
                        If PrincipalSettings.Default.BordesBlancos AndAlso (Not bisGray OrElse PrincipalSettings.Default.MejorarComprmirir) Then ntnGdPicture.oGdPictureImaging.FxBitonalDespeckle(Main.CurrentImage, False)
                        If PrincipalSettings.Default.QuitarGrapas AndAlso (Not bisGray OrElse PrincipalSettings.Default.MejorarComprmirir) Then ntnGdPicture.oGdPictureImaging.FxBitonalFillHolesHV(Main.CurrentImage)
                        If PrincipalSettings.Default.QuitarManchasTinta AndAlso (Not bisGray OrElse PrincipalSettings.Default.MejorarComprmirir) Then ntnGdPicture.oGdPictureImaging.RemoveBlob(Main.CurrentImage, 20, 20, 100, 100, CType(1, BlobRemoveMode))
                        If PrincipalSettings.Default.QuitarHorizontales AndAlso (Not bisGray OrElse PrincipalSettings.Default.MejorarComprmirir) Then ntnGdPicture.oGdPictureImaging.RemoveLines(Main.CurrentImage, LineRemoveOrientation.Horizontal)
                        If PrincipalSettings.Default.QuitarVerticales AndAlso (Not bisGray OrElse PrincipalSettings.Default.MejorarComprmirir) Then ntnGdPicture.oGdPictureImaging.RemoveLines(Main.CurrentImage, LineRemoveOrientation.Vertical)
                        If PrincipalSettings.Default.QuitarPerforaciones AndAlso (Not bisGray OrElse PrincipalSettings.Default.MejorarComprmirir) Then ntnGdPicture.oGdPictureImaging.RemoveHolePunch(Main.CurrentImage)

                        ' Final compression runs only when no black-and-white conversion took
                        ' place on this run.
                        If PrincipalSettings.Default.MejorarComprmirir AndAlso Not boolConfirmoBN AndAlso Not PrincipalSettings.Default.ConvertirBN Then
                            If (Not ntnGdPicture.oGdPictureImaging.IsBitonal(Main.CurrentImage) OrElse bisGray) Then
                                ' Non-bitonal pages deeper than 8 bits drop to 8 bits; those at 8
                                ' bits or less drop to a 16-colour 4-bit palette.
                                If ntnGdPicture.oGdPictureImaging.GetBitDepth(Main.CurrentImage) > 8 Then
                                    If bisGray Then
                                        ntnGdPicture.oGdPictureImaging.ConvertTo8BppGrayScale(Main.CurrentImage)
                                    Else
                                        ntnGdPicture.oGdPictureImaging.ConvertTo8Bpp216(Main.CurrentImage)
                                    End If
                                Else
                                    ntnGdPicture.oGdPictureImaging.ConvertTo4Bpp16(Main.CurrentImage)
                                End If
                            Else
                                If Not bisGray Then
                                    ntnGdPicture.oGdPictureImaging.FxEqualizeIntensity(Main.CurrentImage)
                                    ' Bitonal colour pages are equalized and thresholded again at
                                    ' 125. The 200 dpi resolution below is set on bitonal pages
                                    ' whether or not they are grayscale.
                                    ntnGdPicture.oGdPictureImaging.ConvertTo1Bpp(Main.CurrentImage, 125)
                                End If

                                ntnGdPicture.oGdPictureImaging.SetHorizontalResolution(Main.CurrentImage, 200.0F)
                                ntnGdPicture.oGdPictureImaging.SetVerticalResolution(Main.CurrentImage, 200.0F)
                            End If
                        End If
                    End If
                    If Not PrincipalSettings.Default.ProcesarParaleloMaximo Then
                        ' The viewer is moved to the page just processed and then to the next one,
                        ' so the display follows the loop.
                        Main.VisorGDPicture.DisplayPage(iPag)
                        Main.VisorGDPicture.DisplayNextPage()
                        Main.VisorGDPicture.Refresh()
                        Main.PageCounter.Refresh()
                        Main.PageCounter.UpdateLayout()
                        ' The Double result is rounded on assignment to Integer: page 1 of 3 gives
                        ' 33.33, stored as 33; page 2 of 3 gives 66.67, stored as 67.
                        intProgress = iPag * 100 / Main.NumTotalPaginasImagen
                        Main.progressBar.Value = intProgress
                        Main.progressBar.Refresh()
                    End If
                Next
                ' Set only when conversion was applied; a run left with Cancel still reaches this
                ' check and the refresh below.
                If boolConfirmoBN Then
                    Main.SonTodasPaginasBN = True
                End If
            End If
            Main.NotificacionText.Content = ""
            Main.NotificacionText.Refresh()
            Main.NotificacionText.UpdateLayout()
            ' The display, thumbnails and edited-document information are rebuilt from the
            ' modified image once all pages are done.
            Main.VisorGDPicture.DisplayFirstPage()
            Main.VisorGDPicture.Zoom = dblZoomCopy
            Main.ShowBitmap()
            Main.CargarThumbnails()
            Main.RecargarObjetoInformativoEditado()

        Catch ex As Exception
            ' The error is shown but not thrown on, so the cleanup below still runs and the caller
            ' sees False.
            blnOK = False
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", System.Windows.MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
        Main.Effect = Nothing
        Main.progressBar.Visibility = Visibility.Collapsed
        Main.Cursor = Input.Cursors.Arrow
        ' The bar is returned to indeterminate mode for later use, undoing the change made at the
        ' start of processing.
        Main.progressBar.IsIndeterminate = True
        Return blnOK
    End Function
    ''' <summary>
    ''' True when at least one improvement flag is set. The list also includes flags, such as
    ''' LimpiarCarasEnBlanco and Bordes, that the page loop does not read. If reading the settings
    ''' throws, the message is shown and False is returned.
    ''' </summary>
    Function SeTieneAplicarProcMejoraImagen() As Boolean
        Dim blnResult As Boolean = False
        Try
            If PrincipalSettings.Default.Limpiar OrElse PrincipalSettings.Default.LimpiarCarasEnBlanco OrElse _
                PrincipalSettings.Default.Enderezar OrElse PrincipalSettings.Default.MejorarComprmirir OrElse _
                PrincipalSettings.Default.QuitarFondoNegro OrElse PrincipalSettings.Default.QuitarGrapas OrElse _
                PrincipalSettings.Default.QuitarPerforaciones OrElse PrincipalSettings.Default.QuitarManchasTinta OrElse _
                PrincipalSettings.Default.Bordes OrElse _
                PrincipalSettings.Default.QuitarHorizontales OrElse PrincipalSettings.Default.QuitarVerticales OrElse _
                PrincipalSettings.Default.BordesNegros OrElse PrincipalSettings.Default.BordesBlancos OrElse PrincipalSettings.Default.ConvertirBN OrElse PrincipalSettings.Default.ArreglarTexto Then
                blnResult = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", System.Windows.MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
        Return blnResult
    End Function
    ''' <summary>
    ''' Keeps CurrentImageClone as a page-by-page copy of CurrentImage taken before editing. The
    ''' call for page 1 must come first: it releases the old clone and starts a new multipage TIFF.
    ''' Each later call inserts the current page at position i, so the calls must follow page order.
    ''' </summary>
    Sub ClonarTIFCargado(ByVal i As Integer)
        If i = 1 Then
            ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(Main.CurrentImageClone)
            Main.CurrentImageClone = ntnGdPicture.oGdPictureImaging.TiffCreateMultiPageFromGdPictureImage(Main.CurrentImage)
        Else
            ntnGdPicture.oGdPictureImaging.TiffInsertPageFromGdPictureImage(Main.CurrentImageClone, i, Main.CurrentImage)
        End If

    End Sub

End Class
