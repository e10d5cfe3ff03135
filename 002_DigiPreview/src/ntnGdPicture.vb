Imports System.IO
Imports System.Threading.Tasks
Imports GdPicture9

''' <summary>
''' The GdPicture objects the whole program shares (the loaded image and the loaded PDF) and the
''' page work built on them: licence, playing the pages, joining images, blank pages, TIFF to PDF
''' and the OCR of a loaded PDF.
''' </summary>
Module ntnGdPicture

    Public oGdPictureImaging As New GdPictureImaging()
    Public oGdPicturepdf As New GdPicturePDF()

    ''' <summary>The language the OCR reads, with its dictionaries in Configuracion.RutaMotorOCRspa.</summary>
    Private Const IdiomaOCR As String = "spa"
    Private Const ResolucionOCR As Single = 200

    ' The office's key is not in the repository: the placeholder stands where it goes.
    Private Const ClaveGdPicture As String = "YOUR_GDPICTURE_KEY"

    Public Sub DesbloquearGdPicture()
        Dim licencia As New LicenseManager
        licencia.RegisterKEY(ClaveGdPicture)
    End Sub

    ''' <summary>Shows every page of the document in turn, one a second, and comes back to the page it was on.</summary>
    Public Sub VisualizarPaginasGdViewer(ByVal Main As MainWindow)
        Dim actual As Integer = Main.VisorGDPicture.CurrentPage
        For pagina As Integer = 1 To Main.VisorGDPicture.PageCount
            Main.VisorGDPicture.DisplayPage(pagina)
            Main.VisorGDPicture.Refresh()
            Threading.Thread.Sleep(1000)
        Next
        Main.VisorGDPicture.DisplayPage(actual)
    End Sub

    ''' <summary>A new image with the first above the second, as wide as the wider; white where neither reaches.</summary>
    Public Function UnirVertical(ByVal ImageIdArriba As Integer, ByVal ImageIdAbajo As Integer) As Integer
        Dim ancho As Integer = Math.Max(oGdPictureImaging.GetWidth(ImageIdArriba), oGdPictureImaging.GetWidth(ImageIdAbajo))
        Dim altoArriba As Integer = oGdPictureImaging.GetHeight(ImageIdArriba)
        Dim alto As Integer = altoArriba + oGdPictureImaging.GetHeight(ImageIdAbajo)
        Dim unida As Integer = oGdPictureImaging.CreateNewGdPictureImage(ancho, alto, oGdPictureImaging.GetBitDepth(ImageIdArriba), Drawing.Color.White)
        oGdPictureImaging.SetHorizontalResolution(unida, oGdPictureImaging.GetHorizontalResolution(ImageIdArriba))
        oGdPictureImaging.SetVerticalResolution(unida, oGdPictureImaging.GetVerticalResolution(ImageIdArriba))
        oGdPictureImaging.DrawGdPictureImage(ImageIdArriba, unida, 0, 0, oGdPictureImaging.GetWidth(ImageIdArriba), altoArriba)
        oGdPictureImaging.DrawGdPictureImage(ImageIdAbajo, unida, 0, altoArriba, oGdPictureImaging.GetWidth(ImageIdAbajo), oGdPictureImaging.GetHeight(ImageIdAbajo))
        Return unida
    End Function

    ''' <summary>A new white page of the size, depth and resolution of the image's selected page.</summary>
    Public Function CrearPaginaBlanco(ByVal ImageId As Integer) As Integer
        Dim blanco As Integer = oGdPictureImaging.CreateNewGdPictureImage(oGdPictureImaging.GetWidth(ImageId), oGdPictureImaging.GetHeight(ImageId), oGdPictureImaging.GetBitDepth(ImageId), Drawing.Color.White)
        oGdPictureImaging.SetHorizontalResolution(blanco, oGdPictureImaging.GetHorizontalResolution(ImageId))
        oGdPictureImaging.SetVerticalResolution(blanco, oGdPictureImaging.GetVerticalResolution(ImageId))
        Return blanco
    End Function

    ''' <summary>
    ''' Writes every page of the image (the loaded TIFF) as a PDF, to strRutaPdf or else to the
    ''' output file SolicitarNombreHelper.RutaPdfSalidaSinProcesar, with the OCR of each page when
    ''' asked. Returns the PDF's path, or "" after a message.
    ''' </summary>
    Public Function ConvertirTifToPDF(ByVal InputFilePath As String, ByVal Main As MainWindow, ByVal ImageId As Integer, ByVal strRutaPdf As String, ByVal OCR As Boolean) As String
        Dim FichConvert As String = If(strRutaPdf = "", SolicitarNombreHelper.RutaPdfSalidaSinProcesar, strRutaPdf)
        Dim pdf As New GdPicturePDF()
        Try
            pdf.NewPDF()
            pdf.SetTitle(Path.GetFileNameWithoutExtension(InputFilePath))
            pdf.SetAuthor("Lorvivex")
            pdf.SetProducer("DigiPreview")
            pdf.SetCompressionForBitonalImage(PdfCompression.PdfCompressionCCITT4)
            pdf.SetCompressionForColorImage(PdfCompression.PdfCompressionJPEG)
            Dim paginaActual As Integer = oGdPictureImaging.TiffGetCurrentPage(ImageId)
            For pagina As Integer = 1 To oGdPictureImaging.TiffGetPageCount(ImageId)
                oGdPictureImaging.TiffSelectPage(ImageId, pagina)
                pdf.AddImageFromGdPictureImage(ImageId, False, True)
                If OCR Then pdf.OcrPage(IdiomaOCR, RutaMotorOCRspa(), "", ResolucionOCR)
            Next
            oGdPictureImaging.TiffSelectPage(ImageId, Math.Max(paginaActual, 1))
            If pdf.SaveToFile(FichConvert, False) <> GdPictureStatus.OK Then
                MessageBox.Show("Error: " & pdf.GetStat().ToString(), "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
                Return ""
            End If
            Return FichConvert
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Return ""
        Finally
            pdf.CloseDocument()
        End Try
    End Function

    ''' <summary>The loaded PDF with the OCR of each page, page after page, saved to RutaSalida.</summary>
    Public Sub PDFCargadoToPDFOCRSalida_Secuencial(ByVal RutaSalida As String, ByVal Main As MainWindow)
        For pagina As Integer = 1 To oGdPicturepdf.GetPageCount()
            oGdPicturepdf.SelectPage(pagina)
            oGdPicturepdf.OcrPage(IdiomaOCR, RutaMotorOCRspa(), "", ResolucionOCR)
        Next
        GuardarPDFCargado(RutaSalida, Main)
    End Sub

    ''' <summary>
    ''' The same, with the pages read in parallel (as many at once as the chosen processing allows):
    ''' each task reads its page in its own copy of the document, and the output is made of the
    ''' copies' pages in order.
    ''' </summary>
    Public Sub PDFCargadoToPDFOCRSalida_Paralelo(ByVal RutaSalida As String, ByVal Main As MainWindow)
        Dim copia As String = Path.Combine(RutaCarpetaTemporal(), Guid.NewGuid().ToString() & ".pdf")
        oGdPicturepdf.SaveToFile(copia, False)
        Dim paginas As Integer = oGdPicturepdf.GetPageCount()
        Dim leidas(paginas) As GdPicturePDF
        Dim simultaneas As Integer = If(PrincipalSettings.Default.ProcesarParaleloMaximo, Environment.ProcessorCount,
                                        If(PrincipalSettings.Default.ProcesarParaleloBueno, Math.Max(1, Environment.ProcessorCount \ 2), 2))
        Parallel.For(1, paginas + 1, New ParallelOptions With {.MaxDegreeOfParallelism = simultaneas},
                     Sub(pagina)
                         leidas(pagina) = New GdPicturePDF()
                         leidas(pagina).LoadFromFile(copia, False)
                         leidas(pagina).SelectPage(pagina)
                         leidas(pagina).OcrPage(IdiomaOCR, RutaMotorOCRspa(), "", ResolucionOCR)
                     End Sub)
        File.Delete(copia)
        Dim salida As New GdPicturePDF()
        salida.NewPDF()
        For pagina As Integer = 1 To paginas
            salida.ClonePage(leidas(pagina), pagina)
            leidas(pagina).CloseDocument()
        Next
        salida.SaveToFile(RutaSalida, False)
        salida.CloseDocument()
    End Sub

    ''' <summary>Saves the loaded PDF: incrementally when its signatures were removed, else whole.</summary>
    Private Sub GuardarPDFCargado(ByVal RutaSalida As String, ByVal Main As MainWindow)
        If Main.PDFFirmasElimandas Then
            oGdPicturepdf.SaveToFileInc(RutaSalida)
        Else
            oGdPicturepdf.SaveToFile(RutaSalida, False)
        End If
    End Sub

End Module
