' Hides two late-bound COM objects behind module properties that create them on first use. One
' holds stored options and the other scans, signs and processes files, and the WPF main window
' drives both. The folder and option methods pass values between the application settings and the
' options object. The signing methods pick the page and rectangle for a visible signature from the
' settings or from the shared CoordFirmaManual, convert them to inches, check them against the
' document size and then call the signer. The scan method shows a modal choice dialog, unloads the
' viewer, scans into the loaded file or a temporary TIFF, rebuilds the pages with the GdPicture
' objects and reloads the document.
Imports Microsoft.Win32
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO


Imports System.ComponentModel.TypeDescriptor
Imports System.Windows
Imports System.Windows.Media.Effects

Module ntnGarmeViaV3

    ''' <summary>
    ''' Shared manual signature placement that both signing methods read for page, position and
    ''' size. When it is Nothing, they use the page and coordinates from the settings instead.
    ''' </summary>
    Public CoordFirmaManual As New ntnCoordenadasFirmaManual

    ''' <summary>
    ''' Untyped, late-bound options object, created from its ProgID on the first read. Setting it to
    ''' Nothing makes the next read create a fresh instance. Every member call is resolved at run
    ''' time, so a misspelled member fails only when that line runs.
    ''' </summary>
    Property opcGarmeVia
        Get
            If IsNothing(_opcGarmeVia) Then
                _opcGarmeVia = CreateObject("NtnGarmeVia.ClsOpcGarmeVia")
            End If
            Return _opcGarmeVia
        End Get
        Set(ByVal value)
            _opcGarmeVia = value
        End Set
    End Property

    ''' <summary>
    ''' Late-bound object that scans, signs and processes files, created on the first read in the
    ''' same way as opcGarmeVia. Every method below that writes or converts files goes through it.
    ''' </summary>
    Property clsGarmeVia
        Get
            If IsNothing(_clsGarmeVia) Then
                _clsGarmeVia = CreateObject("NtnGarmeVia.ClsEscanGarmeVia")
            End If
            Return _clsGarmeVia
        End Get
        Set(ByVal value)
            _clsGarmeVia = value
        End Set
    End Property

    ''' <summary>
    ''' Backing fields typed Object. They stay Nothing until the properties above create or receive
    ''' an instance.
    ''' </summary>
    Private _clsGarmeVia
    Private _opcGarmeVia

#Region "Carpeta Sin Procesar"


    ''' <summary>
    ''' The folder path is read from the options object on each call; nothing is cached in this
    ''' module.
    ''' </summary>
    Function RutaSinProcesarGarmeVia() As String
        Return opcGarmeVia.GetCarpetaSinProcesarNtn()
    End Function


    Sub GuardarRutaSinProcesar(ByVal RutaCarpeta As String)
        opcGarmeVia.SetCarpetaSinProcesarNtn(RutaCarpeta)
    End Sub

#End Region

#Region "Mostar pantalla confg configurar en formpreview"


    ''' <summary>
    ''' Stores the setting as an inverted integer: NoMostrarPreEscanear True is saved as 0 and False
    ''' as 1. The initial value of 1 is always overwritten.
    ''' </summary>
    Sub GuardarMostarEscnaerFormPreview()
        Dim intMostar As Integer = 1
        If PrincipalSettings.Default.NoMostrarPreEscanear Then intMostar = 0 Else intMostar = 1
        opcGarmeVia.setMostrarConfgEscanerDigiPreviewntn(intMostar)
    End Sub

    ''' <summary>
    ''' Reverse of the save above. A stored 0 means do not show, and any other value, not only 1,
    ''' sets the flag to False.
    ''' </summary>
    Sub ObtenerMostarEscnaerFormPreview()
        If opcGarmeVia.GetMostrarConfgEscanerDigiPreviewntn() = 0 Then
            PrincipalSettings.Default.NoMostrarPreEscanear = True
        Else
            PrincipalSettings.Default.NoMostrarPreEscanear = False
        End If
    End Sub
#End Region

#Region "Carpeta Expedientes"

    Function RutaExpedietnesGarmeVia() As String
        Return opcGarmeVia.GetCarpetaImagenesNtn
    End Function

    ''' <summary>
    ''' Paired with RutaExpedietnesGarmeVia above; both go straight to the options object without
    ''' checking the path.
    ''' </summary>
    Public Sub GuardarRutaExpedientesDigigGen(ByVal RutaCarpeta As String)
        opcGarmeVia.SetCarpetaImagenesNtn(RutaCarpeta)
    End Sub

#End Region

    ''' <summary>
    ''' The component reports failure by returning False and filling Mensaje through the ByRef
    ''' argument. That message is thrown and caught at once, so the caller only ever sees False and
    ''' the text is lost. An exception from the late-bound call itself also gives False.
    ''' </summary>
    Public Function AbrirPantallaSeleccionCertificado() As Boolean
        Dim Mensaje As String = String.Empty
        Try
            If Not opcGarmeVia.SeleccionarCertificadoNtn(Mensaje) Then
                Throw New Exception(Mensaje)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


