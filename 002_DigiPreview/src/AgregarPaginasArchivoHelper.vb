' Adds pages from a file to the document open in the main window, or replaces that document's
' file, depending on the mode in Intres. The file is either passed in or chosen in a dialog. The
' current document's format, StrExtension, decides where pages go: a TIFF target receives them in
' the multipage handle Main.CurrentImage, and a PDF target receives them in the shared
' ntnGdPicture.oGdPicturepdf. A PDF target also appends to Main.CurrentImage unless
' Main.CargadoSoloPDFSinTIF says no TIFF copy exists. The chosen file's own extension decides how
' pages are read: PDF pages are rendered at 200 dpi, TIFF pages are selected one by one, and
' anything else is loaded as a single image. Main.SonTodasPaginasBN is only ever cleared here, and
' the viewer is emptied first and rebuilt at the end.
Imports System.IO
Imports System.Windows
Imports System.Windows.Input
Imports GdPicture9

''' <summary>
''' Holds the one entry point used to add, insert or overwrite pages from a file; it works only
''' through the MainWindow passed in and the shared ntnGdPicture objects.
''' </summary>
Module AgregarPaginasArchivoHelper

    ''' <summary>
    ''' Intres picks append, insert, overwrite or a mode that does nothing here. StrExtension is the
    ''' current document's format. strArchivoAdd, when not empty, skips the file dialog. The result
    ''' is True once the selected mode has run, and False when the dialog is cancelled, a load fails
    ''' or any exception is thrown.
    ''' </summary>
    Function AgregarDesdeArchivo(Main As MainWindow, Intres As AdquirirDesdeResponseEnum, StrExtension As String, Optional strArchivoAdd As String = "") As Boolean

        ' The function starts as False, so the Exit Function taken on a cancelled dialog returns
        ' False without touching the viewer.
        AgregarDesdeArchivo = False

        ' Holds the source PDF in several branches, and a temporary one-page PDF in the
        ' single-image insert path.
        Dim GdPicturePDF As GdPicturePDF
        ' Integer handle of a GdPicture image. Each rendered or loaded page gets one, and the
        ' handle is released after use so only one page is held at a time in the page loops.
        Dim gdpic As Integer = 0
        ' Status of the last load or append. Each load check compares it with 0, which is the
        ' success status.
        Dim gdres As GdPictureStatus
        ' Full path of the file whose pages are added; it stays empty only when the method has
        ' already left.
        Dim ArchivoElegido As String = ""
        ' Upper-cased extension of the chosen file, which selects the reading strategy in every
        ' mode.
        Dim extension_Renamed As String

        Dim SolamenteImagen As Boolean = False

        Dim PDFsOnlyText As Boolean = False
        Try
            ''Elegir el archivo PDF

            If Not String.IsNullOrEmpty(strArchivoAdd) Then
                ' A caller-supplied path is used as is, with no existence check before the library
                ' tries to load it.
                ArchivoElegido = strArchivoAdd
            Else
                ' The dialog is filtered by the current document's format; an empty return means
                ' the user cancelled.
                ArchivoElegido = SeleccionarArchivoGarmeVia(StrExtension)
                If String.IsNullOrEmpty(ArchivoElegido) Then
                    Exit Function
                End If
            End If
            ' The wait cursor, progress bar and status text are set before the long page work.
            ' Nothing in this method puts the cursor back or hides the bar on any path.
            Main.Cursor = Cursors.Wait
            Main.progressBar.Visibility = Visibility.Visible
            Main.progressBar.Refresh()
            Main.NotificacionText.Content = "Agregando archivo"
            Main.NotificacionText.Refresh()
            ' The viewer, its thumbnails and its open document are emptied in every mode,
            ' including NuevoExpediente. Only the paths that reach the end redisplay the document,
            ' so an early Return False leaves the viewer empty.
            Main.VisorGDPicture.Clear()
            Main.VisorThumbnails.ClearAllItems()
            Main.VisorGDPicture.CloseDocument(True)
            ' A file with no extension yields an empty string, which falls into the single-image
            ' Case Else branches below.
            extension_Renamed = IO.Path.GetExtension(ArchivoElegido)
            ' Upper-casing lets ".pdf" or ".Tif" match the cases below. StrExtension is not
            ' upper-cased here, so it is matched exactly as passed.
            extension_Renamed = extension_Renamed.ToUpper
            ' Each mode keeps the current document's page order and only changes where the new
            ' pages land: the end, the current page, or a full file replacement.
            Select Case Intres
                ' Append mode: every page from the source goes after the last existing page, in
                ' source order.
                Case AdquirirDesdeResponseEnum.AgregarPaginas
                    Select Case StrExtension
                        ' Target is a TIFF, so every page ends up appended to the multipage image
                        ' Main.CurrentImage.
                        Case ".TIF", ".TIFF"
                            Select Case extension_Renamed
                                ' PDF source into a TIFF target: each PDF page is rasterised and
                                ' appended as a TIFF page.
                                Case ".PDF"
                                    GdPicturePDF = New GdPicturePDF
                                    ' If the load fails, the else branch shows a message and
                                    ' returns False before any page is appended.
                                    gdres = GdPicturePDF.LoadFromFile(ArchivoElegido, True)
                                    If gdres = 0 Then
                                        Dim PageCount As Integer = GdPicturePDF.GetPageCount()
                                        ' Pages are 1-based. A PDF reporting 0 pages skips the
                                        ' loop, and nothing is appended.
                                        For i As Integer = 1 To PageCount
                                            GdPicturePDF.SelectPage(i)
                                            ' Rendering at 200 dpi matches the resolution stamped
                                            ' on every added page in this method, so all added
                                            ' pages share one resolution.
                                            gdpic = GdPicturePDF.RenderPageToGdPictureImage(200, False)
                                            ' One page that is not pure black and white is enough
                                            ' to clear the document-wide flag. No path here sets
                                            ' it back to True.
                                            If ntnGdPicture.oGdPictureImaging.IsBitonal(gdpic) = False Then
                                                Main.SonTodasPaginasBN = False
                                            End If
                                            ' Horizontal and vertical resolution are both set to
                                            ' 200 so the appended TIFF page carries the same dpi
                                            ' as the render.
                                            ntnGdPicture.oGdPictureImaging.SetHorizontalResolution(gdpic, 200)
                                            ntnGdPicture.oGdPictureImaging.SetVerticalResolution(gdpic, 200)
                                            ' The page is appended to the end of
                                            ' Main.CurrentImage, and the rendered image is
                                            ' released right after, so a long PDF does not keep
                                            ' all its pages in memory.
                                            ntnGdPicture.oGdPictureImaging.TiffAppendPageFromGdPictureImage(Main.CurrentImage, gdpic)
                                            ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                            ' The counter shows the 1-based page just added; a
                                            ' 3-page PDF shows 1, 2 and 3 in turn.
                                            Main.NotificacionText.Content = ("Añadiendo páginas: " & i.ToString)
                                            Main.NotificacionText.Refresh()
                                            Main.progressBar.Refresh()
                                            Main.NotificacionText.UpdateLayout()
                                        Next i

                                    Else
                                        ' The load failure is reported and the source closed. The
                                        ' method returns False without the success message, and
                                        ' the viewer cleared above is not refilled.
                                        MsgBox("No se ha podido cargar el PDF seleccionado. Compruebe sus propiedades")
                                        GdPicturePDF.CloseDocument()
                                        Return False
                                    End If
                                    GdPicturePDF.CloseDocument()

                                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                ' Case Is = ".TIF", ".TIFF" matches the same two values as a plain
                                ' list would.
                                Case Is = ".TIF", ".TIFF"
                                    ' The whole multipage TIFF is opened as one handle. GetStat
                                    ' then reads the status of that call, because
                                    ' TiffCreateMultiPageFromFile returns a handle, not a status.
                                    gdpic = ntnGdPicture.oGdPictureImaging.TiffCreateMultiPageFromFile(ArchivoElegido)
                                    gdres = ntnGdPicture.oGdPictureImaging.GetStat()
                                    If gdres = 0 Then
                                        Dim pageCount As Integer = ntnGdPicture.oGdPictureImaging.TiffGetPageCount(gdpic)
                                        For i As Integer = 1 To pageCount
                                            ' Selecting page i makes it the active frame of the
                                            ' handle, so IsBitonal, the resolution setters and the
                                            ' append all act on that page.
                                            ntnGdPicture.oGdPictureImaging.TiffSelectPage(gdpic, i)
                                            If ntnGdPicture.oGdPictureImaging.IsBitonal(gdpic) = False Then
                                                Main.SonTodasPaginasBN = False
                                            End If
                                            ntnGdPicture.oGdPictureImaging.SetHorizontalResolution(gdpic, 200)
                                            ntnGdPicture.oGdPictureImaging.SetVerticalResolution(gdpic, 200)
                                            ' Pages are appended in source order, page 1 first.
                                            ' The handle is released once after the loop, not per
                                            ' page, because all pages share it.
                                            gdres = ntnGdPicture.oGdPictureImaging.TiffAppendPageFromGdPictureImage(Main.CurrentImage, gdpic)

                                            Main.NotificacionText.Content = ("Añadiendo páginas: " & i.ToString)
                                            Main.NotificacionText.Refresh()
                                            Main.progressBar.Refresh()
                                            Main.NotificacionText.UpdateLayout()

                                        Next i
                                        ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                    Else
                                        ' On a failed TIFF load, the handle is released and False
                                        ' is returned without the success message.
                                        MsgBox("No se ha podido cargar el TIFF seleccionado. Compruebe sus propiedades")
                                        ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                        Return False
                                    End If
                                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                ' Any other extension, such as an image format or no extension, is
                                ' loaded as a single image, with no status check before use.
                                Case Else
                                    gdpic = ntnGdPicture.oGdPictureImaging.CreateGdPictureImageFromFile(ArchivoElegido)
                                    If ntnGdPicture.oGdPictureImaging.IsBitonal(gdpic) = False Then
                                        Main.SonTodasPaginasBN = False
                                    End If
                                    ntnGdPicture.oGdPictureImaging.SetHorizontalResolution(gdpic, 200)
                                    ntnGdPicture.oGdPictureImaging.SetVerticalResolution(gdpic, 200)
                                    ' The single image becomes one new page at the end of
                                    ' Main.CurrentImage.
                                    gdres = ntnGdPicture.oGdPictureImaging.TiffAppendPageFromGdPictureImage(Main.CurrentImage, gdpic)
                                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                    Main.NotificacionText.Content = ("Añadiendo página")
                                    Main.NotificacionText.Refresh()
                                    Main.progressBar.Refresh()
                                    Main.NotificacionText.UpdateLayout()
                            End Select

                            ' The TIFF target is redrawn and its thumbnails rebuilt so the new
                            ' pages appear.
                            Main.ShowBitmap()

                            Main.CargarThumbnails()
                            ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                        ' Target is a PDF; pages go into the shared ntnGdPicture.oGdPicturepdf,
                        ' and also into Main.CurrentImage when a TIFF copy is kept.
                        Case ".PDF"
                            Select Case extension_Renamed
                                Case ".PDF"

                                    ' With CargadoSoloPDFSinTIF True, the document exists only as
                                    ' a PDF. The source PDF is merged whole, and pages are
                                    ' rendered only to check their colour.
                                    If Main.CargadoSoloPDFSinTIF = True Then
                                        ' Dim gdpictureTiff(1) gives two elements, 0 and 1.
                                        ' Element 1 is the source PDF, and element 0 is set to the
                                        ' current shared PDF just before the merge.
                                        Dim gdpictureTiff(1) As GdPicturePDF
                                        gdpictureTiff(1) = New GdPicturePDF()
                                        gdres = gdpictureTiff(1).LoadFromFile(ArchivoElegido, True)
                                        If gdres = 0 Then
                                            ' Compression is set on the source document: JPEG for
                                            ' colour images and CCITT4 for bitonal images.
                                            gdpictureTiff(1).SetCompressionForColorImage(PdfCompression.PdfCompressionJPEG)
                                            gdpictureTiff(1).SetCompressionForBitonalImage(PdfCompression.PdfCompressionCCITT4)

                                            ' Both flags start True and are cleared by the first
                                            ' page that breaks them.
                                            Dim SonTodasPaginasImagen As Boolean = True
                                            PDFsOnlyText = True
                                            Dim PageCount As Integer = gdpictureTiff(1).GetPageCount()

                                            For pdfPageCount As Integer = 1 To PageCount
                                                gdpictureTiff(1).SelectPage(pdfPageCount)
                                                ' A page with no text layer clears PDFsOnlyText.
                                                If Not gdpictureTiff(1).PageHasText Then
                                                    PDFsOnlyText = False
                                                End If
                                                ' Only pages that hold embedded images are rendered.
                                                ' A text-only page leaves SonTodasPaginasImagen True
                                                ' and does not affect the black-and-white flag.
                                                If gdpictureTiff(1).GetPageImageCount > 0 Then
                                                    SonTodasPaginasImagen = False
                                                    gdpic = gdpictureTiff(1).RenderPageToGdPictureImage(200, False)
                                                    ' The first image on the page decides the colour
                                                    ' check: a bit depth above 1 clears
                                                    ' SonTodasPaginasBN.
                                                    If gdpictureTiff(1).GetPageImageBitDepth(0) > 1 Then
                                                        If ntnGdPicture.oGdPictureImaging.IsGrayscale(gdpic) Then
                                                            Main.SonTodasPaginasBN = False
                                                        Else
                                                            Main.SonTodasPaginasBN = False
                                                        End If
                                                    End If
                                                    ntnGdPicture.oGdPictureImaging.SetHorizontalResolution(gdpic, 200)
                                                    ntnGdPicture.oGdPictureImaging.SetVerticalResolution(gdpic, 200)

                                                    ' The render is used only for the colour check; no
                                                    ' TIFF page is produced in this mode, so the image
                                                    ' is released at once.
                                                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                                End If


                                                Main.NotificacionText.Content = ("Añadiendo páginas: " & pdfPageCount.ToString)
                                                Main.NotificacionText.Refresh()
                                                Main.progressBar.Refresh()
                                                Main.NotificacionText.UpdateLayout()
                                            Next pdfPageCount
                                            SolamenteImagen = SonTodasPaginasImagen
                                            ' MergeDocuments is called on element 0 with both
                                            ' documents, and its result replaces the shared PDF.
                                            ' With the current document in element 0 and the
                                            ' source in element 1, the new pages follow the
                                            ' existing ones. The previous shared document is then
                                            ' closed.
                                            gdpictureTiff(0) = ntnGdPicture.oGdPicturepdf
                                            ntnGdPicture.oGdPicturepdf = gdpictureTiff(0).MergeDocuments(gdpictureTiff)
                                            gdpictureTiff(0).CloseDocument()
                                        Else
                                            MsgBox("No se ha podido cargar el PDF seleccionado. Compruebe sus propiedades")
                                            gdpictureTiff(1).CloseDocument()
                                            Return False
                                        End If
                                        ' The source PDF is closed once its pages have been
                                        ' merged.
                                        gdpictureTiff(1).CloseDocument()
                                        ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                    Else

                                        ' A TIFF copy exists, so every source page is rendered and
                                        ' appended to Main.CurrentImage. The whole source is also
                                        ' merged into the shared PDF, which keeps both page lists
                                        ' the same length.
                                        Dim gdpictureTiff(1) As GdPicturePDF
                                        gdpictureTiff(1) = New GdPicturePDF()
                                        gdres = gdpictureTiff(1).LoadFromFile(ArchivoElegido, True)
                                        If gdres = 0 Then
                                            gdpictureTiff(1).SetCompressionForColorImage(PdfCompression.PdfCompressionJPEG)
                                            gdpictureTiff(1).SetCompressionForBitonalImage(PdfCompression.PdfCompressionCCITT4)
                                            Dim PageCount As Integer = gdpictureTiff(1).GetPageCount()
                                            For pdfPageCount As Integer = 1 To PageCount
                                                gdpictureTiff(1).SelectPage(pdfPageCount)
                                                ' Unlike the PDF-only branch, every page is rendered
                                                ' here, because each one must become a TIFF page.
                                                gdpic = gdpictureTiff(1).RenderPageToGdPictureImage(200, False)
                                                If ntnGdPicture.oGdPictureImaging.IsBitonal(gdpic) = False Then
                                                    Main.SonTodasPaginasBN = False
                                                End If

                                                ntnGdPicture.oGdPictureImaging.SetHorizontalResolution(gdpic, 200)
                                                ntnGdPicture.oGdPictureImaging.SetVerticalResolution(gdpic, 200)

                                                ntnGdPicture.oGdPictureImaging.TiffAppendPageFromGdPictureImage(Main.CurrentImage, gdpic)

                                                ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)

                                                Main.NotificacionText.Content = ("Añadiendo páginas: " & pdfPageCount.ToString)
                                                Main.NotificacionText.Refresh()
                                                Main.progressBar.Refresh()
                                                Main.NotificacionText.UpdateLayout()
                                            Next pdfPageCount
                                            ' The merge follows the same order as the PDF-only
                                            ' branch: the current document first, then the source.
                                            gdpictureTiff(0) = ntnGdPicture.oGdPicturepdf
                                            ntnGdPicture.oGdPicturepdf = gdpictureTiff(0).MergeDocuments(gdpictureTiff)
                                        Else
                                            MsgBox("No se ha podido cargar el PDF seleccionado. Compruebe sus propiedades")
                                            gdpictureTiff(1).CloseDocument()
                                            Return False
                                        End If
                                        gdpictureTiff(1).CloseDocument()
                                        ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                    End If
                                ' TIFF source into a PDF target: each TIFF page becomes an image
                                ' page of the shared PDF. It is appended to Main.CurrentImage only
                                ' when a TIFF copy is kept.
                                Case Is = ".TIF", ".TIFF"
                                    ntnGdPicture.oGdPictureImaging.TiffOpenMultiPageForWrite(False)
                                    gdpic = ntnGdPicture.oGdPictureImaging.CreateGdPictureImageFromFile(ArchivoElegido)
                                    ' The status of the load just above decides whether any page
                                    ' is added.
                                    gdres = ntnGdPicture.oGdPictureImaging.GetStat()

                                    If gdres = 0 Then
                                        Dim pageCount As Integer = ntnGdPicture.oGdPictureImaging.TiffGetPageCount(gdpic)
                                        For i As Integer = 1 To pageCount
                                            ntnGdPicture.oGdPictureImaging.TiffSelectPage(gdpic, i)
                                            If ntnGdPicture.oGdPictureImaging.IsBitonal(gdpic) = False Then
                                                Main.SonTodasPaginasBN = False
                                            End If
                                            ntnGdPicture.oGdPictureImaging.SetHorizontalResolution(gdpic, 200)
                                            ntnGdPicture.oGdPictureImaging.SetVerticalResolution(gdpic, 200)
                                            ' In PDF-only mode, Main.CurrentImage does not hold
                                            ' the document, so appending to it is skipped.
                                            If Not Main.CargadoSoloPDFSinTIF Then
                                                gdres = ntnGdPicture.oGdPictureImaging.TiffAppendPageFromGdPictureImage(Main.CurrentImage, gdpic)
                                            End If


                                            ' The selected TIFF page is added as a new page at the
                                            ' end of the shared PDF, so source order is kept page
                                            ' by page.
                                            ntnGdPicture.oGdPicturepdf.AddImageFromGdPictureImage(gdpic, False, True)
                                            Main.NotificacionText.Content = ("Añadiendo páginas: " & i.ToString)
                                            Main.NotificacionText.Refresh()
                                            Main.progressBar.Refresh()
                                            Main.NotificacionText.UpdateLayout()

                                        Next i
                                        ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                    Else
                                        MsgBox("No se ha podido cargar el TIFF seleccionado. Compruebe sus propiedades")
                                        ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                        Return False
                                    End If
                                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                ' A single image into a PDF target adds exactly one page, to the
                                ' PDF and, when a TIFF copy is kept, to Main.CurrentImage.
                                Case Else
                                    Main.progressBar.Refresh()
                                    gdpic = ntnGdPicture.oGdPictureImaging.CreateGdPictureImageFromFile(ArchivoElegido)
                                    If ntnGdPicture.oGdPictureImaging.IsBitonal(gdpic) = False Then
                                        Main.SonTodasPaginasBN = False
                                    End If

                                    ntnGdPicture.oGdPictureImaging.SetHorizontalResolution(gdpic, 200)
                                    ntnGdPicture.oGdPictureImaging.SetVerticalResolution(gdpic, 200)
                                    Main.NotificacionText.Content = ("Añadiendo página")
                                    Main.NotificacionText.Refresh()
                                    Main.progressBar.Refresh()
                                    Main.NotificacionText.UpdateLayout()
                                    If Not Main.CargadoSoloPDFSinTIF Then
                                        gdres = ntnGdPicture.oGdPictureImaging.TiffAppendPageFromGdPictureImage(Main.CurrentImage, gdpic)
                                    End If


                                    ' The image becomes one new last page of the shared PDF before
                                    ' its handle is released.
                                    ntnGdPicture.oGdPicturepdf.AddImageFromGdPictureImage(gdpic, False, True)
                                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                            End Select

                    End Select

                    ' After appending, a PDF-only document is shown from the shared PDF, and other
                    ' documents are shown from the TIFF bitmap.
                    If Main.CargadoSoloPDFSinTIF = True Then

                        Main.VisorGDPicture.DisplayFromGdPicturePDF(ntnGdPicture.oGdPicturepdf)
                        ' NumTotalPaginasImagen is refreshed from the viewer's page count. The
                        ' insert mode relies on this value as the page count before new pages are
                        ' cloned to the end.
                        Main.NumTotalPaginasImagen = Main.VisorGDPicture.PageCount
                        Main.VisorGDPicture.Redraw()
                        Main.CargarThumbnails()
                    Else
                        Main.ShowBitmap()

                        Main.CargarThumbnails()
                    End If


                ' Insert mode: new pages go in at the current page of Main.CurrentImage, and pages
                ' from there onward move down.
                Case AdquirirDesdeResponseEnum.InserarPaginas
                    ' The insert position is read from the TIFF handle even for PDF targets, so
                    ' the TIFF's current page also sets where PDF pages are moved.
                    Dim PaginaInsertar As Integer = ntnGdPicture.oGdPictureImaging.TiffGetCurrentPage(Main.CurrentImage)
                    Select Case StrExtension
                        Case ".TIF", ".TIFF"
                            Select Case extension_Renamed
                                ' PDF source into a TIFF target at the current position: each page
                                ' is rendered and inserted in turn.
                                Case ".PDF"

                                    GdPicturePDF = New GdPicturePDF
                                    gdres = GdPicturePDF.LoadFromFile(ArchivoElegido, True)
                                    If gdres = 0 Then
                                        Dim PageCount As Integer = GdPicturePDF.GetPageCount()
                                        For i As Integer = 1 To PageCount
                                            GdPicturePDF.SelectPage(i)
                                            gdpic = GdPicturePDF.RenderPageToGdPictureImage(200, False)
                                            If ntnGdPicture.oGdPictureImaging.IsBitonal(gdpic) = False Then
                                                Main.SonTodasPaginasBN = False
                                            End If
                                            ntnGdPicture.oGdPictureImaging.SetHorizontalResolution(gdpic, 200)
                                            ntnGdPicture.oGdPictureImaging.SetVerticalResolution(gdpic, 200)
                                            ' Page i goes to PaginaInsertar + (i - 1), which keeps
                                            ' source order. With the current page 3 and a 2-page
                                            ' PDF, the pages go to 3 and 4, and the old page 3
                                            ' becomes page 5.
                                            gdres = ntnGdPicture.oGdPictureImaging.TiffInsertPageFromGdPictureImage(Main.CurrentImage, PaginaInsertar + (i - 1), gdpic)
                                            ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                            Main.NotificacionText.Content = ("Insertando páginas: " & i.ToString)
                                            Main.NotificacionText.Refresh()
                                            Main.progressBar.Refresh()
                                            Main.NotificacionText.UpdateLayout()
                                        Next i

                                    Else
                                        MsgBox("No se ha podido cargar el PDF seleccionado. Compruebe sus propiedades")
                                        GdPicturePDF.CloseDocument()
                                        Return False
                                    End If
                                    GdPicturePDF.CloseDocument()

                                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                Case Is = ".TIF", ".TIFF"
                                    ' The multipage source is opened once; GetStat reports whether
                                    ' that open succeeded.
                                    gdpic = ntnGdPicture.oGdPictureImaging.TiffCreateMultiPageFromFile(ArchivoElegido)
                                    gdres = ntnGdPicture.oGdPictureImaging.GetStat()
                                    If gdres = 0 Then
                                        Dim pageCount As Integer = ntnGdPicture.oGdPictureImaging.TiffGetPageCount(gdpic)
                                        For i As Integer = 1 To pageCount
                                            ntnGdPicture.oGdPictureImaging.TiffSelectPage(gdpic, i)
                                            If ntnGdPicture.oGdPictureImaging.IsBitonal(gdpic) = False Then
                                                Main.SonTodasPaginasBN = False
                                            End If
                                            ntnGdPicture.oGdPictureImaging.SetHorizontalResolution(gdpic, 200)
                                            ntnGdPicture.oGdPictureImaging.SetVerticalResolution(gdpic, 200)
                                            ' The same offset as the PDF path applies: source page
                                            ' i is inserted i - 1 places after the current page.
                                            gdres = ntnGdPicture.oGdPictureImaging.TiffInsertPageFromGdPictureImage(Main.CurrentImage, PaginaInsertar + (i - 1), gdpic)
                                            Main.NotificacionText.Content = ("Insertando páginas: " & i.ToString)
                                            Main.NotificacionText.Refresh()
                                            Main.progressBar.Refresh()
                                            Main.NotificacionText.UpdateLayout()
                                        Next i
                                    Else
                                        MsgBox("No se ha podido cargar el TIFF seleccionado. Compruebe sus propiedades")
                                        ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                        Return False
                                    End If
                                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)

                                Case Else
                                    Main.NotificacionText.Content = ("Insertando páginas")
                                    Main.NotificacionText.Refresh()
                                    Main.progressBar.Refresh()
                                    Main.NotificacionText.UpdateLayout()
                                    gdpic = ntnGdPicture.oGdPictureImaging.CreateGdPictureImageFromFile(ArchivoElegido)
                                    If ntnGdPicture.oGdPictureImaging.IsBitonal(gdpic) = False Then
                                        Main.SonTodasPaginasBN = False
                                    End If
                                    ntnGdPicture.oGdPictureImaging.SetHorizontalResolution(gdpic, 200)
                                    ntnGdPicture.oGdPictureImaging.SetVerticalResolution(gdpic, 200)
                                    ' A single image needs no offset and goes straight to the
                                    ' current page.
                                    gdres = ntnGdPicture.oGdPictureImaging.TiffInsertPageFromGdPictureImage(Main.CurrentImage, PaginaInsertar, gdpic)
                                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                            End Select

                            ' The TIFF target is redrawn and its thumbnails rebuilt after the
                            ' insert.
                            Main.ShowBitmap()

                            Main.CargarThumbnails()
                            ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)

                        Case ".PDF"
                            Select Case extension_Renamed
                                ' PDF source into a PDF target: each page is cloned into the
                                ' shared PDF and moved to its slot. When a TIFF copy is kept, each
                                ' page is also rendered and inserted into Main.CurrentImage.
                                Case ".PDF"

                                    GdPicturePDF = New GdPicturePDF
                                    gdres = GdPicturePDF.LoadFromFile(ArchivoElegido, True)

                                    If gdres = 0 Then
                                        ' Only bitonal compression is set for the source here;
                                        ' colour compression is left unchanged.
                                        GdPicturePDF.SetCompressionForBitonalImage(PdfCompression.PdfCompressionCCITT4)
                                        Dim SonTodasPaginasImagen As Boolean = True
                                        Dim PageCount As Integer = GdPicturePDF.GetPageCount()
                                        For i As Integer = 1 To PageCount
                                            GdPicturePDF.SelectPage(i)

                                            If GdPicturePDF.PageHasText = False Then
                                                PDFsOnlyText = False
                                            End If

                                            ' Rendering happens for every page when a TIFF copy
                                            ' exists. In PDF-only mode, a page is rendered only if
                                            ' it holds embedded images, because the render is then
                                            ' used just for the colour check.
                                            If Main.CargadoSoloPDFSinTIF = False OrElse (Main.CargadoSoloPDFSinTIF = True AndAlso GdPicturePDF.GetPageImageCount > 0) Then
                                                gdpic = GdPicturePDF.RenderPageToGdPictureImage(200, False)
                                                SonTodasPaginasImagen = False
                                                ntnGdPicture.oGdPictureImaging.SetHorizontalResolution(gdpic, 200)
                                                ntnGdPicture.oGdPictureImaging.SetVerticalResolution(gdpic, 200)
                                                If Not Main.CargadoSoloPDFSinTIF Then
                                                    ' Both branches clear SonTodasPaginasBN when the
                                                    ' page's first image has a bit depth above 1,
                                                    ' whether or not it is grayscale.
                                                    If GdPicturePDF.GetPageImageBitDepth(0) > 1 Then
                                                        If ntnGdPicture.oGdPictureImaging.IsGrayscale(gdpic) Then
                                                            Main.SonTodasPaginasBN = False
                                                        Else
                                                            Main.SonTodasPaginasBN = False
                                                        End If
                                                    End If
                                                Else
                                                    If GdPicturePDF.GetPageImageBitDepth(0) > 1 Then
                                                        Main.SonTodasPaginasBN = False
                                                    End If
                                                End If

                                                ' The rendered page is inserted into
                                                ' Main.CurrentImage at the same offset used for the
                                                ' PDF page, so the two page lists match.
                                                ntnGdPicture.oGdPictureImaging.TiffInsertPageFromGdPictureImage(Main.CurrentImage, PaginaInsertar + (i - 1), gdpic)

                                            End If

                                            Main.NotificacionText.Content = ("Insertando páginas: " & i.ToString)
                                            Main.NotificacionText.Refresh()
                                            Main.progressBar.Refresh()
                                            Main.NotificacionText.UpdateLayout()

                                            ' ClonePage adds source page i at the end of the
                                            ' shared PDF. That end is NumTotalPaginasImagen + i,
                                            ' because NumTotalPaginasImagen holds the count before
                                            ' the insert and i - 1 pages are already cloned. With
                                            ' 10 pages, position 3 and a 2-page source, the clones
                                            ' land at 11 and 12 and are moved to 3 and 4.
                                            ntnGdPicture.oGdPicturepdf.ClonePage(GdPicturePDF, i)
                                            ' MovePage is right only if NumTotalPaginasImagen
                                            ' equals the shared PDF's page count on entry; the
                                            ' refresh at the end of each mode keeps it current.
                                            ntnGdPicture.oGdPicturepdf.MovePage(Main.NumTotalPaginasImagen + i, PaginaInsertar + (i - 1))
                                            ntnGdPicture.oGdPicturepdf.SaveGraphicsState()
                                            ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)

                                        Next i
                                        SolamenteImagen = SonTodasPaginasImagen
                                    Else
                                        MsgBox("No se ha podido cargar el PDF seleccionado. Compruebe sus propiedades")
                                        GdPicturePDF.CloseDocument()
                                        Return False
                                    End If

                                    GdPicturePDF.CloseDocument()

                                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                ' TIFF source into a PDF target at the current position: each page
                                ' is added to the end of the PDF and then moved into place.
                                Case Is = ".TIF", ".TIFF"
                                    gdpic = ntnGdPicture.oGdPictureImaging.TiffCreateMultiPageFromFile(ArchivoElegido)
                                    gdres = ntnGdPicture.oGdPictureImaging.GetStat()
                                    If gdres = 0 Then
                                        Dim pageCount As Integer = ntnGdPicture.oGdPictureImaging.TiffGetPageCount(gdpic)
                                        For i As Integer = 1 To pageCount
                                            ntnGdPicture.oGdPictureImaging.TiffSelectPage(gdpic, i)
                                            If ntnGdPicture.oGdPictureImaging.IsBitonal(gdpic) = False Then
                                                Main.SonTodasPaginasBN = False
                                            End If
                                            ntnGdPicture.oGdPictureImaging.SetHorizontalResolution(gdpic, 200)
                                            ntnGdPicture.oGdPictureImaging.SetVerticalResolution(gdpic, 200)
                                            Main.NotificacionText.Content = ("Insertando páginas: " & i.ToString)
                                            Main.NotificacionText.Refresh()
                                            Main.progressBar.Refresh()
                                            Main.NotificacionText.UpdateLayout()
                                            If Main.CargadoSoloPDFSinTIF = False Then
                                                ' In PDF-only mode, Main.CurrentImage is not
                                                ' updated; the PDF alone carries the new pages.
                                                gdres = ntnGdPicture.oGdPictureImaging.TiffInsertPageFromGdPictureImage(Main.CurrentImage, PaginaInsertar + (i - 1), gdpic)
                                            End If


                                            ntnGdPicture.oGdPicturepdf.AddImageFromGdPictureImage(gdpic, False, True)
                                            ' AddImageFromGdPictureImage puts the page at
                                            ' NumTotalPaginasImagen + i, and MovePage brings it to
                                            ' PaginaInsertar + (i - 1), as in the PDF path above.
                                            ntnGdPicture.oGdPicturepdf.MovePage(Main.NumTotalPaginasImagen + i, PaginaInsertar + (i - 1))
                                            ntnGdPicture.oGdPicturepdf.SaveGraphicsState()


                                        Next i
                                        ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                    Else
                                        MsgBox("No se ha podido cargar el TIFF seleccionado. Compruebe sus propiedades")
                                        ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                                        Return False
                                    End If
                                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)

                                ' A single image into a PDF target is inserted at the current
                                ' position of the shared PDF, and of Main.CurrentImage when a TIFF
                                ' copy exists.
                                Case Else
                                    Main.progressBar.Refresh()
                                    gdpic = ntnGdPicture.oGdPictureImaging.CreateGdPictureImageFromFile(ArchivoElegido)
                                    If ntnGdPicture.oGdPictureImaging.IsBitonal(gdpic) = False Then
                                        Main.SonTodasPaginasBN = False
                                    End If
                                    ntnGdPicture.oGdPictureImaging.SetHorizontalResolution(gdpic, 200)
                                    ntnGdPicture.oGdPictureImaging.SetVerticalResolution(gdpic, 200)
                                    Main.NotificacionText.Content = ("Insertando páginas")
                                    Main.NotificacionText.Refresh()
                                    Main.progressBar.Refresh()
                                    Main.NotificacionText.UpdateLayout()
                                    If Main.CargadoSoloPDFSinTIF = False Then
                                        gdres = ntnGdPicture.oGdPictureImaging.TiffInsertPageFromGdPictureImage(Main.CurrentImage, PaginaInsertar, gdpic)
                                    End If


                                    ' The image is wrapped in a new one-page PDF so it can be
                                    ' cloned into the shared PDF like a PDF page.
                                    GdPicturePDF = New GdPicturePDF
                                    GdPicturePDF.NewPDF()
                                    GdPicturePDF.AddImageFromGdPictureImage(gdpic, False, True)

                                    ntnGdPicture.oGdPicturepdf.ClonePage(GdPicturePDF, 1)
                                    ' The clone lands at NumTotalPaginasImagen + 1, one past the
                                    ' old last page, and is moved to PaginaInsertar. The temporary
                                    ' PDF is closed after.
                                    ntnGdPicture.oGdPicturepdf.MovePage(Main.NumTotalPaginasImagen + 1, PaginaInsertar)
                                    ntnGdPicture.oGdPicturepdf.SaveGraphicsState()
                                    GdPicturePDF.CloseDocument()

                                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(gdpic)
                            End Select

                    End Select

                    ' The PDF-only document is redisplayed and NumTotalPaginasImagen updated, so a
                    ' later insert computes its MovePage positions from the new count.
                    If Main.CargadoSoloPDFSinTIF Then

                        Main.VisorGDPicture.DisplayFromGdPicturePDF(ntnGdPicture.oGdPicturepdf)
                        Main.NumTotalPaginasImagen = Main.VisorGDPicture.PageCount
                        Main.VisorGDPicture.Redraw()
                        Main.CargarThumbnails()
                    Else
                        Main.ShowBitmap()

                        Main.CargarThumbnails()
                    End If

                ' Overwrite mode: the chosen file replaces the document file on disk, and the
                ' document is reloaded from it.
                Case AdquirirDesdeResponseEnum.Sobreescribir


                    Dim ArchivoRenombrado As String = ""

                    ' The viewer releases the loaded document before its files are deleted below.
                    Main.DescargarViewer()

                    Main.NotificacionText.Content = ("Reemplazando documento")
                    Main.NotificacionText.Refresh()
                    Main.progressBar.Refresh()
                    Main.NotificacionText.UpdateLayout()

                    ' The chosen file is first copied to a temporary path, so a failed copy
                    ' throws into the Catch before anything is deleted.
                    ArchivoRenombrado = IO.Path.GetTempFileName()
                    FileSystem.FileCopy(ArchivoElegido, ArchivoRenombrado)
                    ' The loaded file and the file at RutaDocumentolOriginal both go to the
                    ' recycle bin, and dialogs appear only on errors. A failure here throws into
                    ' the Catch, after the temporary copy already exists.
                    My.Computer.FileSystem.DeleteFile(Main.ArchivoCargado, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                    My.Computer.FileSystem.DeleteFile(SolicitarNombreHelper.RutaDocumentolOriginal, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                    Main.progressBar.Refresh()
                    ' The temporary copy is moved after the deletes, so it lands at the
                    ' now-free RutaDocumentolOriginal path.
                    My.Computer.FileSystem.MoveFile(ArchivoRenombrado, SolicitarNombreHelper.RutaDocumentolOriginal)
                    Main.progressBar.Refresh()
                    ' The replaced document is reloaded from RutaDocumentolOriginal, which is now
                    ' the chosen file's content.
                    Main.CargarDocumento(SolicitarNombreHelper.RutaDocumentolOriginal, False, False)

                ' No work is done for NuevoExpediente, yet the method still reports success with
                ' the message below, after the viewer has been cleared.
                Case AdquirirDesdeResponseEnum.NuevoExpediente


            End Select
            ' Reached by every mode that did not return early or throw; the early exits skip both
            ' this and the success message.
            AgregarDesdeArchivo = True

            ' The confirmation uses the main window's title as its caption.
            MessageBox.Show("Proceso completado con éxito", Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        Catch ex As Exception
            ' Any exception in any mode lands here, for example a copy, delete or library call
            ' that throws. The user sees only the message text, and the method returns False.
            AgregarDesdeArchivo = False
            MsgBox(ex.Message)



        End Try

        ' The result is the flag set above: True after the success message, False after a caught
        ' exception.
        Return AgregarDesdeArchivo
    End Function

End Module
