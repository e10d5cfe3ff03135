' Wraps the GdPicture9 library for the stamping work. Two module-level objects, an imaging engine
' and a PDF document, are shared with the TIFF module and hold state between calls. A PDF is
' stamped in three steps. FoliarImagenId_PDFdesdeArchvio loads and decrypts the file into the
' shared PDF object. FoliarImagenId_PDF then walks the pages and calls InsertarTextoFoliar on each
' page to be stamped, and the result is saved back over the same file. ConvertirTifToPDF and
' InsertarContadorImagen are self-contained file-to-file operations. ObtenerListaFuentes exposes
' the font table whose indices glConfig.Fuente refers to.
Imports System.IO
Imports GdPicture9
Imports System.Runtime.InteropServices
Imports System.Security

Module ntnGdPicture


    ''' <summary>
    ''' Shared with ntnGdPicture_tif. Font names are resolved by index through this object in both
    ''' the PDF and the TIFF drawing paths.
    ''' </summary>
    Friend oGdPictureImaging As New GdPictureImaging()
    ''' <summary>
    ''' The single open PDF. FoliarImagenId_PDF and InsertarTextoFoliar act on whatever document is
    ''' currently loaded here, so they only work after a successful LoadFromFile.
    ''' </summary>
    Friend oGdPicturePDF As New GdPicturePDF

    Const keyV7 As String = "YOUR_GDPICTURE_KEY_V7"
    Const keyV8 As String = "YOUR_GDPICTURE_KEY_V8"


    ''' <summary>
    ''' Registers three license keys with a GdPicture9.LicenseManager before the library is used.
    ''' </summary>
    Sub DesbloquearGdPicture()
        'https://learn.microsoft.com/es-es/dotnet/visual-basic/programming-guide/language-features/strings/how-to-convert-a-securestring-to-a-string

        Dim ss1 As SecureString
        Dim s1 As String = "YOUR_GDPICTURE_KEY_1"

        Dim ss2 As SecureString
        Dim s2 As String = "YOUR_GDPICTURE_KEY_2"

        ss1 = New SecureString()
        ss2 = New SecureString()

        ' Characters are appended in reverse order, so the SecureString holds each literal
        ' backwards.
        s1.Reverse().ToList().ForEach(Sub(c) ss1.AppendChar(c))
        s2.Reverse().ToList().ForEach(Sub(c) ss2.AppendChar(c))

        Dim bstr1 As IntPtr = Marshal.SecureStringToBSTR(ss1)
        Dim bstr2 As IntPtr = Marshal.SecureStringToBSTR(ss2)

        Dim s3 As String = "YOUR_GDPICTURE_KEY_3"

        With New GdPicture9.LicenseManager()
            ' Reading back exactly s1.Length characters from the BSTR gives the reversed literal,
            ' and that reversed text is the key that gets registered.
            .RegisterKEY(Marshal.PtrToStringAuto(bstr1, s1.Length))
            .RegisterKEY(Marshal.PtrToStringAuto(bstr2, s2.Length))
            ' The third key is registered as written, with no reversal.
            .RegisterKEY(s3)
        End With

    End Sub

    ''' <summary>
    ''' Converts a single-page or multipage TIFF to a PDF. It returns the output path on success and
    ''' "" on any failure, after showing a message box.
    ''' </summary>
    Public Function ConvertirTifToPDF(ByVal InputFilePath As String, Optional strRutaPdf As String = "") As String
        ConvertirTifToPDF = ""
        Dim cmdEstado As New GdPictureStatus()
        Dim imageId As Integer

        Try
            Dim FichConvert As String

            If strRutaPdf = "" Then
                ' Drops the last three characters and appends "pdf". For example, "C:\a\scan.tif"
                ' becomes "C:\a\scan." & "pdf", which is "C:\a\scan.pdf".
                FichConvert = Mid(InputFilePath, 1, Len(InputFilePath) - 3) & "pdf"
            Else
                FichConvert = strRutaPdf
            End If

            ' Sets how the following load opens a multipage TIFF; the stamping module passes True
            ' here instead, before it edits pages.
            oGdPictureImaging.TiffOpenMultiPageForWrite(False)

            'Cargar el documento original desde el archivo TIFF
            imageId = oGdPictureImaging.CreateGdPictureImageFromFile(InputFilePath)

            ' GetStat reports the status of the most recent call, which here is the load on the
            ' line above.
            If oGdPictureImaging.GetStat = GdPictureStatus.OK Then

                'Convertir el documento TIFF a documento PDF
                If oGdPictureImaging.TiffIsMultiPage(imageId) Then

                    ' A multipage TIFF becomes one PDF page per frame; the other branch writes a
                    ' single image. Both use the same metadata strings.
                    oGdPictureImaging.PdfCreateFromMultipageTIFF(imageId, FichConvert, False, "Certificado Ayto Galredor", "Ayuntamiento Galredor", "Convertir TIF en PDF", "DigiFirmaCertificada Lorvivex", "DigiFirmaCerttificada")
                Else
                    oGdPictureImaging.SaveAsPDF(imageId, FichConvert, False, "Certificado Ayto Galredor", "Ayuntamiento Galredor", "Convertir TIF en PDF", "DigiFirmaCertificada Lorvivex", "DigiFirmaCerttificada")
                End If

                'Comprobar el estado de conversión
                cmdEstado = oGdPictureImaging.GetStat

                'Liberar la imagen TIFF ya que no la necesitamos más
                oGdPictureImaging.ReleaseGdPictureImage(imageId)

                ' cmdEstado was captured before ReleaseGdPictureImage ran, so it reflects the PDF
                ' write and not the release.
                If cmdEstado = GdPictureStatus.OK Then

                    ConvertirTifToPDF = FichConvert

                Else

                    MsgBox("Error: " & cmdEstado.ToString())

                End If

            Else
                ' The input image is not released on this path, because no valid imageId was
                ' produced.
                MsgBox("No se puede abrir el fichero de entrada: " & InputFilePath)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Stamps an existing PDF in place. Passing True to LoadFromFile keeps the document in memory
    ''' while the same path is written back. It returns True only after a successful save; every
    ''' earlier exit returns False and leaves the file as it was.
    ''' </summary>
    Public Function FoliarImagenId_PDFdesdeArchvio(ByVal strPathFile As String) As Boolean

        FoliarImagenId_PDFdesdeArchvio = False
        Dim pdfLoadStatus As GdPictureStatus

        Try

            'LOAD PDF
            pdfLoadStatus = oGdPicturePDF.LoadFromFile(strPathFile, True)

            ' An encrypted file is tried first with an empty password, then with one user prompt.
            ' A wrong or cancelled prompt closes the document and returns False.
            If (pdfLoadStatus = GdPictureStatus.OK) Then

                'CHECK ENCRYPTION  
                If (oGdPicturePDF.IsEncrypted()) Then

                    'decrypt with an attempt using an empty password  
                    If (Not oGdPicturePDF.SetPassword("")) Then

                        'if this is a user password then ask the user to enter a valid password  
                        If (Not oGdPicturePDF.SetPassword(InputBox("Password: ", "Introduzca Password ", ""))) Then
                            'message box "can not uncrypt document"  
                            MsgBox("No se puede abrir documento")
                            oGdPicturePDF.CloseDocument()
                            Return False
                        End If

                    End If
                End If

                ' Stamps the still-open shared document. On failure it closes without saving, so
                ' nothing partial reaches disk.
                If Not FoliarImagenId_PDF() Then
                    oGdPicturePDF.CloseDocument()
                    Return False
                End If
                ' Compression is enabled just before the save, so it applies to the data written
                ' by SaveToFileInc.
                oGdPicturePDF.EnableCompression(True)

                ' SaveToFileInc writes the changes back to the path the document was loaded from.
                If oGdPicturePDF.SaveToFileInc(strPathFile) <> GdPictureStatus.OK Then
                    oGdPicturePDF.CloseDocument()
                    Return False
                End If

            Else

                oGdPicturePDF.CloseDocument()
                FoliarImagenId_PDFdesdeArchvio = False
                ' Err.Raise inside the Try is caught by the Catch below, which shows the status
                ' text and yields False; the Return after it is not reached.
                Err.Raise(504, , pdfLoadStatus.ToString())
                Return FoliarImagenId_PDFdesdeArchvio

            End If


            ' The document is closed only on the success path here; each early return closes it on
            ' its own.
            oGdPicturePDF.CloseDocument()
            FoliarImagenId_PDFdesdeArchvio = True
        Catch ex As Exception
            FoliarImagenId_PDFdesdeArchvio = False
            MsgBox(ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Stamps folio numbers on the loaded PDF. In two-face mode only odd pages are stamped. For
    ''' example, 5 pages give pages 1, 3 and 5 the folios 1, 2 and 3 of 3. A page that fails does
    ''' not stop the loop, but it makes the result False. A document with no pages returns False at
    ''' once.
    ''' </summary>
    Public Function FoliarImagenId_PDF() As Boolean
        Dim FunctionStatus As Boolean = True
        Dim pdfSaveStatus As GdPictureStatus

        Try

            Dim iNumTotalPaginasPDF As Integer = 0
            iNumTotalPaginasPDF = oGdPicturePDF.GetPageCount()

            If iNumTotalPaginasPDF < 1 Then
                Return (False)
            End If

            ' Any Incremento other than 1 means two pages (front and back) share one folio.
            Dim iNumTotalCarasFoliar As Integer = 2
            If glConfig.Incremento = 1 Then
                iNumTotalCarasFoliar = 1
            End If

            ' Total folios round up, so 5 pages over 2 faces gives Ceiling(2.5) = 3.
            Dim iNumeroTotalFolios As Integer = CInt(Math.Ceiling(iNumTotalPaginasPDF / iNumTotalCarasFoliar))

            Dim lngPag As Integer
            For lngPag = 1 To iNumTotalPaginasPDF Step iNumTotalCarasFoliar

                If Not InsertarTextoFoliar(lngPag, CInt(Math.Ceiling(lngPag / iNumTotalCarasFoliar)), iNumeroTotalFolios) Then
                    FunctionStatus = False
                End If

            Next lngPag

        Catch ex As Exception
            FunctionStatus = False
            MsgBox(ex.Message)
        End Try

        Return FunctionStatus

    End Function

    ''' <summary>
    ''' Draws the folio text on one page. It chooses the coordinate origin from glConfig.Posicion
    ''' and the page rotation, sets millimetre units, builds the text and draws it. The offsets are
    ''' in millimetres from that origin. PageActual is the physical page number; NumPag and
    ''' PageTotal are folio numbers.
    ''' </summary>
    Public Function InsertarTextoFoliar(ByVal PageActual As Integer, ByVal NumPag As Integer, ByVal PageTotal As Integer) As Boolean
        Dim FunctionStatus As Boolean = True
        Dim pdfSaveStatus As GdPictureStatus

        Try

            'SELECT PDF PAGE (page number starts from 1)

            oGdPicturePDF.SelectPage(PageActual)

            'GET PAGE ROTATION
            'ANGLE IN DEGREES THAT THE PAGE SHOULD BE ROTATED WHEN DISPLAYED OR PRINTED
            '(0, 90, 180, OR 270)
            Dim iCurrentPageRotation As Integer = oGdPicturePDF.GetPageRotation()

            'SET CORRECT PAGE ORIGIN
            '0-> ARRIBA IZQ - 1 -> ARRIBA DCHA - 2 -> ABAJO  IZQ - 3 -> ABAJO DCHA

            Select Case glConfig.Posicion
                ' Top-left. On a rotated page the origin moves to the corner that ends up at the
                ' top-left once the page is displayed. For example, /Rotate 90 turns the page
                ' clockwise, so its bottom-left corner is shown top-left.
                Case 0

                    'Set OrigenCoordenadas
                    oGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginTopLeft)

                    Select Case iCurrentPageRotation
                        Case 180
                            oGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginBottomRight)
                        Case 90
                            oGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginBottomLeft)
                        Case 270
                            oGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginTopRight)
                    End Select

                ' Top-right, mapped through rotation the same way: at 90 degrees the top-left
                ' corner is displayed at the top-right.
                Case 1

                    'Set OrigenCoordenadas
                    oGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginTopRight)
                    Select Case iCurrentPageRotation
                        Case 180
                            oGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginBottomLeft)
                        Case 90
                            oGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginTopLeft)
                        Case 270
                            oGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginBottomRight)
                    End Select

                ' Bottom-left: at 90 degrees the bottom-right corner is displayed at the
                ' bottom-left.
                Case 2

                    'Origen de coordenadas abajo-izquierda
                    oGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginBottomLeft)
                    Select Case iCurrentPageRotation
                        Case 180
                            oGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginTopRight)
                        Case 90
                            oGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginBottomRight)
                        Case 270
                            oGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginTopLeft)
                    End Select

                ' Bottom-right: at 90 degrees the top-right corner is displayed at the
                ' bottom-right.
                Case 3

                    'Origen de coordenadas abajo-derecha
                    oGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginBottomRight)
                    Select Case iCurrentPageRotation
                        Case 180
                            oGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginTopLeft)
                        Case 90
                            oGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginTopRight)
                        Case 270
                            oGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginBottomLeft)
                    End Select

                ' A Posicion outside 0 to 3 sets no origin, so whatever origin the document
                ' already has stays in effect.
                Case Else


            End Select

            'SET MEASUREMENT UNIT TO MILLIMETER
            oGdPicturePDF.SetMeasurementUnit(PdfMeasurementUnit.PdfMeasurementUnitMillimeter)

            Dim strText As String = String.Empty


            ' Uses the folio number and folio total, not the physical page, so in two-face mode
            ' page 3 prints folio 2.
            strText = CalcularTextoFoliarHelper.ObtenerTexto(NumPag, PageTotal)

            Dim bln_Negrita As Boolean = False
            Dim bln_Italica As Boolean = False
            Dim bln_Emebida As Boolean = False

            ' Only a value of exactly 1 turns a style on; any other configured value leaves it
            ' off.
            If glConfig.FuenteNegrita = 1 Then
                bln_Negrita = True
            End If

            If glConfig.FuenteItalica = 1 Then
                bln_Italica = True
            End If
            If glConfig.FuenteEmebedida = 1 Then
                bln_Emebida = True
            End If

            Dim FontId As String

            ' glConfig.Fuente is an index into the imaging engine's font list. It is turned into a
            ' name here, and the returned FontId names the PDF font resource used by the drawing
            ' calls below.
            FontId = oGdPicturePDF.AddTrueTypeFont(oGdPictureImaging.FontGetName(glConfig.Fuente), bln_Negrita, bln_Italica, bln_Emebida)

            oGdPicturePDF.SetTextMode(GdPicture9.PdfTextMode.PdfTextModeFill)
            ' The configured size maps as size * 2 + 8, so 0 gives 8 and 3 gives 14.
            oGdPicturePDF.SetTextSize((glConfig.TamFuente * 2) + 8)
            oGdPicturePDF.SetFillColor(0, 0, 0, 255)

            'ANGLE IN DEGREES THAT THE PAGE SHOULD BE ROTATED WHEN DISPLAYED OR PRINTED
            '(0, 90, 180, OR 270)
            Select Case iCurrentPageRotation
                ' Text is drawn at the page's own rotation angle, so it reads upright as the page
                ' is displayed. Case Else covers 0 and any unexpected angle.
                Case 180

                    oGdPicturePDF.DrawRotatedText(FontId, glConfig.DespalzamientoHorizontal, glConfig.DespalzamientoVertical, strText, 180)

                Case 90

                    oGdPicturePDF.DrawRotatedText(FontId, glConfig.DespalzamientoHorizontal, glConfig.DespalzamientoVertical, strText, 90)

                Case 270

                    oGdPicturePDF.DrawRotatedText(FontId, glConfig.DespalzamientoHorizontal, glConfig.DespalzamientoVertical, strText, 270)

                Case Else

                    oGdPicturePDF.DrawText(FontId, glConfig.DespalzamientoHorizontal, glConfig.DespalzamientoVertical, strText)

            End Select

        Catch ex As Exception
            FunctionStatus = False
            MsgBox(ex.Message)
        End Try

        Return FunctionStatus
    End Function

    ''' <summary>
    ''' Draws an image and a fixed counter text on page 1, then saves to FichConvert. Once that save
    ''' succeeds, the input file is deleted when the output is a different file.
    ''' </summary>
    Public Function InsertarContadorImagen(ByVal InputFilePath As String, Optional strRutaPdf As String = "") As String
        InsertarContadorImagen = ""
        Dim cmdEstado As New GdPictureStatus()

        Try
            Dim FichConvert As String

            If strRutaPdf = "" Then
                FichConvert = Mid(InputFilePath, 1, Len(InputFilePath) - 3) & "pdf"
            Else
                ' The folder and the input file name are joined by plain concatenation, so
                ' strRutaPdf must end with a separator. For example, "C:\out\" and "doc.pdf" give
                ' "C:\out\doc.pdf".
                FichConvert = strRutaPdf & System.IO.Path.GetFileName(InputFilePath)
            End If

            ' This local shadows the module-level oGdPicturePDF, so the shared document used by
            ' the stamping flow is left untouched.
            Dim oGdPicturePDF As GdPicturePDF

            oGdPicturePDF = New GdPicturePDF()

            'OPEN A PASSWORD PROTECTED DOCUMENT
            If (oGdPicturePDF.LoadFromFile(InputFilePath, False) = GdPictureStatus.OK) Then

                'CHECK ENCRYPTION  
                If (oGdPicturePDF.IsEncrypted()) Then
                    'decrypt with an attempt using an empty password  
                    If (Not oGdPicturePDF.SetPassword("")) Then
                        'if this is a user password then ask the user to enter a valid password  
                        If (Not oGdPicturePDF.SetPassword(InputBox("Password: ", "Password protected document", ""))) Then
                            'message box "can not uncrypt document"  
                            MsgBox("Can not uncrypt document")
                            oGdPicturePDF.CloseDocument()
                            Return ""
                        End If
                    End If
                End If

                Dim imageId As Integer = oGdPictureImaging.CreateGdPictureImageFromFile("C:\Users\usuario.EJEMPLO\Documents\Imagen sin título.png")

                ' A positive id means the image loaded. The image is embedded into the PDF first,
                ' then the source GdPicture image is released.
                If (imageId > 0) Then

                    'SELECT PDF PAGE  
                    oGdPicturePDF.SelectPage(1)

                    'ADD IMAGE ON OPENED PDF  
                    Dim imageFromPdfId As String = oGdPicturePDF.AddImageFromGdPictureImage(imageId, False, False)

                    'RELEASE GDPICTUREIMAGE  
                    oGdPictureImaging.ReleaseGdPictureImage(imageId)

                    'SET ORIGIN AND MEASUREMENT UNIT TO MILLIMETER  
                    oGdPicturePDF.SetOrigin(GdPicture9.PdfOrigin.PdfOriginTopLeft)
                    oGdPicturePDF.SetMeasurementUnit(PdfMeasurementUnit.PdfMeasurementUnitMillimeter)
                    'DRAW IMAGE ON POSITION (10, 10) AND DIMENSIONS (5 x 5) MILLIMETERS  
                    oGdPicturePDF.DrawImage(imageFromPdfId, 10, 10, 5, 5)

                    '*****************************AÑADIR SECUENCIA*************************************

                    Dim FontId As String

                    ' Font, mode, size and colour are set on the document before DrawText, because
                    ' DrawText uses the current text state.
                    FontId = oGdPicturePDF.AddTrueTypeFont("Arial", False, False, False)

                    oGdPicturePDF.SetTextMode(GdPicture9.PdfTextMode.PdfTextModeFill)
                    oGdPicturePDF.SetTextSize(30)
                    oGdPicturePDF.SetFillColor(255, 0, 0, 0)
                    'DRAW TEXT ON POSITION (1, 1) WITH PREVIOUSLY ADDED FONT

                    oGdPicturePDF.DrawText(FontId, 1, 1, "120000")

                    'SAVE PDF WITH IMAGE  
                    cmdEstado = oGdPicturePDF.SaveToFileInc(FichConvert)

                    If (cmdEstado = GdPictureStatus.OK) Then

                        oGdPicturePDF.CloseDocument()

                        ' Full paths are compared without regard to case, so "C:\A\x.pdf" and
                        ' "c:\a\X.PDF" count as the same file and nothing is deleted. A failed
                        ' deletion is silently ignored.
                        If Not String.Equals(Path.GetFullPath(FichConvert), Path.GetFullPath(InputFilePath), StringComparison.OrdinalIgnoreCase) Then
                            Try
                                Kill(InputFilePath)
                            Catch
                            End Try
                        End If


                    Else
                        oGdPicturePDF.CloseDocument()
                    End If

                Else
                    ' The image failed to load: the document is closed and disposed without being
                    ' saved.
                    MsgBox("Error, No se puede abrir la imagen: " & oGdPictureImaging.GetStat().ToString())
                    oGdPicturePDF.CloseDocument()
                    oGdPicturePDF.Dispose()
                End If
            Else
                MsgBox("Error, No se puede abrir el documento: " & InputFilePath)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Each name is added in index order, so position x in the list matches the index passed to
    ''' FontGetName, which is the same kind of index stored in glConfig.Fuente. On any exception it
    ''' returns Nothing rather than a partial list.
    ''' </summary>
    Public Function ObtenerListaFuentes() As List(Of String)
        Dim ListaFuente As New List(Of String)
        Try
            Dim iNumFuentes As Integer
            iNumFuentes = oGdPictureImaging.FontGetCount()

            For x As Integer = 0 To iNumFuentes
                ListaFuente.Add(oGdPictureImaging.FontGetName(x))
            Next
        Catch ex As Exception
            ListaFuente = Nothing
        End Try

        Return ListaFuente

    End Function

End Module