#Region "Nuevas funciones 29/02/12"

    ''' <summary>
    ''' Signs RutaPdf with the default certificate. With a visible signature, the page comes from
    ''' the manual placement, the last page or a fixed page (default 1) and is capped at the page
    ''' count of the image ImageId. The rectangle comes from settings or the manual placement unless
    ''' the automatic position is chosen. Returns the signer's result, or False on any exception.
    ''' </summary>
    Public Function FirmarPdf(ByVal RutaPdf As String, ImageId As Integer, ByVal PDFA As Boolean) As Boolean
        Dim VisibleOriginal As Integer = 0
        Dim VisibleLeido As Boolean = False
        Try
            Dim bEstado As Boolean = False
            ' The component's visible-signature option is saved here, set from the settings, and
            ' put back at the end of the Try, or in the Catch once it has been read.
            VisibleOriginal = opcGarmeVia.GetFirmaPDFVisibleNtn()
            VisibleLeido = True
            Dim NumPagFirma As Integer = 1

            ' The component's visibility option follows the setting only for the duration of this
            ' call.
            If PrincipalSettings.Default.FirmaVisible Then
                opcGarmeVia.SetFirmaPDFVisibleNtn(1)
            Else
                opcGarmeVia.SetFirmaPDFVisibleNtn(0)
            End If

            If PrincipalSettings.Default.FirmaVisible Then

                If PrincipalSettings.Default.PosFirmaManual AndAlso Not CoordFirmaManual Is Nothing Then
                    NumPagFirma = CoordFirmaManual.NumPaginaFirma
                Else
                    If PrincipalSettings.Default.PagFirmaUltima Then
                        ' The last page is taken from the page count of the GdPicture image
                        ' ImageId, not from the PDF file, so ImageId must hold the document being
                        ' signed.
                        NumPagFirma = ntnGdPicture.oGdPictureImaging.TiffGetPageCount(ImageId)
                    ElseIf PrincipalSettings.Default.PagFirmaFija Then
                        NumPagFirma = PrincipalSettings.Default.PagFirmaFijaNumero
                    End If
                End If

                ' Only the upper bound is checked, so a fixed page of 0 or less passes through
                ' unchanged. Example: fixed page 9 on a 4-page image shows the notice and signs
                ' page 4.
                If NumPagFirma > ntnGdPicture.oGdPictureImaging.TiffGetPageCount(ImageId) Then
                    MessageBox.Show("El número de página indicado para insertar la firma, es superior al total de páginas del documento. Se firmará en la última página.", "Número de página a firmar incorrecto.", MessageBoxButton.OK, MessageBoxImage.Information)
                    NumPagFirma = ntnGdPicture.oGdPictureImaging.TiffGetPageCount(ImageId)
                End If

            End If

            ' With the automatic position the signer gets -1 for all four corners instead of a
            ' rectangle. The same four values are sent for an invisible signature.
            If PrincipalSettings.Default.FirmaVisible Then
                If Not PrincipalSettings.Default.PosFirmaAuto Then
                    Dim Xpos1pulgada As Single = 0
                    Dim YPos1Pulgada As Single = 0
                    Dim Xpos2Pulgada As Single = 0
                    Dim YPos2Pulgada As Single = 0
                    Dim iCoordHorfirma As Single = 0
                    Dim iCoordVerfirma As Single = 0
                    ' Both branches below assign all four values, so the defaults 2 and 5.8 never
                    ' reach the signer.
                    Dim iAnchofirma As Single = 2
                    Dim ialtofirma As Single = 5.8
                    ' Settings values are centimetres and become inches by dividing by 2.54,
                    ' rounded to 4 places; 5.08 cm gives 2 inches. Manual coordinates are only
                    ' rounded, so they must already be in inches.
                    If PrincipalSettings.Default.PosFirmaFija OrElse CoordFirmaManual Is Nothing Then
                        ' se usan las coordenadas del registro, en centimetros , se pasan a pulgadas
                        iCoordHorfirma = Math.Round(PrincipalSettings.Default.CoordFirmaHor / 2.54, 4)
                        iCoordVerfirma = Math.Round(PrincipalSettings.Default.CoordFirmaVer / 2.54, 4)
                        iAnchofirma = Math.Round(PrincipalSettings.Default.AltoFirma / 2.54, 4)
                        ialtofirma = Math.Round(PrincipalSettings.Default.AnchoFirma / 2.54, 4)
                    Else
                        iCoordHorfirma = Math.Round(CoordFirmaManual.CoordHorizontal, 4)
                        iCoordVerfirma = Math.Round(CoordFirmaManual.CoordVertical, 4)
                        iAnchofirma = Math.Round(CoordFirmaManual.Ancho, 4)
                        ialtofirma = Math.Round(CoordFirmaManual.Alto, 4)
                    End If
                    ' The minimum size is 2.083 by 0.7 inches, and smaller values from either
                    ' source are raised to these.
                    If ialtofirma < 0.7 Then ialtofirma = 0.7
                    If iAnchofirma < 2.083 Then iAnchofirma = 2.083
                    ' The document size is read in inches from the image, so the checks below
                    ' compare inches with inches.
                    Dim AnchoDocumento As Single = ntnGdPicture.oGdPictureImaging.GetWidthInches(ImageId)
                    Dim AltoDocumento As Single = ntnGdPicture.oGdPictureImaging.GetHeightInches(ImageId)
                    Dim ErrorCoordenadas As Boolean = False
                    If iCoordVerfirma > AltoDocumento Then
                        MessageBox.Show("La coordenada vertical para dibujar la firma, es superior al alto de la imágen." & vbCrLf & "Se dibujará en la esquina inferior izquierda", "Coordenadas de Rectángulo de Firma Incorrectas", MessageBoxButton.OK, MessageBoxImage.Information)
                        ErrorCoordenadas = True
                    End If
                    ' The vertical coordinate is measured from the top and is turned into a
                    ' bottom-origin value here. Example: on an 11-inch page a coordinate of 2
                    ' gives 9, so with the 0.7 minimum height the rectangle runs from Y 8.3 to 9.
                    iCoordVerfirma = AltoDocumento - iCoordVerfirma

                    YPos1Pulgada = iCoordVerfirma - ialtofirma
                    YPos2Pulgada = iCoordVerfirma

                    ' This catches a rectangle whose height runs past the bottom edge after the
                    ' conversion. It also catches a coordinate already past the page, where the
                    ' conversion leaves Y negative.
                    If YPos1Pulgada < 0 Then
                        MessageBox.Show("La coordenada vertical  más el alto indicado para dibujar la firma, es superior al alto de la imágen." & vbCrLf & "Se dibujará en la esquina inferior izquierda", "Coordenadas de Rectángulo de Firma Incorrectas", MessageBoxButton.OK, MessageBoxImage.Information)
                        ErrorCoordenadas = True
                    End If

                    If iCoordHorfirma > AnchoDocumento Then
                        MessageBox.Show("La coordenada Horizontal para dibujar la firma, es superior al ancho de la imágen." & vbCrLf & "Se dibujará en la esquina inferior izquierda", "Coordenadas de Rectángulo de Firma Incorrectas", MessageBoxButton.OK, MessageBoxImage.Information)
                        ErrorCoordenadas = True
                    End If

                    ' Example: a horizontal coordinate of 1 inch with the 2.083 minimum width
                    ' gives X from 1 to 3.083, which fits an 8.5-inch page.
                    Xpos1pulgada = iCoordHorfirma

                    Xpos2Pulgada = iCoordHorfirma + iAnchofirma

                    If Xpos2Pulgada > AnchoDocumento Then
                        MessageBox.Show("La coordenada Horizontal más el ancho indicado para dibujar la firma, es superior al ancho de la imágen." & vbCrLf & "Se dibujará en la esquina inferior izquierda", "Coordenadas de Rectángulo de Firma Incorrectas", MessageBoxButton.OK, MessageBoxImage.Information)
                        ErrorCoordenadas = True
                    End If

                    ' Any failed check moves the rectangle to the origin, which after the
                    ' conversion is the bottom-left corner, keeping its width and height. Each
                    ' failing check shows its own message first, so several boxes can appear.
                    If ErrorCoordenadas Then
                        Xpos1pulgada = 0
                        YPos1Pulgada = 0
                        Xpos2Pulgada = iAnchofirma
                        YPos2Pulgada = ialtofirma
                    End If

                    ' The rectangle, page number and PDF/A flag go to the signer with an empty
                    ' second argument, and this call's result is what the method returns.
                    bEstado = clsGarmeVia.FimarUnPDFCertificadoDefectoNtn(RutaPdf, "", Xpos1pulgada, YPos1Pulgada, Xpos2Pulgada, YPos2Pulgada, NumPagFirma, PDFA)
                Else
                    bEstado = clsGarmeVia.FimarUnPDFCertificadoDefectoNtn(RutaPdf, "", -1, -1, -1, -1, NumPagFirma, PDFA)
                End If
            Else
                'Firma no visible así lo dejamos.
                bEstado = clsGarmeVia.FimarUnPDFCertificadoDefectoNtn(RutaPdf, "", -1, -1, -1, -1, NumPagFirma, PDFA)
            End If
            ' A False result from the signer still restores the saved visibility option before
            ' returning.
            opcGarmeVia.SetFirmaPDFVisibleNtn(VisibleOriginal)
            Return bEstado
        Catch ex As Exception
            ' Restoring is skipped if the read itself failed, because VisibleOriginal would then
            ' hold only its default 0. A failure while restoring is swallowed, so False is still
            ' returned.
            If VisibleLeido Then
                Try
                    opcGarmeVia.SetFirmaPDFVisibleNtn(VisibleOriginal)
                Catch
                End Try
            End If
            Return False
        End Try
    End Function


