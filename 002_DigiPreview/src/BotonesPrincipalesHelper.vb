' Turns the document loaded in MainWindow into the output PDF at
' SolicitarNombreHelper.RutaPdfSalidaSinProcesar, with OCR, foliation, PDF/A conversion and a
' digital signature as chosen in PrincipalSettings. ProcesarTodo first applies image enhancement
' and then calls aplicarProcesosImagen. That method sends a signed original to
' aplicarProcesosImagenPDFFirmado, any other non-TIFF original to
' aplicarProcesosImagenPDFSoloTexto, and handles TIFF itself. The steps share the module-level
' GdPicture objects oGdPicturepdf and oGdPictureImaging with Main.CurrentImage, so the PDF and the
' TIFF must both be loaded before SustituirImagenesTifenPdfOriginal runs. Where foliation happens,
' it comes before signing or PDF/A conversion, and each status text is pushed to the screen with
' Refresh before the long call that follows it.
Imports System.Windows

Module BotonesPrincipalesHelper
    ''' <summary>
    ''' Runs image enhancement and then the file processes as one action; an exception from either
    ''' is shown in a message box and ends the action.
    ''' </summary>
    Public Sub ProcesarTodo(ByVal Main As MainWindow)
        Try
            Dim OCR As Boolean = False
            If Not Main.CargadoSoloPDFSinTIF Then
                Dim vProcesosdeImagen As New ntnProcesosdeImagen
                vProcesosdeImagen.Main = Main
                OCR = vProcesosdeImagen.AplicarMejorasImagenTodasPaginas
                Main.NotificacionText.Content = ""
                Main.NotificacionText.Refresh()
                ' A False result from the TIFF enhancement step stops the action here, before any
                ' PDF is written.
                If OCR = False Then
                    Return
                End If
            ElseIf Main.CargadoSoloPDFSinTIF Then
                Dim vProcesosdeImagen As New ntnProcesosdeImagenPDF
                ' For a PDF loaded without a TIFF, enhancement runs only when
                ' SeTieneAplicarProcMejoraImagenPDF asks for it; the file processes below run in
                ' either case.
                If vProcesosdeImagen.SeTieneAplicarProcMejoraImagenPDF() Then
                    vProcesosdeImagen.Main = Main
                    vProcesosdeImagen.PDFCargadoAplicarCompConvSecuencial()
                    OCR = True
                End If
            End If
            ' Passing False suppresses aplicarProcesosImagen's own message, so the combined
            ' message appears only once and only when that call returns True.
            If aplicarProcesosImagen(Main, False) Then
                MessageBox.Show("Todos los Procesos de mejora de imágen y de archivo seleccionados. Documento Creado.", "Aplicados Procesos y Mejoras de imágen.", MessageBoxButton.OK, MessageBoxImage.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Generates the output PDF and returns True only when execution reaches the reporting stage; a
    ''' failed signature or an earlier exception gives False, and vMostrarMensaje controls the
    ''' completion message.
    ''' </summary>
    Public Function aplicarProcesosImagen(ByVal Main As MainWindow, ByVal vMostrarMensaje As Boolean) As Boolean
        Dim serealizaronProcesos As Boolean = False
        Dim vConvertirPDFA As Boolean = False
        Try
            ' Signed originals are tested first, so this method's OCR and foliation never touch a
            ' signed file.
            If Main.PDFOriginalEstaFirmado Then
                Return aplicarProcesosImagenPDFFirmado(Main, vMostrarMensaje)
            ElseIf Main.TipoArchivoOriginal <> EnumFormatosImagen.TIFF Then
                Return aplicarProcesosImagenPDFSoloTexto(Main, vMostrarMensaje)
            End If
            Main.VisorGDPicture.DisplayFirstPage()
            Main.VisorGDPicture.Refresh()
            Main.Cursor = System.Windows.Input.Cursors.Wait
            Main.progressBar.Visibility = System.Windows.Visibility.Visible
            Dim vNotificacion As String = String.Empty
            vNotificacion = "Generando PDF/A"
            ' Starts from the Foliar setting; branches that call SustituirImagenesTifenPdfOriginal
            ' clear it, because that method already foliates the in-memory document when Foliar is
            ' set, and a second pass here would foliate the file again.
            Dim vDebeFoliar As Boolean = PrincipalSettings.Default.Foliar
            ' An original that already contains text gets OCR only if the user declines the cancel
            ' prompt; otherwise the enhanced images replace those in the original PDF.
            If Main.TipoArchivoOriginal = EnumFormatosImagen.PDF_A_OCR OrElse Main.TipoArchivoOriginal = EnumFormatosImagen.PDF_OCR Then
                If PrincipalSettings.Default.OCR Then

                    ' Yes is the default result, and choosing it cancels OCR.
                    If MessageBox.Show("El documento original ya tiene Texto. No se recomienda realizar OCR. ¿Prefiere usted cancelar este proceso?. ", "PDF ya tiene hecho OCR. ¿Cancelar?", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.Yes) = MessageBoxResult.Yes Then
                        ' Turns OCR off in the settings object itself, so later reads of
                        ' PrincipalSettings.Default.OCR in this session see it off.
                        PrincipalSettings.Default.OCR = False
                        Main.NotificacionText.Content = vNotificacion
                        Main.NotificacionText.Refresh()
                        Main.NotificacionText.UpdateLayout()
                        SustituirImagenesTifenPdfOriginal(Main, False)
                        vDebeFoliar = False
                        ' A PDF_OCR original whose unprocessed output already passes EsunPDFA,
                        ' with signing on, still asks for PDF/A; otherwise SeTieneQueConvertirPDFA
                        ' decides. The flag goes to FirmarPdf or is checked before ConvertiraPDFA
                        ' below.
                        If Main.TipoArchivoOriginal = EnumFormatosImagen.PDF_OCR AndAlso ntnGarmeViaV3.EsunPDFA(SolicitarNombreHelper.RutaPdfSalidaSinProcesar) AndAlso PrincipalSettings.Default.Firmar Then
                            vConvertirPDFA = True
                        ElseIf SeTieneQueConvertirPDFA(Main.TipoArchivoOriginal) Then
                            vConvertirPDFA = True
                        End If
                    Else
                        Main.NotificacionText.Content = "Realizando OCR y " & vNotificacion
                        Main.NotificacionText.Refresh()
                        Main.NotificacionText.UpdateLayout()
                        ' The last argument True asks ConvertirTifToPDF for OCR; the non-OCR TIFF
                        ' branch passes False.
                        ConvertirTifToPDF(Main.ArchivoCargado, Main, Main.CurrentImage, "", True)
                        vConvertirPDFA = True
                    End If
                Else
                    ' With OCR off, an original that already has text follows the same steps as
                    ' the cancelled-OCR branch above.
                    Main.NotificacionText.Content = vNotificacion
                    Main.NotificacionText.Refresh()
                    Main.NotificacionText.UpdateLayout()
                    SustituirImagenesTifenPdfOriginal(Main, False)
                    vDebeFoliar = False
                    If Main.TipoArchivoOriginal = EnumFormatosImagen.PDF_OCR AndAlso ntnGarmeViaV3.EsunPDFA(SolicitarNombreHelper.RutaPdfSalidaSinProcesar) AndAlso PrincipalSettings.Default.Firmar Then
                        vConvertirPDFA = True
                    ElseIf SeTieneQueConvertirPDFA(Main.TipoArchivoOriginal) Then
                        vConvertirPDFA = True
                    End If
                End If

            Else

                ' A TIFF original is always rebuilt with ConvertirTifToPDF, with OCR as the
                ' setting says, and vConvertirPDFA ends True either way.
                If PrincipalSettings.Default.OCR Then
                    Main.NotificacionText.Content = "Realizando OCR y " & vNotificacion
                    Main.NotificacionText.Refresh()
                    Main.NotificacionText.UpdateLayout()
                    ConvertirTifToPDF(Main.ArchivoCargado, Main, Main.CurrentImage, "", True)
                Else
                    Main.NotificacionText.Content = vNotificacion
                    Main.NotificacionText.Refresh()
                    Main.NotificacionText.UpdateLayout()
                    ConvertirTifToPDF(Main.ArchivoCargado, Main, Main.CurrentImage, "", False)
                    vConvertirPDFA = True
                End If
                vConvertirPDFA = True

            End If

            ' Foliates the file on disk; a failure shows the text returned through vmensaje but
            ' does not stop signing or conversion.
            If vDebeFoliar Then
                Main.NotificacionText.Content = "Foliando Documento"
                Main.NotificacionText.Refresh()
                Dim vmensaje As String = ""
                If Not ntnDiGiEndorserGarmeVia.FoliarDocumentoPDF(SolicitarNombreHelper.RutaPdfSalidaSinProcesar, vmensaje, "") Then
                    Main.NotificacionText.Content = "Error Foliando documento"
                    Main.NotificacionText.Refresh()
                    Main.NotificacionText.UpdateLayout()
                    System.Windows.MessageBox.Show(vmensaje, "Error Foliando documento PDF/A", MessageBoxButton.OK, MessageBoxImage.Information)
                End If
                Main.NotificacionText.Content = ""
                Main.NotificacionText.Refresh()
            End If
            ' With Firmar on, FirmarPdf receives vConvertirPDFA rather than ConvertiraPDFA running
            ' separately, and a failed signature returns False at once.
            If PrincipalSettings.Default.Firmar Then
                Main.NotificacionText.Content = "Firmando con Certificado Digital"
                Main.NotificacionText.Refresh()
                Main.NotificacionText.UpdateLayout()
                If Not ntnGarmeViaV3.FirmarPdf(SolicitarNombreHelper.RutaPdfSalidaSinProcesar, Main.CurrentImage, vConvertirPDFA) Then
                    Main.VisorGDPicture.DisplayFirstPage()
                    Main.VisorGDPicture.Refresh()
                    Main.NotificacionText.Content = ""
                    Main.NotificacionText.Refresh()
                    Return False
                Else
                    Main.VisorGDPicture.DisplayFirstPage()
                    Main.VisorGDPicture.Refresh()
                End If
            Else
                ' Without signing, conversion runs when the original type requires it or a branch
                ' above set vConvertirPDFA; for a TIFF original both hold.
                If SeTieneQueConvertirPDFA(Main.TipoArchivoOriginal) OrElse vConvertirPDFA Then
                    ntnGarmeViaV3.ConvertiraPDFA(SolicitarNombreHelper.RutaPdfSalidaSinProcesar)
                End If
            End If

            Main.NotificacionText.Refresh()
            ' Success is recorded before the reporting steps, so an exception in them still
            ' returns True.
            serealizaronProcesos = True
            If vMostrarMensaje Then
                MessageBox.Show("Procesos completados. Documento creado.", "Aplicados procesos de archivo", MessageBoxButton.OK, MessageBoxImage.Information)
            End If
            ' Updates the output information in the window, then warns in the status text when the
            ' result exceeds LimiteArchivoMb.
            Main.RecargarObjetoInformativoSalida()
            If Main.ArchivoMayorLimiteMegas(SolicitarNombreHelper.RutaPdfSalidaSinProcesar) Then
                Main.NotificacionText.Content = ("El tamaño del archivo procesado es mayor de " & PrincipalSettings.Default.LimiteArchivoMb.ToString() & " Megabytes")
                Main.NotificacionText.Refresh()
            Else
                Main.NotificacionText.Content = ""
                Main.NotificacionText.Refresh()
            End If
            Main.NotificacionText.UpdateLayout()


        Catch ex As Exception
            ' On an exception the error is shown, the viewer goes back to the first page and the
            ' status text is cleared.
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Main.VisorGDPicture.DisplayFirstPage()
            Main.VisorGDPicture.Refresh()
            Main.NotificacionText.Content = ""
            Main.NotificacionText.Refresh()
        End Try
        Main.Cursor = System.Windows.Input.Cursors.Arrow
        Main.progressBar.Visibility = System.Windows.Visibility.Collapsed
        Return serealizaronProcesos
    End Function
    ''' <summary>
    ''' Writes the enhanced TIFF pages in Main.CurrentImage back into the PDF held in oGdPicturepdf,
    ''' then foliates and saves to the unprocessed output path unless NiFoliarNiGuardar is True.
    ''' TIFF page n is taken to match PDF page n.
    ''' </summary>
    Public Sub SustituirImagenesTifenPdfOriginal(ByVal Main As MainWindow, Optional ByVal NiFoliarNiGuardar As Boolean = False)
        Dim vStatus As GdPicture9.GdPictureStatus
        Try
            Dim pagesCount As Integer
            Dim currentPage As Integer
            oGdPictureImaging.TiffSelectPage(Main.CurrentImage, 1)
            pagesCount = oGdPicturepdf.GetPageCount()
            ' PDF page numbers are 1-based, and the same index selects the matching TIFF page.
            For currentPage = 1 To pagesCount
                oGdPicturepdf.SelectPage(currentPage)
                ' Only pages holding exactly one image are replaced; pages with none or several
                ' keep their original content.
                If (oGdPicturepdf.GetPageImageCount() = 1) Then
                    oGdPictureImaging.TiffSelectPage(Main.CurrentImage, currentPage)

                    ' Each TIFF page is marked 200 dpi before it is inserted.
                    oGdPictureImaging.SetHorizontalResolution(Main.CurrentImage, 200)
                    oGdPictureImaging.SetVerticalResolution(Main.CurrentImage, 200)

                    Dim rotacionSen As Integer = 0
                    Dim vName As String = oGdPicturepdf.GetPageImageResName(0)
                    Dim originalWidth As Int32
                    Dim originalHeight As Int32
                    ' Resource name and pixel size of the page's only image, index 0.
                    oGdPicturepdf.GetPageImageSize(0, originalWidth, originalHeight)

                    ' Replacement happens only when the TIFF page has the embedded image's exact
                    ' pixel size, for example 1700 by 2200 on both sides; a page whose size
                    ' changed keeps its original image.
                    If (oGdPictureImaging.GetHeight(Main.CurrentImage) = originalHeight AndAlso oGdPictureImaging.GetWidth(Main.CurrentImage) = originalWidth) Then
                        ' The image is turned against the page's /Rotate value before insertion: a
                        ' page rotated 90 gets the image turned 270, so the two add to 360 and the
                        ' page shows the CurrentImage orientation.
                        rotacionSen = oGdPicturepdf.GetPageRotation()
                        If rotacionSen = 180 Then
                            oGdPictureImaging.Rotate(Main.CurrentImage, Drawing.RotateFlipType.Rotate180FlipNone)
                        ElseIf rotacionSen = 90 Then
                            oGdPictureImaging.Rotate(Main.CurrentImage, Drawing.RotateFlipType.Rotate270FlipNone)
                        ElseIf rotacionSen = 270 Then
                            oGdPictureImaging.Rotate(Main.CurrentImage, Drawing.RotateFlipType.Rotate90FlipNone)
                        End If
                        vStatus = oGdPicturepdf.ReplaceImage(vName, Main.CurrentImage, False)


                        ' Undoes that turn on CurrentImage so the in-memory TIFF keeps its
                        ' orientation for later steps: 270 is undone by 90, 90 by 270, 180 by 180.
                        rotacionSen = oGdPicturepdf.GetPageRotation()
                        If rotacionSen = 180 Then
                            oGdPictureImaging.Rotate(Main.CurrentImage, Drawing.RotateFlipType.Rotate180FlipNone)
                        ElseIf rotacionSen = 90 Then
                            oGdPictureImaging.Rotate(Main.CurrentImage, Drawing.RotateFlipType.Rotate90FlipNone)
                        ElseIf rotacionSen = 270 Then
                            oGdPictureImaging.Rotate(Main.CurrentImage, Drawing.RotateFlipType.Rotate270FlipNone)
                        End If

                    End If

                End If
            Next
            ' On saving, bitonal images compress with CCITT Group 4 and colour images with JPEG.
            oGdPicturepdf.SetCompressionForBitonalImage(GdPicture9.PdfCompression.PdfCompressionCCITT4)
            oGdPicturepdf.SetCompressionForColorImage(GdPicture9.PdfCompression.PdfCompressionJPEG)
            oGdPicturepdf.SaveGraphicsState()
            ' With NiFoliarNiGuardar True the method stops after the replacements, leaving
            ' foliation and saving to the caller; compression is not enabled then.
            If NiFoliarNiGuardar Then
                Return
            End If
            oGdPicturepdf.EnableCompression(True)
            ' Foliates the in-memory document before it is saved, which is why
            ' aplicarProcesosImagen clears its own vDebeFoliar after calling this method.
            If PrincipalSettings.Default.Foliar Then
                Main.NotificacionText.Content = "Foliando Documento"
                Main.NotificacionText.Refresh()
                Dim vmensaje As String = ""
                If Not ntnDiGiEndorserGarmeVia.FoliarDocumentoPDFImageID(oGdPicturepdf, vmensaje) Then
                    Main.NotificacionText.Content = "Error Foliando documento"
                    Main.NotificacionText.Refresh()
                    System.Windows.MessageBox.Show(vmensaje, "Error Foliando documento PDF/A", MessageBoxButton.OK, MessageBoxImage.Information)
                End If
                Main.NotificacionText.Content = ""
                Main.NotificacionText.Refresh()
            End If
            ' When PDFFirmasElimandas is set the file is written with SaveToFileInc, otherwise
            ' with SaveToFile; both write to the unprocessed output path.
            If Main.PDFFirmasElimandas Then
                oGdPicturepdf.SaveToFileInc(SolicitarNombreHelper.RutaPdfSalidaSinProcesar)

            Else
                oGdPicturepdf.SaveToFile(SolicitarNombreHelper.RutaPdfSalidaSinProcesar, False)
            End If

        Catch ex As Exception
            ' Exceptions are shown and not rethrown, so the caller carries on with its next step.
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

    End Sub
    ''' <summary>
    ''' Decides whether the output still needs PDF/A conversion. Foliar forces it; otherwise only
    ''' PDF_OCR, PDF, TIFF and PDF_SoloTexto originals need it, so a PDF_A_OCR original with Foliar
    ''' off returns False.
    ''' </summary>
    Public Function SeTieneQueConvertirPDFA(ByVal TipoArchivoOriginal As EnumFormatosImagen) As Boolean
        If PrincipalSettings.Default.Foliar Then
            Return True
        End If
        Return TipoArchivoOriginal = EnumFormatosImagen.PDF_OCR OrElse TipoArchivoOriginal = EnumFormatosImagen.PDF OrElse TipoArchivoOriginal = EnumFormatosImagen.TIFF OrElse TipoArchivoOriginal = EnumFormatosImagen.PDF_SoloTexto
    End Function
    ''' <summary>
    ''' Rewrites the unprocessed output by merging it with a document made by NewPDF(True), sets
    ''' author, title, subject and producer, saves over the same path, then reloads the original
    ''' into the shared oGdPicturepdf.
    ''' </summary>
    Public Sub ConvertirPDFFirmadoToPDFFirmadoA()
        Try
            ' The shared document is closed first so the output file can be loaded into it.
            ntnGdPicture.oGdPicturepdf.CloseDocument()
            ntnGdPicture.oGdPicturepdf.LoadFromFile(SolicitarNombreHelper.RutaPdfSalidaSinProcesar, True)
            Dim newPdfDocument As GdPicture9.GdPicturePDF = New GdPicture9.GdPicturePDF
            ' Two-element array with upper bound 1: index 0 is the new document, index 1 the
            ' loaded output.
            Dim pdfFiles As GdPicture9.GdPicturePDF() = New GdPicture9.GdPicturePDF(1) {}
            pdfFiles(0) = New GdPicture9.GdPicturePDF()
            pdfFiles(0).NewPDF(True)
            pdfFiles(0).SetCompressionForBitonalImage(GdPicture9.PdfCompression.PdfCompressionCCITT4)
            pdfFiles(0).SetCompressionForColorImage(GdPicture9.PdfCompression.PdfCompressionJPEG)
            pdfFiles(1) = oGdPicturepdf
            ' MergeDocuments returns a separate document, so both sources can be closed before it
            ' is saved.
            newPdfDocument = pdfFiles(0).MergeDocuments(pdfFiles)
            pdfFiles(0).CloseDocument()
            pdfFiles(1).CloseDocument()
            Dim status As GdPicture9.GdPictureStatus = pdfFiles(0).GetStat()
            ' Only an OK status leads to saving; otherwise the status name is shown and the output
            ' file stays as it was.
            If status = GdPicture9.GdPictureStatus.OK Then
                newPdfDocument.SetAuthor(PrincipalSettings.Default.NombreProfesional)
                newPdfDocument.SetTitle(SolicitarNombreHelper.NombreDocumentoCompletoGarmeVia)
                newPdfDocument.SetSubject(SolicitarNombreHelper.IdExpediente)
                newPdfDocument.SetProducer("GarmeVia Pro")
                newPdfDocument.EnableCompression(True)
                newPdfDocument.SaveToFile(SolicitarNombreHelper.RutaPdfSalidaSinProcesar, False)
                ' Afterwards the shared object holds the original document again, not the output.
                ntnGdPicture.oGdPicturepdf.CloseDocument()
                ntnGdPicture.oGdPicturepdf.LoadFromFile(SolicitarNombreHelper.RutaDocumentolOriginal, True)
                newPdfDocument.CloseDocument()

            Else
                MessageBox.Show("No se ha podido convertir el documento: " & status.ToString(), "Error en la conversión", MessageBoxButton.OK)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

    End Sub
    ''' <summary>
    ''' Handles a signed original: its file is copied unchanged to the output path, or the original
    ''' path is used as the output, and signing is the only processing. Returns True only after a
    ''' successful signature.
    ''' </summary>
    Public Function aplicarProcesosImagenPDFFirmado(ByVal Main As MainWindow, ByVal vMostrarMensaje As Boolean) As Boolean
        Dim serealizaronProcesos As Boolean = False

        Try
            ' When RutaOriginalEnSinProcesar is set, the original file itself becomes the output
            ' and is signed in place; nothing is copied.
            If SolicitarNombreHelper.RutaOriginalEnSinProcesar Then
                SolicitarNombreHelper.RutaPdfSalidaSinProcesar = SolicitarNombreHelper.RutaDocumentolOriginal
            Else
                ' An existing output is replaced only after confirmation; declining re-enables the
                ' export and rename buttons and returns False without signing.
                If System.IO.File.Exists(SolicitarNombreHelper.RutaPdfSalidaSinProcesar) Then
                    If MessageBox.Show("El documento a procesar ya existe. ¿Desea Reemplazarlo?", "Documento existente. ¿Sobreescribir?", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.Yes) = MessageBoxResult.Yes Then
                        My.Computer.FileSystem.CopyFile(SolicitarNombreHelper.RutaDocumentolOriginal, SolicitarNombreHelper.RutaPdfSalidaSinProcesar, True)
                    Else
                        Main.BotonesGenerales.ExpArchivo.IsEnabled = True
                        Main.BotonesGenerales.RenombrarDocumento.IsEnabled = True
                        Return False
                    End If
                Else
                    My.Computer.FileSystem.CopyFile(SolicitarNombreHelper.RutaDocumentolOriginal, SolicitarNombreHelper.RutaPdfSalidaSinProcesar, True)
                End If
            End If

            ' SeTieneQueConvertirPDFA tells the signer whether to convert to PDF/A.
            If PrincipalSettings.Default.Firmar Then
                Main.Cursor = System.Windows.Input.Cursors.Wait
                Main.NotificacionText.Content = "Firmando con Certificado Digital"
                Main.NotificacionText.Refresh()

                ' A failed signature suppresses the success message below and the result is False.
                If Not ntnGarmeViaV3.FirmarPdfOriginalFirmado(SolicitarNombreHelper.RutaPdfSalidaSinProcesar, SeTieneQueConvertirPDFA(Main.TipoArchivoOriginal)) Then
                    vMostrarMensaje = False
                Else
                    serealizaronProcesos = True
                    ' After a successful signature both processing buttons are disabled.
                    Main.BotonesGenerales.Aplicar_Procesos.IsEnabled = False
                    Main.BotonesGenerales.Aplicar_Todo.IsEnabled = False
                End If
                Main.RecargarObjetoInformativoSalida()
                If vMostrarMensaje Then
                    MessageBox.Show("Procesos completados. Documento creado.", "Aplicados procesos de archivo", MessageBoxButton.OK, MessageBoxImage.Information)
                End If
                If Main.ArchivoMayorLimiteMegas(SolicitarNombreHelper.RutaPdfSalidaSinProcesar) Then
                    Main.NotificacionText.Content = ("El tamaño del archivo procesado es mayor de " & PrincipalSettings.Default.LimiteArchivoMb.ToString() & " Megabytes")
                    Main.NotificacionText.Refresh()
                Else
                    Main.NotificacionText.Content = ""
                    Main.NotificacionText.Refresh()
                End If
                Main.NotificacionText.UpdateLayout()
            Else
                ' Without Firmar the copied file is left as it is and the result is False.
                MessageBox.Show("Procesos No Seleccionados. Documento NO FIRMADO.", "No Aplicados los procesos de archivo", MessageBoxButton.OK, MessageBoxImage.Information)
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Main.NotificacionText.Content = ""
            Main.NotificacionText.Refresh()
            Main.NotificacionText.UpdateLayout()
        End Try
        Main.Cursor = System.Windows.Input.Cursors.Arrow
        Return serealizaronProcesos
    End Function
    ''' <summary>
    ''' Handles non-TIFF originals that are not signed. With OCR the output comes from the
    ''' sequential or parallel routine; without it, the shared oGdPicturepdf is saved and the file
    ''' is foliated on disk. Signing or PDF/A conversion follows in both cases.
    ''' </summary>
    Public Function aplicarProcesosImagenPDFSoloTexto(ByVal Main As MainWindow, ByVal vMostrarMensaje As Boolean) As Boolean
        Dim serealizaronProcesos As Boolean = False
        Try
            ' Compression settings go on the shared document before any save: CCITT Group 4 for
            ' bitonal images, JPEG at quality 75 for colour.
            ntnGdPicture.oGdPicturepdf.SetCompressionForBitonalImage(GdPicture9.PdfCompression.PdfCompressionCCITT4)
            ntnGdPicture.oGdPicturepdf.SetCompressionForColorImage(GdPicture9.PdfCompression.PdfCompressionJPEG)

            ntnGdPicture.oGdPicturepdf.EnableCompression(True)
            ntnGdPicture.oGdPicturepdf.SetJpegQuality(75)
            Dim vDebeGenerarPDF As Boolean
            ' ProcesarSecuencial picks one of the two OCR routines; both receive the output path
            ' and Main, and this method then skips its own save and foliation.
            If PrincipalSettings.Default.OCR Then
                If PrincipalSettings.Default.ProcesarSecuencial Then
                    PDFCargadoToPDFOCRSalida_Secuencial(SolicitarNombreHelper.RutaPdfSalidaSinProcesar, Main)
                Else
                    PDFCargadoToPDFOCRSalida_Paralelo(SolicitarNombreHelper.RutaPdfSalidaSinProcesar, Main)
                End If
                vDebeGenerarPDF = False
            Else
                vDebeGenerarPDF = True
            End If

            If vDebeGenerarPDF Then
                If Main.PDFFirmasElimandas Then
                    oGdPicturepdf.SaveToFileInc(SolicitarNombreHelper.RutaPdfSalidaSinProcesar)
                Else
                    oGdPicturepdf.SaveToFile(SolicitarNombreHelper.RutaPdfSalidaSinProcesar, False)
                End If
                ' Foliation runs on the saved file, unlike SustituirImagenesTifenPdfOriginal,
                ' which foliates in memory; a failure is only reported.
                If PrincipalSettings.Default.Foliar Then
                    Main.NotificacionText.Content = "Foliando Documento"
                    Main.NotificacionText.Refresh()
                    Main.NotificacionText.UpdateLayout()
                    Dim vmensaje As String = ""
                    If Not ntnDiGiEndorserGarmeVia.FoliarDocumentoPDF(SolicitarNombreHelper.RutaPdfSalidaSinProcesar, vmensaje, "") Then
                        Main.NotificacionText.Content = "Error Foliando documento"
                        Main.NotificacionText.Refresh()
                        Main.NotificacionText.UpdateLayout()
                        System.Windows.MessageBox.Show(vmensaje, "Error Foliando documento PDF/A", MessageBoxButton.OK, MessageBoxImage.Information)
                    End If
                End If
                Main.NotificacionText.Content = ""
                Main.NotificacionText.Refresh()
                Main.NotificacionText.UpdateLayout()
            End If
            ' From here the flag is True in every case, so FirmarPdfOriginalFirmado always
            ' receives True and, without signing, ConvertiraPDFA always runs.
            vDebeGenerarPDF = True
            serealizaronProcesos = True
            If PrincipalSettings.Default.Firmar Then
                Main.NotificacionText.Content = "Firmando con Certificado Digital"
                Main.NotificacionText.Refresh()
                Main.NotificacionText.UpdateLayout()
                ' A failed signature makes the result False and suppresses the completion message.
                If Not ntnGarmeViaV3.FirmarPdfOriginalFirmado(SolicitarNombreHelper.RutaPdfSalidaSinProcesar, vDebeGenerarPDF) Then
                    vMostrarMensaje = False
                    serealizaronProcesos = False
                End If
                Main.NotificacionText.Content = ""
                Main.NotificacionText.Refresh()
                Main.NotificacionText.UpdateLayout()
            Else
                If vDebeGenerarPDF Then
                    ntnGarmeViaV3.ConvertiraPDFA(SolicitarNombreHelper.RutaPdfSalidaSinProcesar)
                End If
            End If

            If vMostrarMensaje Then
                MessageBox.Show("Procesos completados. Documento creado.", "Aplicados procesos de archivo", MessageBoxButton.OK, MessageBoxImage.Information)
            End If
            Main.RecargarObjetoInformativoSalida()
            If Main.ArchivoMayorLimiteMegas(SolicitarNombreHelper.RutaPdfSalidaSinProcesar) Then
                Main.NotificacionText.Content = ("El tamaño del archivo procesado es mayor de " & PrincipalSettings.Default.LimiteArchivoMb.ToString() & " Megabytes")
                Main.NotificacionText.Refresh()
            Else
                Main.NotificacionText.Content = ""
                Main.NotificacionText.Refresh()
            End If
            Main.NotificacionText.UpdateLayout()
            Return serealizaronProcesos
        Catch ex As Exception
            ' The error is shown and the status cleared; the result is the value of
            ' serealizaronProcesos at that point, which is already True once the save and
            ' foliation stage has passed.
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)

            Main.NotificacionText.Content = ""
            Main.NotificacionText.Refresh()
            Main.NotificacionText.UpdateLayout()

        End Try
        Main.Cursor = System.Windows.Input.Cursors.Arrow

        Return serealizaronProcesos
    End Function


End Module