#End Region

#Region "Nuevas"

    ''' <summary>
    ''' Sends the document with fixed flags and an empty id and name. The document id filled through
    ''' the ByRef argument is not returned, and errors from the component reach the caller.
    ''' </summary>
    Private Function EnviarAGarmevia(ByVal CurrentDocument As String) As Boolean
        'Función para guardar el documento para enviarlo a garmevia.
        Dim bEstado As Boolean = False
        Dim IdDocumento As String = ""

        bEstado = clsGarmeVia.ProcesarArchivoGarmeVia(CurrentDocument, False, False, True, False, "", "", IdDocumento, 1)
        Return bEstado
    End Function

    ''' <summary>
    ''' Processes a copy using the expedient id and document name already stored in
    ''' SolicitarNombreHelper, so those must be set first. The output path is written back to
    ''' RutaDocumentoProcesadoGarmeVia only on success. An exception is shown in a message box and
    ''' gives False.
    ''' </summary>
    Function EnviarCopiaAGarmevia(ByVal CurrentDocument As String) As Boolean
        Dim bEstado As Boolean = False
        Try
            Dim DocSalida As String = ""
            bEstado = clsGarmeVia.ProcesarArchivoGarmeVia(CurrentDocument, True, False, False, False, SolicitarNombreHelper.IdExpediente, SolicitarNombreHelper.NombreDocumentoGarmeVia, DocSalida, 1)
            If bEstado Then
                SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia = DocSalida
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Return False
        End Try
        Return bEstado
    End Function

    ''' <summary>
    ''' Asks through a modal dialog how to acquire from the scanner, then adds pages, inserts pages,
    ''' overwrites, creates a new expedient or hands over to file import. Returns True after a
    ''' handled choice and False on cancel or on an exception, which is shown to the user. Values
    ''' above 4 return whatever the file-import helper returns.
    ''' </summary>
    Public Function AgregarDesdeEscanerGarmeVia(Main As MainWindow, StrExtension As String) As Boolean

        Dim Sobreescribir As Boolean = False
        'Evaluamos el documento
        Dim stTempPdf As String = ""
        Try
            Dim TipoOriginal As Boolean = False
            ' Any original format other than TIFF is passed to the dialog as True.
            If Main.TipoArchivoOriginal <> EnumFormatosImagen.TIFF Then
                'Es PDF
                TipoOriginal = True
            End If
            Dim FrmAgregarDesdeModelUserControl As New AgregarDesdeModelUserControl(TipoOriginal)
            FrmAgregarDesdeModelUserControl.Owner = Main
            ' Blurs the main window while the dialog is modal, and clears the effect right after
            ' it closes, before the result is used.
            Dim flete As New BlurEffect : flete.Radius = 5
            Main.Effect = flete
            Dim result = FrmAgregarDesdeModelUserControl.ShowDialog()
            Main.Effect = Nothing
            ' ShowDialog returns a nullable Boolean, and any result other than True maps to 4. IIf
            ' evaluates both arguments, so Result is read even when the dialog was not accepted.
            Dim IntResultado As AdquirirDesdeResponseEnum = IIf(result.Value, FrmAgregarDesdeModelUserControl.Result, 4)
            Select Case IntResultado
                Case AdquirirDesdeResponseEnum.Cancelar
                    Return Sobreescribir
                Case AdquirirDesdeResponseEnum.AgregarPaginas
                    ' The extension is compared case-sensitively against upper-case forms, so
                    ' callers must pass it upper-cased.
                    If (StrExtension = ".TIF") Or (StrExtension = ".TIFF") Then
                        ' The viewer is unloaded before the component writes into the loaded file.
                        ' The file is reloaded only when the scan succeeds.
                        Main.DescargarViewer()
                        If clsGarmeVia.DigitalizarArchivoNtn(Main.ArchivoCargado, True, NtnEnumResolucion.Baja) Then
                            Main.CargarDocumento(Main.ArchivoCargado)
                        End If

                    Else
                        'Debemos generar un TIF temporal para corregir la extensión 
                        stTempPdf = Path.ChangeExtension(Main.ArchivoCargado, ".temp.TIF")
                        ' Only the extension of the file name is changed, whatever its case, so
                        ' folder names are kept and the scan target is never the loaded file.
                        If clsGarmeVia.DigitalizarArchivoNtn(stTempPdf, False, NtnEnumResolucion.Baja) Then
                            Select Case StrExtension
                                Case ".PDF"
                                    Dim imageID As Integer
                                    Dim iPage As Integer
                                    'Multipáginas. 03-07-2012
                                    imageID = ntnGdPicture.oGdPictureImaging.CreateGdPictureImageFromFile(stTempPdf)
                                    If ntnGdPicture.oGdPictureImaging.TiffGetPageCount(imageID) = 0 Then
                                        ntnGdPicture.oGdPicturepdf.AddImageFromGdPictureImage(imageID, False, True)
                                    Else
                                        For iPage = 1 To ntnGdPicture.oGdPictureImaging.TiffGetPageCount(imageID)
                                            ntnGdPicture.oGdPictureImaging.TiffSelectPage(imageID, iPage)
                                            ntnGdPicture.oGdPicturepdf.AddImageFromGdPictureImage(imageID, False, True)
                                        Next
                                    End If
                                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(imageID)
                                    Kill(stTempPdf)
                            End Select
                            ' In this branch, every successful scan is followed by a reload from
                            ' the same path.
                            Main.CargarDocumento(Main.ArchivoCargado)
                        End If

                    End If
                Case AdquirirDesdeResponseEnum.Cancelar
                    Return False
                Case AdquirirDesdeResponseEnum.InserarPaginas
                    ' The viewer's current page is read before anything is unloaded, and scanned
                    ' pages go after it.
                    Dim intNumeroPaginaVisor = Main.VisorGDPicture.CurrentPage
                    If (StrExtension = ".TIF") Or (StrExtension = ".TIFF") Then
                        Main.DescargarViewer()
                        ' For a TIFF the page number goes to the component, which inserts the
                        ' scanned pages itself.
                        If clsGarmeVia.DigitalizarArchivoNtn(Main.ArchivoCargado, False, NtnEnumResolucion.Baja, intNumeroPaginaVisor) Then
                            Main.CargarDocumento(Main.ArchivoCargado)
                        End If

                    Else
                        'Debemos generar un TIF temporal para corregir la extensión 
                        stTempPdf = Path.ChangeExtension(Main.ArchivoCargado, ".temp.TIF")
                        If clsGarmeVia.DigitalizarArchivoNtn(stTempPdf, False, NtnEnumResolucion.Baja) Then
                            Select Case StrExtension
                                Case ".PDF"
                                    ' Two copies of the loaded PDF are split around the current
                                    ' page and joined again with the scan between them. Example:
                                    ' with 5 pages and page 2 current, the first copy deletes page
                                    ' 1 twice, leaving pages 3 to 5. The second deletes pages 5, 4
                                    ' and 3, leaving 1 and 2, and gets the scan appended. The
                                    ' merge gives 1, 2, scan, 3, 4, 5.
                                    Dim ImagenModificado As New GdPicture9.GdPicturePDF
                                    Dim ImagenOriginal As New GdPicture9.GdPicturePDF
                                    ImagenModificado.LoadFromFile(Main.ArchivoCargado, False)
                                    ImagenOriginal.LoadFromFile(Main.ArchivoCargado, False)
                                    Dim iPag1 As Integer = intNumeroPaginaVisor
                                    'eliminar del modificado las páginas hasta la indicada
                                    For iPage = 1 To iPag1
                                        ' Page 1 is deleted each time because the remaining pages
                                        ' shift down after every deletion.
                                        ImagenModificado.DeletePage(1)
                                    Next
                                    'Eliminar del original las páginas posteriores a la indicada
                                    Dim IPag As Integer = ntnGdPicture.oGdPicturepdf.GetPageCount()

                                    ' Deleting from the last page backwards keeps the lower page
                                    ' numbers valid while pages are removed.
                                    For iPage = IPag To intNumeroPaginaVisor + 1 Step -1
                                        ImagenOriginal.DeletePage(iPage)
                                    Next

                                    Dim imageID As Integer
                                    Dim iPage1 As Integer
                                    'Multipáginas. 03-07-2012
                                    imageID = ntnGdPicture.oGdPictureImaging.CreateGdPictureImageFromFile(stTempPdf)
                                    If ntnGdPicture.oGdPictureImaging.TiffGetPageCount(imageID) = 0 Then

                                        ImagenOriginal.AddImageFromGdPictureImage(imageID, False, True)
                                    Else
                                        For iPage1 = 1 To ntnGdPicture.oGdPictureImaging.TiffGetPageCount(imageID)
                                            ntnGdPicture.oGdPictureImaging.TiffSelectPage(imageID, iPage1)
                                            ImagenOriginal.AddImageFromGdPictureImage(imageID, False, True)
                                        Next
                                    End If
                                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(imageID)
                                    Kill(stTempPdf)
                                    ' The merge runs on the shared PDF object with the prefix
                                    ' first and the remainder second. Both copies are then closed
                                    ' and disposed.
                                    ntnGdPicture.oGdPicturepdf.Merge2Documents(ImagenOriginal, ImagenModificado)
                                    ImagenOriginal.CloseDocument()
                                    ImagenModificado.CloseDocument()
                                    ImagenOriginal.Dispose()
                                    ImagenModificado.Dispose()
                            End Select
                        End If

                    End If
                Case AdquirirDesdeResponseEnum.Sobreescribir
                    Dim ImageId As Integer = 0
                    'Sobreescribir
                    Dim strCurrentDocument As String = Main.ArchivoCargado
                    Main.DescargarViewer()
                    Dim tif_NombreTifOriginal As String = strCurrentDocument
                    '// Llamada al objeto garmevia digitalizar
                    If StrExtension = ".PDF" Then

                        tif_NombreTifOriginal = Path.ChangeExtension(Main.ArchivoCargado, ".temp.TIF")
                        ' For a PDF the scan goes to a temporary TIFF. Only when it succeeds is
                        ' the PDF deleted and rebuilt at the same path from the multipage TIFF,
                        ' after which the image is released and the temporary file deleted. On
                        ' failure the old PDF is left untouched, and it is reloaded either way.
                        If clsGarmeVia.DigitalizarArchivoNtn(tif_NombreTifOriginal, False, NtnEnumResolucion.Baja) Then
                            Kill(Main.ArchivoCargado)
                            '// Se recupera el fichero digitalizado, y se usa como documento de trabajo en lugar del pdf
                            ImageId = ntnGdPicture.oGdPictureImaging.TiffCreateMultiPageFromFile(tif_NombreTifOriginal)

                            'sobreescribir en PDF
                            ntnGdPicture.oGdPictureImaging.PdfCreateFromMultipageTIFF(ImageId, Main.ArchivoCargado, False, System.IO.Path.GetFileName(Main.ArchivoCargado), "Usuario Ejemplo", System.IO.Path.GetDirectoryName(Main.ArchivoCargado), DateString, "GarmeVia")
                            'Cerrar el temporal TIF
                            ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(ImageId)
                            Kill(tif_NombreTifOriginal)
                        End If
                        Main.CargarDocumento(Main.ArchivoCargado)
                    Else
                        If clsGarmeVia.DigitalizarArchivoNtn(tif_NombreTifOriginal, False, NtnEnumResolucion.Baja) Then
                            Main.CargarDocumento(tif_NombreTifOriginal)
                        End If

                    End If

                Case AdquirirDesdeResponseEnum.NuevoExpediente

                    ' The path is kept so the same document can be reloaded if creating the
                    ' expedient fails.
                    Dim strRutDocumento As String = Main.ArchivoCargado
                    Main.DescargarViewer()

                    'Evaluar para que archivo en expediente
                    Dim strIdexpediente As String = ""
                    Dim strNombredoctupla As String = ""

                    ' Splits the file name at the first "(" into id and name, and the id is passed
                    ' to the component.
                    ObtenerIdExpNombyval(Main.ArchivoCargado, strIdexpediente, strNombredoctupla)
                    'Crear un expediente así que le pasamos todo el nombre del archivo
                    If clsGarmeVia.ProcesarImagenEscanerGarmeVia(2, False, strIdexpediente, "", Main.ArchivoCargado, 1) Then
                        Main.CargarDocumento(Main.ArchivoCargado, True)
                    Else
                        Main.CargarDocumento(strRutDocumento, True)
                    End If

                ' Values above 4 carry a file-import choice offset by 5. Example: 7 becomes 2 and
                ' goes to AgregarDesdeArchivo with .TIF or .PDF chosen from the original type, and
                ' that result is returned directly.
                Case Is > 4
                    IntResultado = IntResultado - 5

                    Dim ExtensionV = ".TIF"
                    If Main.TipoArchivoOriginal <> EnumFormatosImagen.TIFF Then 'vemos el tipo
                        ExtensionV = ".PDF"
                    End If
                    Return AgregarPaginasArchivoHelper.AgregarDesdeArchivo(Main, IntResultado, ExtensionV, "")
            End Select
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
        Return False
    End Function


    ''' <summary>
    ''' Splits the file name of a path into id and name at the first divisor, which must not be the
    ''' first character. When the divisor is missing or first, the whole name becomes the id and the
    ''' name is empty. The divisor and a fixed number of trailing characters are dropped: 1, or 5
    ''' with ConExtension, for "("; 2, or 6 and a trim, for "_-". Always returns True.
    ''' </summary>
    Public Function ObtenerIdExpNombyval(ByVal strRutaCompleta As String, ByRef strIdExp As String, ByRef srtrNom As String, Optional ByVal strCaracterdivisorexpedientes As String = "(", Optional ConExtension As Boolean = False) As Boolean
        'Funcion para volver a desglosar un documento en id y nombre

        Dim Found As Boolean = False
        Dim NombreArchivo As String = ""
        Dim Pos1 As Integer = 0

        NombreArchivo = Path.GetFileName(strRutaCompleta)

        Pos1 = InStr(1, NombreArchivo, strCaracterdivisorexpedientes)

        ' Example: "123(Factura)" gives Pos1 4, id "123" and a name of 12-4-1 = 7 characters from
        ' position 5, "Factura". "123(Factura).pdf" with ConExtension takes 16-4-5 = 7 characters,
        ' also "Factura".
        If Pos1 > 1 Then
            strIdExp = Mid(NombreArchivo, 1, Pos1 - 1)
            ' A name too short for the dropped characters makes the length negative, and Mid then
            ' throws an ArgumentException that reaches the caller.
            If strCaracterdivisorexpedientes = "_-" Then
                If ConExtension = True Then
                    srtrNom = Mid(NombreArchivo, Pos1 + 2, Len(NombreArchivo) - (Pos1) - 7).Trim
                Else
                    srtrNom = Mid(NombreArchivo, Pos1 + 2, Len(NombreArchivo) - (Pos1) - 3)
                End If

            Else
                If ConExtension = True Then
                    srtrNom = Mid(NombreArchivo, Pos1 + 1, Len(NombreArchivo) - (Pos1) - 5)
                Else
                    srtrNom = Mid(NombreArchivo, Pos1 + 1, Len(NombreArchivo) - (Pos1) - 1)
                End If

            End If

        Else
            strIdExp = NombreArchivo
            srtrNom = ""
        End If

        Found = True

        Return Found
    End Function
    ''' <summary>
    ''' Same split as ObtenerIdExpNombyval with "(" and no extension, but it works on the given
    ''' string itself rather than on a path's file name. "123(Factura)" gives "123" and "Factura".
    ''' Always returns True.
    ''' </summary>
    Public Function DesglosarIdExpedientenombre(ByVal StrNomCompleto As String, ByRef strIdExp As String, ByRef srtrNom As String) As Boolean
        'Funcion para volver a desglosar un documento en id y nombre
        Dim Found As Boolean = False

        Dim Pos1 As Integer = 0
        Pos1 = InStr(1, StrNomCompleto, "(")

        If Pos1 > 1 Then
            strIdExp = Mid(StrNomCompleto, 1, Pos1 - 1)
            srtrNom = Mid(StrNomCompleto, Pos1 + 1, Len(StrNomCompleto) - (Pos1) - 1)
        Else
            strIdExp = StrNomCompleto
            srtrNom = ""
        End If

        Found = True

        Return Found
    End Function

    ''' <summary>
    ''' Passes a TIFF to the component's blank-page removal, and errors are not caught here.
    ''' </summary>
    Public Function EliminarCaras(ByVal CurrentDocument As String) As Boolean
        Dim bEstado As Boolean = False

        bEstado = clsGarmeVia.EliminarCarasBlancoTIF(CurrentDocument)
        Return bEstado
    End Function

    ''' <summary>
    ''' Signs like FirmarPdf but takes the page count and page size from the shared PDF object
    ''' instead of an image. That object must already hold the document, with the page to measure
    ''' selected. Any exception gives False without restoring the saved visibility option.
    ''' </summary>
    Public Function FirmarPdfOriginalFirmado(ByVal RutaPdf As String, ByVal PDFA As Boolean) As Boolean
        Try
            Dim bEstado As Boolean = False
            Dim VisibleOriginal As Integer = 0
            VisibleOriginal = opcGarmeVia.GetFirmaPDFVisibleNtn()
            Dim NumPagFirma As Integer = 1

            If PrincipalSettings.Default.FirmaVisible Then
                opcGarmeVia.SetFirmaPDFVisibleNtn(1)
            Else
                opcGarmeVia.SetFirmaPDFVisibleNtn(0)
            End If

            If PrincipalSettings.Default.FirmaVisible Then

                If PrincipalSettings.Default.PosFirmaManual AndAlso Not CoordFirmaManual Is Nothing Then
                    NumPagFirma = CoordFirmaManual.NumPaginaFirma
                Else
                    If PrincipalSettings.Default.PagFirmaUltima Then
                        ' The last page is the shared PDF object's page count.
                        NumPagFirma = ntnGdPicture.oGdPicturepdf.GetPageCount()
                    ElseIf PrincipalSettings.Default.PagFirmaFija Then
                        NumPagFirma = PrincipalSettings.Default.PagFirmaFijaNumero
                    End If
                End If

                If NumPagFirma > ntnGdPicture.oGdPicturepdf.GetPageCount Then
                    MessageBox.Show("El número de página indicado para insertar la firma, es superior al total de páginas del documento. Se firmará en la última página.", "Número de página a firmar incorrecto.", MessageBoxButton.OK, MessageBoxImage.Information)
                    NumPagFirma = ntnGdPicture.oGdPicturepdf.GetPageCount()
                End If
            End If

            If PrincipalSettings.Default.FirmaVisible Then
                If Not PrincipalSettings.Default.PosFirmaAuto Then
                    Dim Xpos1pulgada As Single = 0
                    Dim YPos1Pulgada As Single = 0
                    Dim Xpos2Pulgada As Single = 0
                    Dim YPos2Pulgada As Single = 0
                    Dim iCoordHorfirma As Single = 0
                    Dim iCoordVerfirma As Single = 0
                    Dim iAnchofirma As Single = 2
                    Dim ialtofirma As Single = 5.8
                    If PrincipalSettings.Default.PosFirmaFija OrElse CoordFirmaManual Is Nothing Then
                        ' se usan las coordenadas del registro, en centimetros , se pasan a pulgadas
                        iCoordHorfirma = Math.Round(PrincipalSettings.Default.CoordFirmaHor / 2.54, 4)
                        iCoordVerfirma = Math.Round(PrincipalSettings.Default.CoordFirmaVer / 2.54, 4)
                        iAnchofirma = Math.Round(PrincipalSettings.Default.AltoFirma / 2.54, 4)
                        ialtofirma = Math.Round(PrincipalSettings.Default.AnchoFirma / 2.54, 4)
                    Else
                        iCoordHorfirma = Math.Round(CoordFirmaManual.CoordHorizontal, 4)
                        iCoordVerfirma = Math.Round(CoordFirmaManual.CoordVertical, 4)
                        iAnchofirma = Math.Round(CoordFirmaManual.Ancho, 4)
                        ialtofirma = Math.Round(CoordFirmaManual.Alto, 4)
                    End If
                    If ialtofirma < 0.7 Then ialtofirma = 0.7
                    If iAnchofirma < 2.083 Then iAnchofirma = 2.083
                    '15-02-2015. Hay que pasarlas a pulgadas (están en puntos).
                    Dim AnchoDocumento As Single = ntnGdPicture.oGdPicturepdf.GetPageWidth() / 72
                    Dim AltoDocumento As Single = ntnGdPicture.oGdPicturepdf.GetPageHeight() / 72
                    Dim ErrorCoordenadas As Boolean = False
                    If iCoordVerfirma > AltoDocumento Then
                        MessageBox.Show("La coordenada vertical para dibujar la firma, es superior al alto de la imágen." & vbCrLf & "Se dibujará en la esquina inferior izquierda", "Coordenadas de Rectángulo de Firma Incorrectas", MessageBoxButton.OK, MessageBoxImage.Information)
                        ErrorCoordenadas = True
                    End If
                    iCoordVerfirma = AltoDocumento - iCoordVerfirma

                    YPos1Pulgada = iCoordVerfirma - ialtofirma
                    YPos2Pulgada = iCoordVerfirma

                    If YPos1Pulgada < 0 Then
                        MessageBox.Show("La coordenada vertical  más el alto indicado para dibujar la firma, es superior al alto de la imágen." & vbCrLf & "Se dibujará en la esquina inferior izquierda", "Coordenadas de Rectángulo de Firma Incorrectas", MessageBoxButton.OK, MessageBoxImage.Information)
                        ErrorCoordenadas = True
                    End If

                    If iCoordHorfirma > AnchoDocumento Then
                        MessageBox.Show("La coordenada Horizontal para dibujar la firma, es superior al ancho de la imágen." & vbCrLf & "Se dibujará en la esquina inferior izquierda", "Coordenadas de Rectángulo de Firma Incorrectas", MessageBoxButton.OK, MessageBoxImage.Information)
                        ErrorCoordenadas = True
                    End If

                    Xpos1pulgada = iCoordHorfirma

                    Xpos2Pulgada = iCoordHorfirma + iAnchofirma

                    If Xpos2Pulgada > AnchoDocumento Then
                        MessageBox.Show("La coordenada Horizontal más el ancho indicado para dibujar la firma, es superior al ancho de la imágen." & vbCrLf & "Se dibujará en la esquina inferior izquierda", "Coordenadas de Rectángulo de Firma Incorrectas", MessageBoxButton.OK, MessageBoxImage.Information)
                        ErrorCoordenadas = True
                    End If

                    ' The rectangle goes to the signer in inches with the origin at the bottom.
                    bEstado = clsGarmeVia.FimarUnPDFCertificadoDefectoNtn(RutaPdf, "", Xpos1pulgada, YPos1Pulgada, Xpos2Pulgada, YPos2Pulgada, NumPagFirma, PDFA)
                Else
                    bEstado = clsGarmeVia.FimarUnPDFCertificadoDefectoNtn(RutaPdf, "", -1, -1, -1, -1, NumPagFirma, PDFA)
                End If
            Else
                'Firma no visible así lo dejamos.
                bEstado = clsGarmeVia.FimarUnPDFCertificadoDefectoNtn(RutaPdf, "", -1, -1, -1, -1, NumPagFirma, PDFA)
            End If
            ' The visibility option is restored only when no exception occurred.
            opcGarmeVia.SetFirmaPDFVisibleNtn(VisibleOriginal)
            Return bEstado
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Passes the file to the component for conversion; the result is the component's own, and
    ''' exceptions are not caught.
    ''' </summary>
    Public Function ConvertiraPDFA(ByVal CurrentPDF As String) As Boolean
        Dim bEstado As Boolean = False

        bEstado = clsGarmeVia.ConvertirPdfEnPDFANtn(CurrentPDF)
        Return bEstado
    End Function

    ''' <summary>
    ''' Asks the component whether the file is PDF/A; exceptions reach the caller.
    ''' </summary>
    Public Function EsunPDFA(ByVal CurrentPDF As String) As Boolean
        Dim bEstado As Boolean = False

        bEstado = clsGarmeVia.EsunDocumentoPDFANtn(CurrentPDF)
        Return bEstado
    End Function

    ''' <summary>
    ''' Builds the full processed path from id, name and extension through the component. The two
    ''' optional flags are forwarded unchanged, with folder creation requested by default.
    ''' </summary>
    Function ConstruirNombreCompletoProcesado(ByVal strIdexpediente As String, ByVal StrNombreDoc As String, ByVal StrExtensionDoc As String, Optional ByVal vcrearcarpeta As Boolean = True, Optional ByVal bsolocarpetaexpe As Boolean = False) As String
        Dim StrNombre As String = String.Empty
        StrNombre = clsGarmeVia.ConstruirNombreNtn(strIdexpediente, StrNombreDoc, StrExtensionDoc, vcrearcarpeta, bsolocarpetaexpe)
        Return StrNombre
    End Function

#End Region
End Module
