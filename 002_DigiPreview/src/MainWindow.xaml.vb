' Main window of a document preview tool that loads a TIFF or PDF into a GdPicture viewer and
' thumbnail strip, lets the user edit, rotate, reorder and delete pages, and saves the result.
' CargarDocumento is the entry point. It records the original path and may ask for a name. A PDF
' then goes to CargarPdfConvertirtoTIF, which keeps it as a PDF-only document in the shared PDF
' object. A TIFF is copied to the unprocessed folder and opened as a multipage image whose handle
' lives in CurrentImage. Editing and saving methods branch on CargadoSoloPDFSinTIF to act on that
' PDF object or on the image, then refresh the viewer, thumbnails and the side list of Editado,
' Original and Salida entries. A five-slot array of cloned images, filled by SaveGraphicState and
' emptied by InitializeGraphicState on every page change or unload, backs undo and redo.
Imports GdPicture9
Imports Lorvivex.LicenseManagementSystem.NtnAgent.Interfaces
Imports System.IO

Partial Public Class MainWindow

    Inherits Window

    ''' <summary>
    ''' Number of undo snapshots kept; arImagesUndo has exactly this many slots and SaveGraphicState
    ''' clamps nUndoIDX to UNDO_LEVEL - 1 when the history overflows.
    ''' </summary>
    Private Const UNDO_LEVEL As Integer = 5
    ''' <summary>
    ''' Handles of cloned GdPicture images used as undo snapshots; a 0 marks an empty slot, which
    ''' RehacerUltimoCambio tests to know whether a further redo step exists.
    ''' </summary>
    Private arImagesUndo As Int32() = New Int32(UNDO_LEVEL - 1) {}
    ''' <summary>
    ''' Slot holding the snapshot that matches the image on screen; -1 means no snapshot has been
    ''' taken yet, which lets InitializeGraphicState skip releasing and SaveGraphicState take the
    ''' base snapshot.
    ''' </summary>
    Private nUndoIDX As Int32 = -1


#Region "ATRIBUTOS GLOBALES"
    ''' <summary>
    ''' Set to True when pages are deleted, and back to False by GuardarCambios and
    ''' DeshacerTodosCambios.
    ''' </summary>
    Public Property SeHanAgregadoPaginas As Boolean
    Private _SeHaProcesado As Boolean
    ''' <summary>
    ''' Read when the window closes: while it is False and an image is loaded, the user must confirm
    ''' leaving without processing.
    ''' </summary>
    Public Property SeHaProcesado As Boolean
        Get
            If IsNothing(_SeHaProcesado) = True Then
                _SeHaProcesado = False
            End If
            Return _SeHaProcesado
        End Get
        Set(ByVal value As Boolean)
            _SeHaProcesado = value
        End Set
    End Property

    ''' <summary>
    ''' GdPicture handle of the loaded multipage TIFF image; 0 means no image is loaded, and most
    ''' editing methods return early on 0.
    ''' </summary>
    Private _CurrentImage As Int32 = 0
    ''' <summary>
    ''' Second image handle released by the CurrentImage setter whenever CurrentImage is set to 0.
    ''' </summary>
    Private _CurrentImageClone As Int32 = 0
    Private _ArchivoCargado As String
    Dim _NumTotalPaginasImagen As Integer = 0
    ''' <summary>
    ''' Format detected on load; it decides whether TIFF page deletions and moves are mirrored into
    ''' the PDF object, whether GuardarCambios writes the pages back into the PDF, and which file
    ''' DeshacerTodosCambios reloads.
    ''' </summary>
    Private _TipoArchOriginal As EnumFormatosImagen = EnumFormatosImagen.Indefinido
    Private _ColorImagenOriginal As EnumColorImagen
    Private _SonTodasPaginasBN As Boolean
    ''' <summary>
    ''' True when the user opened a signed PDF only to re-sign it; GuardarCambios and both rotate
    ''' buttons then do nothing.
    ''' </summary>
    Private _PDFOriginalEstaFirmado As Boolean = False
    ''' <summary>
    ''' True when the document lives only in the PDF object with no TIFF image behind it;
    ''' CargarDocumento resets it to False and CargarPdfConvertirtoTIF sets it to True.
    ''' </summary>
    Private _CargadoSoloPDFSinTIF As Boolean = False
    ''' <summary>
    ''' True after the signatures were stripped on load; GuardarCambios then uses SaveToFileInc
    ''' instead of SaveToFile.
    ''' </summary>
    Private _PDFFirmasElimandas As Boolean = False
    Private _isButtonClick As Object = False
    Private _lastPage As Integer


#End Region

#Region "Properities"


    Public Property CurrentImage() As Int32
        Get
            Return _CurrentImage
        End Get
        Set(Value As Int32)


            ' A value of 0 means the document is being unloaded, so the second image is released,
            ' the side list is emptied and the undo history is freed before the new value is
            ' stored.
            If Value = 0 Then
                ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(_CurrentImageClone)
                _CurrentImageClone = 0
                ControlListaObjetosInformativos._data.Items.Clear()
                InitializeGraphicState()
            Else

            End If
            _CurrentImage = Value

        End Set
    End Property

    Public Property CurrentImageClone() As Int32
        Get
            Return _CurrentImageClone

        End Get
        Set(Value As Int32)
            _CurrentImageClone = Value

        End Set
    End Property

    Public Property ArchivoCargado As String
        Get
            Return _ArchivoCargado
        End Get
        Set(Value As String)
            _ArchivoCargado = Value
        End Set
    End Property

    Property NumTotalPaginasImagen() As Integer
        Get
            Return _NumTotalPaginasImagen
        End Get
        Set(ByVal value As Integer)
            _NumTotalPaginasImagen = value
            ' Assigning the count also writes it into the TotalPage box, so callers update the
            ' header just by setting this property.
            TotalPage.Text = _NumTotalPaginasImagen.ToString
        End Set
    End Property

    Friend Property TipoArchivoOriginal() As EnumFormatosImagen
        Get
            Return _TipoArchOriginal
        End Get
        Set(ByVal value As EnumFormatosImagen)
            _TipoArchOriginal = value
        End Set
    End Property

    Public Property ColorImagenOriginal() As EnumColorImagen
        Get
            Return _ColorImagenOriginal
        End Get
        Set(ByVal value As EnumColorImagen)
            _ColorImagenOriginal = value
        End Set
    End Property

    Public Property SonTodasPaginasBN() As Boolean
        Get
            Return _SonTodasPaginasBN
        End Get
        Set(ByVal value As Boolean)
            _SonTodasPaginasBN = value
        End Set
    End Property

    Public Property PDFOriginalEstaFirmado() As Boolean
        Get
            Return _PDFOriginalEstaFirmado
        End Get
        Set(ByVal value As Boolean)
            _PDFOriginalEstaFirmado = value
        End Set
    End Property

    Public Property CargadoSoloPDFSinTIF() As Boolean
        Get
            Return _CargadoSoloPDFSinTIF
        End Get
        Set(ByVal value As Boolean)
            _CargadoSoloPDFSinTIF = value
        End Set
    End Property


    Public Property PDFFirmasElimandas() As Boolean
        Get
            Return _PDFFirmasElimandas
        End Get
        Set(ByVal value As Boolean)
            _PDFFirmasElimandas = value
        End Set
    End Property


#End Region
    Public Sub New()
        Try

            InitializeComponent()

            Dim version As String
            version = "GarmeVia"
            ' The validator fills EstadoLicencia; if that says to quit or that the app may not
            ' run, the user is told and the application is shut down.
            CargaGeneralLic.validaversion(version)
            If EstadoLicencia.DeboSalir = True Or EstadoLicencia.MePuedoEjecutar = False Then
                MessageBox.Show("La aplicación se va a cerrar. Hay un problema con la licencia. Póngase en contacto con Lorvivex",
                "Validación Licencia", MessageBoxButton.OK, MessageBoxImage.Information)
                Application.Current.Shutdown()
            End If




            ' Both child panels receive a reference to this window through their Main property.
            PanelEditarImagen.Main = Me
            BotonesGenerales.Main = Me

            ' Restores the window state that MainWindow_SizeChanged records, where a minimized
            ' window is stored as Normal.
            WindowState = VentanaSettings.Default.EstadoVentana

            ' Unlocks the GdPicture objects before the viewer is translated and any imaging call
            ' is made.
            ntnGdPicture.DesbloquearGdPicture()

            ' Action buttons start disabled; CargarDocumento enables them only once an image has
            ' been displayed.
            DeshabilitarbotonesAcciones()

            ' The translator is applied to the viewer control before any document is shown.
            Dim traductor As New ntnGdViewerTranslator
            traductor.Translate(VisorGDPicture)

            ' Checks the layout radio button that matches the view saved in VistaVentana.
            CheckViewButton()

            ' Restores the saved thumbnail size; ThumbnailsSlider_ValueChanged_1 stores it back as
            ' the user changes it.
            ThumbnailsSlider.Value = VentanaSettings.Default.ZoomThumbnails
            collapsedAllPanels()
            ' Reapplies whichever fit mode, height or width, was saved as active.
            ReadAndSetFitConfiguration()

            VisorThumbnails.AllowMoveItems = CBool("True")
            ' When the settings say no name is requested, the rename button is hidden for the
            ' whole session.
            If CBool(PrincipalSettings.Default.NoSolicitarNombre) Then
                BotonesGenerales.RenombrarDocumento.Visibility = Windows.Visibility.Collapsed
            End If

            ' With the no-indexing setting on, the process button reads "Guardar Como";
            ' OpenSettings_Click reapplies this after the settings dialog closes.
            If CBool(PrincipalSettings.Default.NoIndexarGarmeVia) Then

                BotonesGenerales.Label_Procesar.Content = "Guardar Como"

            End If
        Catch ex As Exception
            ' Each handler in this window logs the short message first and then the full exception
            ' with its stack.
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)


        End Try
    End Sub


    ''' <summary>
    ''' Starts with the image editing panel hidden while the general buttons toggle is shown
    ''' highlighted.
    ''' </summary>
    Private Sub collapsedAllPanels()
        PanelEditarImagenBorder.Visibility = Windows.Visibility.Collapsed
        botonesGeneraleBtn.Background = Brushes.LightBlue

    End Sub

    Public Sub AbrirConfiguracionClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Hides the viewer panel while the configuration is open; EsconderOpciones shows it
            ' again.
            PanelGdPictue.Visibility = Windows.Visibility.Hidden
        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub

    Public Sub SalirClick(ByVal sender As Object, ByVal e As EventArgs)
        Application.Current.Shutdown()
    End Sub

#Region "CABECERA"
    Public Sub EsconderOpciones()
        PanelGdPictue.Visibility = Windows.Visibility.Visible
    End Sub

    Private Sub PanelOpciones_IsVisibleChanged(sender As Object, e As DependencyPropertyChangedEventArgs)

    End Sub

#End Region




    ''' <summary>
    ''' Loads the original PDF into the shared PDF object and shows it directly in the viewer, with
    ''' no TIFF image. It reads from RutaDocumentolOriginal, which CargarDocumento has just set to
    ''' strRutaPdf; strRutaPdf itself only appears in the error messages. Each of its paths returns
    ''' False, including the catch, so CargarDocumento always follows the PDF-only branch
    ''' afterwards.
    ''' </summary>
    Public Function CargarPdfConvertirtoTIF(ByVal strRutaPdf As String, ByRef strRutaTif As String) As Boolean
        Dim returnValue = True
        Dim tif As GdPicture9.GdPictureStatus
        Try
            PDFFirmasElimandas = False
            tif = (ntnGdPicture.oGdPicturepdf.LoadFromFile(SolicitarNombreHelper.RutaDocumentolOriginal, True))
            ' On failure the image cache, viewer and thumbnails are emptied so nothing from an
            ' earlier document stays on screen.
            If tif <> GdPictureStatus.OK Then
                ntnGdPicture.oGdPictureImaging.ClearGdPicture()
                VisorGDPicture.Clear()
                VisorThumbnails.ClearAllItems()
                VisorGDPicture.CloseDocument(True)
                MessageBox.Show("No se puede abrir el fichero de entrada: " + strRutaPdf, "ERROR de formato de archivo", MessageBoxButton.OK, MessageBoxImage.Information)
                Return False
            Else

                ' These compressions apply to images later written into this PDF object: CCITT4
                ' for bitonal pages, JPEG for colour pages.
                ntnGdPicture.oGdPicturepdf.SetCompressionForBitonalImage(PdfCompression.PdfCompressionCCITT4)
                ntnGdPicture.oGdPicturepdf.SetCompressionForColorImage(PdfCompression.PdfCompressionJPEG)
                ' PageHasText checks the current page, which is the first one right after loading;
                ' text there classes the file as an OCR'd PDF, otherwise as an image-only PDF.
                If Not ntnGdPicture.oGdPicturepdf.PageHasText Then
                    TipoArchivoOriginal = EnumFormatosImagen.PDF
                    ' Either the library reporting a PDF/A conformance level above 0 or the
                    ' helper's own test is enough to mark the file as PDF/A.
                    If ntnGdPicture.oGdPicturepdf.GetPDFAConformance > 0 OrElse ntnGarmeViaV3.EsunPDFA(SolicitarNombreHelper.RutaDocumentolOriginal) Then
                        TipoArchivoOriginal = EnumFormatosImagen.PDF_A
                    End If
                Else
                    TipoArchivoOriginal = EnumFormatosImagen.PDF_OCR
                    If ntnGdPicture.oGdPicturepdf.GetPDFAConformance > 0 OrElse ntnGarmeViaV3.EsunPDFA(SolicitarNombreHelper.RutaDocumentolOriginal) Then
                        TipoArchivoOriginal = EnumFormatosImagen.PDF_A_OCR
                    End If
                End If

                ' Wait cursor only while the viewer renders the PDF; it is reset again after the
                ' catch as well.
                Me.Cursor = Input.Cursors.Wait
                tif = VisorGDPicture.DisplayFromGdPicturePDF(ntnGdPicture.oGdPicturepdf)
                Me.Cursor = Input.Cursors.Arrow

                If tif = GdPictureStatus.OK Then
                    ' Page count comes from the viewer, which also updates the TotalPage box
                    ' through the property setter.
                    NumTotalPaginasImagen = VisorGDPicture.PageCount
                Else
                    ntnGdPicture.oGdPictureImaging.ClearGdPicture()
                    VisorGDPicture.Clear()
                    VisorThumbnails.ClearAllItems()
                    VisorGDPicture.CloseDocument(True)
                    MessageBox.Show("No se puede abrir el fichero de entrada: " + strRutaPdf, "ERROR de formato de archivo", MessageBoxButton.OK, MessageBoxImage.Information)
                    Return False
                End If

                ' A signed PDF gives a choice. Yes, the default, leaves it for re-signing only. No
                ' strips the signatures so the document can be edited.
                If ntnGdPicture.oGdPicturepdf.GetSignatureCount > 0 Then
                    If MessageBox.Show("El documento está firmado. Si lo modifica eliminará las firmas exitentes. ¿Desea abrirlo solo para firmar?" & vbCrLf &
                                       "Pulse SI, solo para volver a firmar el documento" & vbCrLf & "Pulse No, para editarlo, en este caso elimnará las firma.",
                                       "Documento Firmado", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.Yes) = MessageBoxResult.Yes Then
                        ' Signing mode: the document is shown and thumbnails loaded, but most
                        ' action groups are disabled and the method returns before the editing
                        ' buttons are enabled.
                        VisorGDPicture.DisplayFirstPage()
                        VisorGDPicture.Refresh()
                        CargarThumbnails()
                        PDFOriginalEstaFirmado = True

                        CargadoSoloPDFSinTIF = True
                        DeshabilitarbotonesAccionesExceptoFirma()
                        Return False

                    Else
                        For i As Integer = 0 To ntnGdPicture.oGdPicturepdf.GetSignatureCount - 1
                            ntnGdPicture.oGdPicturepdf.RemoveSignature(i)
                        Next

                        ' Recorded so that GuardarCambios saves incrementally instead of rewriting
                        ' the file.
                        PDFFirmasElimandas = True


                    End If

                End If

                VisorGDPicture.DisplayFirstPage()
                VisorGDPicture.Refresh()
                ' Unsigned or stripped PDFs stay as PDF-only documents, with editing enabled but
                ' the image-change panels hidden.
                CargadoSoloPDFSinTIF = True

                CargarThumbnails()


                DeshabilitarbotonesAccionesExceptoPDFSoloTexto()
                Return False
            End If

        Catch ex As Exception
            returnValue = False
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
        ' Reached only after an exception, since every other path returns earlier.
        Me.Cursor = Input.Cursors.Arrow

        Return returnValue
    End Function

    Private Sub MainWindow_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

            ' Confirmation is asked only when an image is loaded and it has not been processed;
            ' answering No cancels the close and keeps the document open.
            If SeHaProcesado = False AndAlso CurrentImage() > 0 Then
                If System.Windows.MessageBox.Show("Va a cerrar la aplicación. Si continúa no se procesará este documento. ¿Está seguro de salir sin procesar el documento?", "Advertencia", MessageBoxButton.YesNo, MessageBoxImage.Question) = Windows.MessageBoxResult.No Then
                    e.Cancel = True
                    Return
                End If
            End If

            ' Splitter width is stored here and PrincipalSettings saved; VentanaSettings is saved
            ' later in Window_Closed.
            VentanaSettings.Default.splitterWidthSize = New GridLength(colunnaSplitter.ActualWidth)
            PrincipalSettings.Default.Save()

            ' The image and the PDF object are released only when an image handle exists.
            If CurrentImage() > 0 Then
                DescargarViewer()
                ntnGdPicture.oGdPicturepdf.CloseDocument()
                ntnGdPicture.oGdPicturepdf.Dispose()
            End If
        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)

        End Try
    End Sub

    Private Sub Slider_ValueChanged(sender As Object, e As RoutedPropertyChangedEventArgs(Of Double))
        If IsNothing(VisorGDPicture) Then Exit Sub
        ' Zoom from the slider is pushed straight into the viewer.
        Dim Zoom As Double = CType(sender, Slider).Value
        VisorGDPicture.Zoom = Zoom
        ' The fit handlers store the zoom they produced in the buttons' Tag, so landing exactly on
        ' that value records the matching fit mode. Example: fit-to-height gave 0.85, so Tag is
        ' "0.85", and a slider value of 0.85 sets FitToHeightIsChecked and clears the width flag.
        ' An unset Tag converts to 0.
        If Zoom = Convert.ToDouble(FitToHeight.Tag) Then
            PrincipalSettings.Default.FitToHeightIsChecked = True
            PrincipalSettings.Default.FitToWidthIsChecked = False
        End If
        If Zoom = Convert.ToDouble(FitToWidth.Tag) Then
            PrincipalSettings.Default.FitToWidthIsChecked = True
            PrincipalSettings.Default.FitToHeightIsChecked = False
        End If
        PrincipalSettings.Default.Save()
        ' Stored without saving; VentanaSettings is written to disk in Window_Closed.
        VentanaSettings.Default.Zoom = Zoom
    End Sub
    Private Sub ZoomSlider_TargetUpdated(sender As Object, e As DataTransferEventArgs)
        'Cambiamos el color de fondo del visor a nuestro gusto
        Dim TargetColor As System.Drawing.Color = System.Drawing.Color.FromArgb(ColorsSetting.Default.BackGroundColorPie.A, ColorsSetting.Default.BackGroundColorPie.R, ColorsSetting.Default.BackGroundColorPie.G, ColorsSetting.Default.BackGroundColorPie.B)
        VisorGDPicture.BackColor = TargetColor


    End Sub

#Region "BarraNavegacionPaginas"

    Private Sub ActualizarNumPag()
        ' Resets the page box to 1, which through PageCounter_TextChanged shows the first page.
        PageCounter.Text = 1
    End Sub

    Private Sub PageCounter_TextChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.TextChangedEventArgs)
        If PageCounter Is Nothing Then Exit Sub

        Dim pagina As Integer = 0

        ' Only whole numbers from 1 to PageCount navigate; anything else, including empty text, 0
        ' or a page past the end, jumps to page 1. Example: with 4 pages, "3" shows page 3 and "7"
        ' shows page 1.
        If Integer.TryParse(PageCounter.Text.Trim(), pagina) = True AndAlso pagina > 0 AndAlso pagina <= VisorGDPicture.PageCount Then
            ' Skipping the redisplay when already on that page, together with the check in
            ' VisorGDPicture_PageChanged, stops the box and the viewer from re-triggering each
            ' other.
            If pagina <> VisorGDPicture.CurrentPage Then VisorGDPicture.DisplayPage(pagina)
        Else
            VisorGDPicture.DisplayPage(1)
        End If
        e.Handled = True
    End Sub


    Private Sub IrAPrimeraPagina_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        VisorGDPicture.DisplayFirstPage()
        e.Handled = True
    End Sub

    Private Sub IrAPaginaAnterior_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        VisorGDPicture.DisplayPreviousPage()
        e.Handled = True
    End Sub

    Private Sub IrAPaginaSiguiente_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)

        VisorGDPicture.DisplayNextPage()
        e.Handled = True
    End Sub

    Private Sub IrUltimaPagina_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        VisorGDPicture.DisplayLastPage()
        e.Handled = True

    End Sub

#End Region

    ''' <summary>
    ''' Picks fit-to-width for landscape pages and fit-to-height otherwise. With no image loaded the
    ''' sizes come from the current page of the PDF object. Example: 2480 by 3508 gives
    ''' fit-to-height, and a square page also gives fit-to-height.
    ''' </summary>
    Private Sub establecerZoom()
        Dim anchoImagen As Integer = 0
        Dim altoImagen As Integer = 0
        If CurrentImage = 0 Then
            anchoImagen = CInt(ntnGdPicture.oGdPicturepdf.GetPageWidth)
            altoImagen = CInt(ntnGdPicture.oGdPicturepdf.GetPageHeight)
        Else

            anchoImagen = ntnGdPicture.oGdPictureImaging.GetWidth(CurrentImage)
            altoImagen = ntnGdPicture.oGdPictureImaging.GetHeight(CurrentImage)
        End If
        If anchoImagen > altoImagen Then
            VisorGDPicture.SetZoomWidthViewer()
        Else
            VisorGDPicture.SetZoomHeightViewer()
        End If
    End Sub

    Private Sub VisorGDPicture_AfterZoomChange() Handles VisorGDPicture.AfterZoomChange
        Dim Zoom As Double = VisorGDPicture.Zoom

        ' Keeps the slider in step with zoom changes made in the viewer itself, such as area
        ' zooming.
        ZoomSlider.Value = VisorGDPicture.Zoom
    End Sub


    Private Sub VisorGDPicture_PageChanged() Handles VisorGDPicture.PageChanged
        Try
            ' Undo snapshots belong to one page, so the whole history is released on every page
            ' change.
            InitializeGraphicState()
            ' The box is written only when it differs, to avoid a needless redisplay through
            ' PageCounter_TextChanged.
            If PageCounter.Text <> VisorGDPicture.CurrentPage.ToString Then
                PageCounter.Text = VisorGDPicture.CurrentPage.ToString
            End If
        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)

        End Try
    End Sub

    Private Sub FitToHeight_Checked(sender As Object, e As RoutedEventArgs)
        VisorGDPicture.SetZoomHeightViewer()
        ' The zoom that fit-to-height produced is kept in Tag for the comparison in
        ' Slider_ValueChanged; the two fit flags are kept mutually exclusive and saved at once.
        FitToHeight.Tag = VisorGDPicture.Zoom.ToString
        If PrincipalSettings.Default.FitToWidthIsChecked Then PrincipalSettings.Default.FitToWidthIsChecked = False
        PrincipalSettings.Default.FitToHeightIsChecked = True
        PrincipalSettings.Default.Save()
        e.Handled = True
    End Sub

    Private Sub FitToWidth_Checked(sender As Object, e As RoutedEventArgs)
        VisorGDPicture.SetZoomWidthViewer()
        ' Same as FitToHeight_Checked with the roles swapped.
        FitToWidth.Tag = VisorGDPicture.Zoom.ToString
        If PrincipalSettings.Default.FitToHeightIsChecked Then PrincipalSettings.Default.FitToHeightIsChecked = False
        PrincipalSettings.Default.FitToWidthIsChecked = True
        PrincipalSettings.Default.Save()
        e.Handled = True
    End Sub

    Sub ReadAndSetFitConfiguration()
        ' If both flags are somehow set, fit-to-height wins.
        If PrincipalSettings.Default.FitToHeightIsChecked Then
            FitToHeight.IsChecked = True
        ElseIf PrincipalSettings.Default.FitToWidthIsChecked Then
            FitToWidth.IsChecked = True
        End If
    End Sub

#Region "SelectedViewByIconPdfGarmeVia"


    Private Sub SwichtIconView_Checked(sender As Object, e As RoutedEventArgs)


        Dim rdbIcon As RadioButton = TryCast(sender, RadioButton)
        Dim iconName As String = rdbIcon.Name

        ' Only the combined pages-and-thumbnails view shows the splitter; an unknown button name
        ' changes nothing.
        Select Case iconName
            Case "SwichtPages"
                Splitter.Visibility = Windows.Visibility.Collapsed
                ChangeView("Pages")
            Case "SwichtThumbnail"
                Splitter.Visibility = Windows.Visibility.Collapsed
                ChangeView("Thumbnail")
            Case "SwichtPagesThumbnail"
                Splitter.Visibility = Windows.Visibility.Visible
                ChangeView("PagesThumbnail")
            Case Else
                Return
        End Select

    End Sub
    ''' <summary>
    ''' Rearranges the grid for the chosen layout. Pages lets the viewer span three columns from
    ''' column 0. Thumbnail lets the thumbnail panel span three. PagesThumbnail puts the thumbnails
    ''' in one column and the viewer in column 2. The choice is stored in VistaVentana so
    ''' CheckViewButton restores it on the next start.
    ''' </summary>
    Private Sub ChangeView(str As String)

        Select Case str
            Case "Pages"
                PanelThumbnal.Visibility = Windows.Visibility.Collapsed
                WindowsFormsHostVisor.Visibility = Windows.Visibility.Visible
                Grid.SetColumn(WindowsFormsHostVisor, 0)
                ' The thumbnail panel's span is reset so it does not keep a three-column span from
                ' the Thumbnail layout.
                Grid.SetColumnSpan(PanelThumbnal, 1)
                Grid.SetColumnSpan(WindowsFormsHostVisor, 3)
                VentanaSettings.Default.VistaVentana = "Pages"
            Case "Thumbnail"
                Grid.SetColumnSpan(WindowsFormsHostVisor, 1)
                WindowsFormsHostVisor.Visibility = Windows.Visibility.Collapsed
                Grid.SetColumnSpan(PanelThumbnal, 3)
                PanelThumbnal.Visibility = Windows.Visibility.Visible
                VentanaSettings.Default.VistaVentana = "Thumbnail"
            Case "PagesThumbnail"
                Grid.SetColumnSpan(PanelThumbnal, 1)
                Grid.SetColumnSpan(WindowsFormsHostVisor, 1)
                PanelThumbnal.Visibility = Windows.Visibility.Visible
                Grid.SetColumn(WindowsFormsHostVisor, 2)
                WindowsFormsHostVisor.Visibility = Windows.Visibility.Visible
                VentanaSettings.Default.VistaVentana = "PagesThumbnail"
        End Select
    End Sub

    Private Sub CheckViewButton()

        If VentanaSettings.Default.VistaVentana = "Pages" Then
            SwichtPages.IsChecked = True
        ElseIf VentanaSettings.Default.VistaVentana = "Thumbnail" Then
            SwichtThumbnail.IsChecked = True
        ElseIf VentanaSettings.Default.VistaVentana = "PagesThumbnail" Then
            SwichtPagesThumbnail.IsChecked = True
        End If
    End Sub

#End Region

#Region "Thumbnails"

    Private Sub ThumbnailsSlider_TargetUpdated(sender As Object, e As DataTransferEventArgs)
    End Sub

    Public Sub CargarThumbnails()
        ' Thumbnails are rebuilt from the viewer's current pages, then relabelled with 1-based
        ' numbers: item 0 becomes "Página 1".
        VisorThumbnails.LoadFromGdViewer(VisorGDPicture)
        Dim count As Integer = VisorThumbnails.ItemCount
        For i As Integer = 0 To count - 1 Step 1
            VisorThumbnails.SetItemText(i, "Página " & Convert.ToString(i + 1))
        Next
    End Sub

    Public Sub DescargarViewer()
        ' The image is released before CurrentImage is set to 0, because the setter then drops the
        ' handle and clears the clone, side list and undo history.
        oGdPictureImaging.ReleaseGdPictureImage(CurrentImage)
        CurrentImage = 0
        oGdPictureImaging.ClearGdPicture()
        VisorGDPicture.Clear()
        VisorThumbnails.ClearAllItems()
        VisorGDPicture.CloseDocument(True)

    End Sub


#End Region

    Private Sub ExpConfigurador_Expanded(sender As Object, e As RoutedEventArgs)
        Try
            Dim xpnd As Expander = sender
            ' The expanded configurator covers four grid columns while the viewer panel is hidden;
            ' collapsing restores one column and shows the viewer again.
            Grid.SetColumnSpan(xpnd, 4)
            PanelGdPictue.Visibility = Windows.Visibility.Hidden
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub

    Private Sub ExpConfigurador_Collapsed(sender As Object, e As RoutedEventArgs)
        Dim xpnd As Expander = sender
        Grid.SetColumnSpan(xpnd, 1)
        EsconderOpciones()
    End Sub

#Region "OperacionesListadeObjetosInformativos"
    Public Sub RecargarObjetoInformativoSalida()
        Try
            ' The Salida entry is only listed once the unprocessed output PDF exists on disk.
            If System.IO.File.Exists(SolicitarNombreHelper.RutaPdfSalidaSinProcesar) Then
                ' A count below 3 (below 2 for a PDF-only document, which has no Editado) keeps
                ' Salida from being added twice after Editado and Original.
                If (ControlListaObjetosInformativos._data.Items.Count < 3 AndAlso Not CargadoSoloPDFSinTIF) OrElse (ControlListaObjetosInformativos._data.Items.Count < 2 AndAlso CargadoSoloPDFSinTIF) Then
                    ' Each entry is built with the current image handle as well as the file.
                    ControlListaObjetosInformativos._data.Items.Add(New ObjetosInformativosSalida(New FileInfo(SolicitarNombreHelper.RutaPdfSalidaSinProcesar), "Salida", CurrentImage))
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

    End Sub
    Public Sub RecargarObjetoInformativoOriginal()

        'Cargamos el documento original en la res 0
        Try
            ' Original is only added while the list holds fewer than two entries, so it sits after
            ' Editado and is not duplicated.
            If System.IO.File.Exists(SolicitarNombreHelper.RutaDocumentolOriginal) Then
                If ControlListaObjetosInformativos._data.Items.Count < 2 Then
                    ControlListaObjetosInformativos._data.Items.Add(New ObjetosInformativosOriginal(New FileInfo(SolicitarNombreHelper.RutaDocumentolOriginal), "Original", CurrentImage))
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

    End Sub
    Public Sub RecargarObjetoInformativoEditado()

        Try

            ' Slot 0 is replaced in place rather than appended; with an empty list nothing
            ' happens.
            If ControlListaObjetosInformativos._data.Items.Count > 0 Then
                ControlListaObjetosInformativos._data.Items.Item(0) = New ObjetosInformativosBase(New FileInfo(ArchivoCargado), "Editado", CurrentImage)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

    End Sub


    ''' <summary>
    ''' Converts the file size in bytes to megabytes by dividing by 1048576 and warns only when it
    ''' is strictly above the configured limit. Example: 20971520 bytes gives exactly 20.0, which
    ''' with a limit of 20 returns False and shows nothing.
    ''' </summary>
    Public Function ArchivoMayorLimiteMegas(RutaArchivo As String)
        Dim fullPath As New FileInfo(RutaArchivo)
        Dim tam As Double = fullPath.Length / 1048576
        If tam > PrincipalSettings.Default.LimiteArchivoMb Then
            MessageBox.Show("El tamaño del archivo procesado es mayor de " & PrincipalSettings.Default.LimiteArchivoMb.ToString & " Megabytes",
                            "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Same size test against a fixed 15 MB, without any message.
    ''' </summary>
    Public Function ArchivoMayor15Megas(RutaArchivo As String)
        Dim fullPath As New FileInfo(RutaArchivo)
        Dim tam As Double = fullPath.Length / 1048576
        If tam > 15 Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

    ''' <summary>
    ''' Opens a document into the window. preguntarnombre asks for a name first; cancelling that
    ''' prompt shuts the application down unless NosalirAunqueCanceleNombre is True, in which case
    ''' the name state is reset and nothing loads. PDFs end as PDF-only documents. Any other
    ''' extension is treated as TIFF, copied into the unprocessed folder and opened as a multipage
    ''' image, normalised to 200 dpi and displayed. A successful load enables the action buttons; a
    ''' display failure unloads everything and disables them.
    ''' </summary>
    Public Sub CargarDocumento(dest As String, Optional preguntarnombre As Boolean = True, Optional NosalirAunqueCanceleNombre As Boolean = False)
        Dim status As GdPictureStatus = 0 ' GdPictureStatus.OK
        Try

            ' A missing file only updates the notification text; the current document stays as it
            ' was.
            If Not System.IO.File.Exists(dest) Then
                NotificacionText.Content = "Documento no encontrado"
                NotificacionText.Refresh()
                NotificacionText.UpdateLayout()
                Return
            End If
            BotonesGdPicture.Visibility = Windows.Visibility.Visible
            ' Stored first because CargarPdfConvertirtoTIF, the list builders and the size check
            ' all read this path.
            SolicitarNombreHelper.RutaDocumentolOriginal = dest
            CargadoSoloPDFSinTIF = False

            If preguntarnombre Then
                Dim ok As Boolean = False
                ok = SolicitarNombreHelper.SolictarNombreGarmeVia(False, False)
                If ok = False AndAlso NosalirAunqueCanceleNombre = False Then
                    Application.Current.Shutdown()
                    Return
                End If
                If (ok = False) Then
                    NotificacionText.Content = ""
                    NotificacionText.Refresh()
                    NotificacionText.UpdateLayout()

                    SolicitarNombreHelper.InicializarVariablesNombres()
                    Return
                End If
            End If
            ' The title shows the chosen document name, or the original file name when no name was
            ' set.
            If String.IsNullOrEmpty(SolicitarNombreHelper.NombreDocumentoCompletoGarmeVia) Then
                Me.Title = "Lorvivex - GarmeVia Preview - " & System.IO.Path.GetFileName(SolicitarNombreHelper.RutaDocumentolOriginal)
            Else
                Me.Title = "Lorvivex - GarmeVia Preview - " & SolicitarNombreHelper.NombreDocumentoCompletoGarmeVia
            End If

            Dim fullPath As New System.IO.FileInfo(dest)

            ' The extension is compared in lower case, so ".PDF" also counts as a PDF.
            If fullPath.Extension.ToLower = ".pdf" Then
                TipoArchivoOriginal = EnumFormatosImagen.PDF
                ' Target name is the lower-cased file name with ".pdf" turned into ".tif", placed
                ' in the unprocessed folder. Example: "Acta.PDF" becomes "acta.tif".
                Dim dest2 As String = Path.Combine(ntnGarmeViaV3.RutaSinProcesarGarmeVia, (Replace(fullPath.Name.ToLower, ".pdf", ".tif")))
                Dim Valorreturn = CargarPdfConvertirtoTIF(dest, dest2)
                ' CargarPdfConvertirtoTIF returns False on each of its paths, so a PDF always ends
                ' here with the side list rebuilt for the PDF-only document.
                If Valorreturn Then
                    dest = dest2
                Else
                    RecargarListaObjetoInformativos()
                    NotificacionText.Content = ""
                    NotificacionText.Refresh()
                    NotificacionText.UpdateLayout()
                    Return
                End If
            Else
                TipoArchivoOriginal = EnumFormatosImagen.TIFF

                ' Unless the original already sits in the unprocessed folder, it is copied there,
                ' overwriting any file of the same name, and the copy becomes the working file.
                If SolicitarNombreHelper.RutaOriginalEnSinProcesar = False Then
                    dest = Path.Combine(ntnGarmeViaV3.RutaSinProcesarGarmeVia, fullPath.Name)
                    My.Computer.FileSystem.CopyFile(SolicitarNombreHelper.RutaDocumentolOriginal, dest, True)
                End If

            End If

            ' ArchivoCargado is the working copy that GuardarCambios rewrites and that the Editado
            ' entry points to.
            ArchivoCargado = dest

            ' Multipage TIFFs are switched to writable mode before the image is created, so its
            ' pages can be changed in place.
            oGdPictureImaging.TiffOpenMultiPageForWrite(True)
            CurrentImage = oGdPictureImaging.TiffCreateMultiPageFromFile(dest, True)

            ' Resolution is normalised before the image is handed to the viewer.
            AjustarMultiTiff200dpi()
            If ShowBitmap() Then

                CargarThumbnails()
                RecargarListaObjetoInformativos()


            Else
                DescargarViewer()
                MessageBox.Show("No se puede abrir el fichero de entrada: " + dest, "ERROR de formato de archivo", MessageBoxButton.OK, MessageBoxImage.Information)
                Me.Cursor = Input.Cursors.Arrow

                DeshabilitarbotonesAcciones()
                Exit Sub

            End If
            ' The size warning is based on the original document, not the working copy.
            If ArchivoMayorLimiteMegas(SolicitarNombreHelper.RutaDocumentolOriginal) Then
                NotificacionText.Content = "El tamaño del archivo procesado es mayor de " & PrincipalSettings.Default.LimiteArchivoMb.ToString & " Megabytes"
            Else
                NotificacionText.Content = ""
            End If
            NotificacionText.UpdateLayout()
            HabilitarbotonesAcciones()
        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            DeshabilitarbotonesAcciones()
        End Try
        Me.Cursor = Input.Cursors.Arrow
    End Sub


    ''' <summary>
    ''' Pushes CurrentImage into the viewer and returns True only when an image exists and the
    ''' viewer accepted it. The bitonal test looks at the image's currently selected page; it can
    ''' clear SonTodasPaginasBN but never sets it.
    ''' </summary>
    Function ShowBitmap() As Boolean
        Dim status As GdPictureStatus = 0

        Dim cargado As Boolean = False
        Try

            If (CurrentImage() <> 0) Then
                status = VisorGDPicture.DisplayFromGdPictureImage(CurrentImage)
                If oGdPictureImaging.IsBitonal(CurrentImage) = False Then
                    SonTodasPaginasBN = False
                End If


                If status = GdPictureStatus.OK Then

                    NumTotalPaginasImagen = VisorGDPicture.PageCount
                    cargado = True

                End If
            End If

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

        Return cargado
    End Function

    Function EliminarPagina() As Boolean

        Dim returnValue As Boolean = False

        Try
            Dim index As Integer

            ' The prompt defaults to Yes; answering No returns False with nothing changed.
            If MessageBox.Show("¿Desea eliminar la página seleccionada?", "Eliminar Página", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.Yes) = MessageBoxResult.No Then Return returnValue

            If CargadoSoloPDFSinTIF Then
                ' A PDF-only document loses the page the PDF object has as current.
                ntnGdPicture.oGdPicturepdf.DeletePage(ntnGdPicture.oGdPicturepdf.GetCurrentPage)
            Else
                If CurrentImage = 0 Then Return returnValue
                index = ntnGdPicture.oGdPictureImaging.TiffGetCurrentPage(CurrentImage)

                ' The TIFF page is deleted, and for PDF originals the same page number is also
                ' removed from the PDF object so both stay aligned.
                ntnGdPicture.oGdPictureImaging.TiffDeletePage(CurrentImage, index)
                If TipoArchivoOriginal <> EnumFormatosImagen.TIFF Then ntnGdPicture.oGdPicturepdf.DeletePage(index)

            End If

            SeHanAgregadoPaginas = True

            'Eliminamos el archivo de salida si esxiste para que haya que salvar los cambios y rehacer el pfd de salida
            If System.IO.File.Exists(SolicitarNombreHelper.RutaPdfSalidaSinProcesar) Then
                System.IO.File.Delete(SolicitarNombreHelper.RutaPdfSalidaSinProcesar)
                ' A PDF-only document rebuilds the whole list, while a TIFF-backed one rebuilds it
                ' from Editado through EliminarObjetoInformativoSalida.
                If CargadoSoloPDFSinTIF Then
                    RecargarListaObjetoInformativos()

                Else
                    EliminarObjetoInformativoSalida()
                End If
            End If


            ' The count, viewer and thumbnails are refreshed after the deletion.
            NumTotalPaginasImagen = VisorGDPicture.PageCount
            VisorGDPicture.Redraw()
            CargarThumbnails()
            returnValue = True
        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

        Return returnValue

    End Function

    Function RecortarImagen() As Boolean

        Dim returnValue As Boolean = False

        Try


            ' Returns False with no image loaded or no selection rectangle drawn.
            If CurrentImage = 0 Then Return returnValue
            Dim left As Integer
            Dim top As Integer
            Dim right As Integer
            Dim bottom As Integer

            If VisorGDPicture.IsRect() Then
                ' The rectangle is read in document coordinates, not screen pixels, so the crop
                ' does not depend on the zoom.
                VisorGDPicture.GetRectCoordinatesOnDocument(left, top, right, bottom)

                oGdPictureImaging.Crop(CurrentImage, left, top, right, bottom)

                ' After cropping, the image is shown again, thumbnails rebuilt and the selection
                ' removed.
                ShowBitmap()

                CargarThumbnails()

                VisorGDPicture.ClearRect()

                returnValue = True
            End If

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

        Return returnValue


    End Function

    Sub DescargarViewe_Guardar()
        Try

            ' Unlike DescargarViewer, this keeps CurrentImage and the image cache, emptying only
            ' the viewer and the thumbnails.
            VisorGDPicture.Clear()
            VisorThumbnails.ClearAllItems()
            VisorGDPicture.CloseDocument(False)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the current state to disk and returns True only when the TIFF path succeeds. In
    ''' signing mode nothing is saved. A PDF-only document is saved back over the original PDF. For
    ''' TIFF-backed documents an OCR'd PDF original first gets the edited pages written back into
    ''' it. Then the viewer's pages go to a temporary TIFF that replaces the working file, which is
    ''' reopened as the new CurrentImage.
    ''' </summary>
    Function GuardarCambios() As Boolean

        NotificacionText.Content = ""
        NotificacionText.Refresh()
        Dim returnValue As Boolean = False
        Try
            If PDFOriginalEstaFirmado Then
                Return returnValue
            End If


            If CargadoSoloPDFSinTIF Then
                progressBar.Visibility = Windows.Visibility.Visible
                Me.Cursor = Input.Cursors.Wait
                NotificacionText.Content = "Guardando PDF Original"
                NotificacionText.Refresh()
                If PDFFirmasElimandas Then
                    ' Signatures were stripped on load, so the PDF is saved incrementally instead
                    ' of being rewritten.
                    ntnGdPicture.oGdPicturepdf.SaveToFileInc(SolicitarNombreHelper.RutaDocumentolOriginal)
                Else
                    ntnGdPicture.oGdPicturepdf.SaveToFile(SolicitarNombreHelper.RutaDocumentolOriginal, False)
                End If

                ' The list is rebuilt after saving a PDF-only document.
                RecargarListaObjetoInformativos()
            Else

                If CurrentImage = 0 Then Return returnValue

                progressBar.Visibility = Windows.Visibility.Visible
                Me.Cursor = Input.Cursors.Wait

                ' Only OCR'd PDF originals get their pages replaced in the original PDF, which is
                ' then saved over.
                If TipoArchivoOriginal = EnumFormatosImagen.PDF_A_OCR OrElse TipoArchivoOriginal = EnumFormatosImagen.PDF_OCR Then
                    NotificacionText.Content = "Guardando PDF"
                    NotificacionText.Refresh()
                    BotonesPrincipalesHelper.SustituirImagenesTifenPdfOriginal(Me, True)
                    ntnGdPicture.oGdPicturepdf.SaveToFile(SolicitarNombreHelper.RutaDocumentolOriginal, False)
                End If

                NotificacionText.Content = "Guardando TEMP"
                NotificacionText.Refresh()
                ' The temporary name is the working path with "temp.tif" appended. Example:
                ' "acta.tif" gives "acta.tiftemp.tif", later renamed back to "acta.tif".
                Dim tif As GdPicture9.GdPictureStatus = VisorGDPicture.SaveDocumentToTIFF(ArchivoCargado & "temp.tif", TiffCompression.TiffCompressionCCITT4)

                ' A status of 0 is GdPictureStatus.OK.
                If tif = 0 Then
                    ' The image is released and the cache cleared before the working file is
                    ' deleted and replaced by the temporary one.
                    oGdPictureImaging.ReleaseGdPictureImage(CurrentImage)
                    oGdPictureImaging.ClearGdPicture()
                    My.Computer.FileSystem.DeleteFile(ArchivoCargado, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    My.Computer.FileSystem.RenameFile(ArchivoCargado & "temp.tif", Path.GetFileName(ArchivoCargado))
                    oGdPictureImaging.TiffOpenMultiPageForWrite(True)
                    ' The reopened image gets 200 dpi set on its current page, and the Editado and
                    ' Original entries are refreshed to point at it.
                    CurrentImage = oGdPictureImaging.TiffCreateMultiPageFromFile(ArchivoCargado)
                    oGdPictureImaging.SetHorizontalResolution(CurrentImage, 200)
                    oGdPictureImaging.SetVerticalResolution(CurrentImage, 200)
                    RecargarObjetoInformativoEditado()
                    RecargarObjetoInformativoOriginal()

                    MessageBox.Show("Cambios Guardados correctamente.", "Lorvivex. DigiPreview. Guardar Protocolo", MessageBoxButton.OK, MessageBoxImage.Information)
                    returnValue = True
                Else
                    MessageBox.Show("No se han podido guardar los cambios.", "Lorvivex. DigiPreview. Error", MessageBoxButton.OK, MessageBoxImage.Information)
                End If

            End If
            ' Cleared on every path that gets past the early returns, whether or not the TIFF was
            ' written.
            SeHanAgregadoPaginas = False

            If ArchivoMayorLimiteMegas(SolicitarNombreHelper.RutaDocumentolOriginal) Then
                NotificacionText.Content = "El tamaño del archivo procesado es mayor de " & PrincipalSettings.Default.LimiteArchivoMb.ToString & " Megabytes"
                NotificacionText.Refresh()
            Else
                NotificacionText.Content = ""
                NotificacionText.Refresh()

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
        ' Progress bar and cursor are reset after any path that reaches the end, including a
        ' caught error.
        progressBar.Visibility = Windows.Visibility.Hidden
        Me.Cursor = Input.Cursors.Arrow
        Return returnValue
    End Function

#Region "TamañoMiniaturasThumbnail"
    Private Sub ThumbnailsSlider_ValueChanged_1(sender As Object, e As RoutedPropertyChangedEventArgs(Of Double))
        Try

            If Not IsNothing(VisorGDPicture) AndAlso Not IsNothing(VisorThumbnails) Then
                ' Thumbnails are square, using the slider value for both sides.
                Dim size As Double = CType(sender, Slider).Value
                'Asignamos el zoom porporcional para los thumbnails
                If size <> VisorThumbnails.ThumbnailSize.Height Then
                    VisorThumbnails.ThumbnailSize = New System.Drawing.Size(size, size)
                    VentanaSettings.Default.ZoomThumbnails = size
                End If
            End If
            e.Handled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub
#End Region

#Region "Cabecera"
    Private Sub TotalPage_TextChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.TextChangedEventArgs)
        ' Any edit to the total box is overwritten with the stored count, so the box cannot show
        ' anything else.
        TotalPage.Text = _NumTotalPaginasImagen
    End Sub
#End Region

    Private Sub ExpEditarImagen_Expanded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        ' Expanding the editing panel lets grid row 3 take the remaining space.
        Principal.RowDefinitions.Item(3).Height = New GridLength(1, GridUnitType.Star)

    End Sub

    Private Sub ExpEditarImagen_Collapsed(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)

    End Sub

    Private Sub RadioButtonsSelectModeChecked(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        Try
            ' The viewer's mouse mode follows the name of the checked radio button; an unknown
            ' name leaves the mode unchanged.
            Select Case sender.Name.ToString
                Case "PunteroNada"
                    VisorGDPicture.MouseMode = ViewerMouseMode.MouseModeDefault
                Case "PunteroArrastre"
                    VisorGDPicture.MouseMode = ViewerMouseMode.MouseModePan
                Case "PunteroSelection"
                    VisorGDPicture.MouseMode = ViewerMouseMode.MouseModeAreaSelection
                Case "AreaZoom"
                    VisorGDPicture.MouseMode = ViewerMouseMode.MouseModeAreaZooming
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Discards all edits by reloading the document without asking for a name again. Returns False
    ''' with nothing loaded, or when the user keeps the default No.
    ''' </summary>
    Function DeshacerTodosCambios() As Boolean
        Dim returnValue As Boolean = False
        Try
            If CurrentImage = 0 AndAlso CargadoSoloPDFSinTIF = False Then Return returnValue


            If MessageBox.Show("¿Está usted seguro de descartar todos los cambios realizados y volver a cargar el documento original?", "Restaurar Original", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No) = MessageBoxResult.Yes Then
                If CargadoSoloPDFSinTIF = False Then
                    DescargarViewer()
                    Me.Cursor = Input.Cursors.Wait
                    ' PDF originals are reloaded from the original PDF after closing the PDF
                    ' object; TIFF originals are reloaded from the working file.
                    If TipoArchivoOriginal <> EnumFormatosImagen.TIFF Then
                        ntnGdPicture.oGdPicturepdf.CloseDocument()
                        CargarDocumento(SolicitarNombreHelper.RutaDocumentolOriginal, False)
                    Else
                        CargarDocumento(ArchivoCargado, False)
                    End If
                Else
                    ' A PDF-only document has no image handle to release, so the viewer and PDF
                    ' object are cleared directly before the original is reloaded.
                    oGdPictureImaging.ClearGdPicture()
                    VisorGDPicture.Clear()
                    VisorThumbnails.ClearAllItems()
                    VisorGDPicture.CloseDocument(True)
                    ntnGdPicture.oGdPicturepdf.CloseDocument()
                    CargarDocumento(SolicitarNombreHelper.RutaDocumentolOriginal, False)
                End If

                SeHanAgregadoPaginas = False
                returnValue = True

            End If
        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
        progressBar.Visibility = Windows.Visibility.Hidden
        Me.Cursor = Input.Cursors.Arrow
        Return returnValue
    End Function

    ''' <summary>
    ''' Steps back one snapshot. The current image is cleared to white and the earlier clone is
    ''' drawn over it at the current size, with nearest-neighbour so pixels are copied without
    ''' blending. Example: from slot 2 the image shows slot 1; reaching slot 0 disables undo, and
    ''' redo is enabled.
    ''' </summary>
    Function DeshacerUltimoCambio() As Boolean
        Dim returnValue As Boolean = False
        Try
            If CurrentImage = 0 Then Return returnValue

            nUndoIDX -= 1
            oGdPictureImaging.ClearImage(CurrentImage, Drawing.Color.White)
            oGdPictureImaging.DrawGdPictureImage(arImagesUndo(nUndoIDX), CurrentImage, 0, 0, oGdPictureImaging.GetWidth(CurrentImage), oGdPictureImaging.GetHeight(CurrentImage), System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)

            If nUndoIDX = 0 Then PanelEditarImagen.BtnDeshacerUltimoCambios.IsEnabled = False

            VisorGDPicture.Redraw()
            PanelEditarImagen.BtnRehacerUltimoCambio.IsEnabled = True

            returnValue = True

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Steps forward one snapshot the same way as undo. Redo is disabled at the last slot, or when
    ''' the next slot holds no clone. Example: with slots 0 to 2 filled, moving from 1 to 2 finds
    ''' slot 3 empty and disables redo.
    ''' </summary>
    Function RehacerUltimoCambio() As Boolean
        Dim returnValue As Boolean = False

        Try
            If CurrentImage = 0 Then Return returnValue

            nUndoIDX += 1
            oGdPictureImaging.ClearImage(CurrentImage, Drawing.Color.White)
            oGdPictureImaging.DrawGdPictureImage(arImagesUndo(nUndoIDX), CurrentImage, 0, 0, oGdPictureImaging.GetWidth(CurrentImage), oGdPictureImaging.GetHeight(CurrentImage), System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)

            If nUndoIDX = UNDO_LEVEL - 1 Then
                PanelEditarImagen.BtnRehacerUltimoCambio.IsEnabled = False
            Else
                If arImagesUndo(nUndoIDX + 1) = 0 Then PanelEditarImagen.BtnRehacerUltimoCambio.IsEnabled = False
            End If

            VisorGDPicture.Redraw()
            PanelEditarImagen.BtnDeshacerUltimoCambios.IsEnabled = True

            returnValue = True

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Called around each edit. With InicioComando True, the first call of a history clones the
    ''' untouched image into slot 0, and later True calls do nothing. With False, called after the
    ''' image changed, the index moves forward and the new state is cloned into that slot. Overflow
    ''' drops the oldest snapshot. Otherwise the redo snapshots beyond the new index are released,
    ''' because a new edit ends that branch.
    ''' </summary>
    Sub SaveGraphicState(Optional ByVal InicioComando As Boolean = True)
        Try

            If CurrentImage = 0 Then Exit Sub

            ' Pulsar botón OK/Ingresar/Retroceso en la pantalla general de edición
            If nUndoIDX = -1 AndAlso InicioComando = True Then
                nUndoIDX = 0
                arImagesUndo(nUndoIDX) = oGdPictureImaging.CreateClonedGdPictureImage(CurrentImage)
                Exit Sub
            End If

            ' ¿No ha habido modificación de la imáen?
            If InicioComando Then Exit Sub

            nUndoIDX += 1
            ' Overflow example: all five slots full at index 4, a new edit gives 5, so slot 0 is
            ' released, slots 1 to 4 shift down to 0 to 3, and the new clone goes into slot 4.
            If nUndoIDX > UNDO_LEVEL - 1 Then
                oGdPictureImaging.ReleaseGdPictureImage(arImagesUndo(0))
                For i As Integer = 0 To UNDO_LEVEL - 2
                    arImagesUndo(i) = arImagesUndo(i + 1)
                    nUndoIDX = UNDO_LEVEL - 1
                Next
            Else
                For i As Integer = nUndoIDX + 1 To UNDO_LEVEL - 1
                    If Not arImagesUndo(i) = 0 Then
                        oGdPictureImaging.ReleaseGdPictureImage(arImagesUndo(i))
                        arImagesUndo(i) = 0
                    End If
                Next
            End If
            arImagesUndo(nUndoIDX) = oGdPictureImaging.CreateClonedGdPictureImage(CurrentImage)

            ' Undo is only offered once there is an earlier snapshot; redo is always cleared after
            ' a new edit.
            If nUndoIDX > 0 Then PanelEditarImagen.BtnDeshacerUltimoCambios.IsEnabled = True
            PanelEditarImagen.BtnRehacerUltimoCambio.IsEnabled = False

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Releases every undo slot, empty ones included, disables both buttons and resets the index to
    ''' -1. The panel check covers calls made before PanelEditarImagen is set.
    ''' </summary>
    Public Sub InitializeGraphicState()
        Try

            If nUndoIDX = -1 Then Exit Sub

            For i As Integer = 0 To UNDO_LEVEL - 1
                oGdPictureImaging.ReleaseGdPictureImage(arImagesUndo(i))
            Next
            If Not (Me.PanelEditarImagen Is Nothing) Then
                PanelEditarImagen.BtnDeshacerUltimoCambios.IsEnabled = False
                PanelEditarImagen.BtnRehacerUltimoCambio.IsEnabled = False
            End If
            ' A fresh array leaves every slot at 0, which the undo and redo code treats as empty.
            arImagesUndo = New Int32(UNDO_LEVEL - 1) {}
            nUndoIDX = -1

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub

    Private Sub MainWindow_SizeChanged(sender As Object, e As SizeChangedEventArgs) Handles MyBase.SizeChanged
        ' A minimized window is stored as Normal, so the next start does not open minimized.
        If WindowState = Windows.WindowState.Minimized Then
            VentanaSettings.Default.EstadoVentana = Windows.WindowState.Normal
        Else
            VentanaSettings.Default.EstadoVentana = Me.WindowState
        End If


    End Sub

    Private Sub Window_Closed(sender As Object, e As EventArgs)
        ' VentanaSettings is saved here, which also writes the zoom, thumbnail size, view and
        ' window state stored earlier.
        VentanaSettings.Default.SplitterSize = colunnaSplitter.Width.Value
        VentanaSettings.Default.Save()
    End Sub

    Private Sub botonesGeneraleBtn_Click(sender As Object, e As RoutedEventArgs)
        ' Toggles the general buttons panel; the button is highlighted while the panel is open and
        ' its background cleared when it closes.
        If BotonesGeneralesBorder.Visibility = Windows.Visibility.Visible Then
            botonesGeneraleBtn.ClearValue(Control.BackgroundProperty)
        Else
            botonesGeneraleBtn.Background = Brushes.LightBlue
        End If

        BotonesGeneralesBorder.Visibility = IIf(BotonesGeneralesBorder.Visibility = Windows.Visibility.Visible, Windows.Visibility.Collapsed, Windows.Visibility.Visible)
    End Sub

    Private Sub checkAllVisibilities()
        If PanelEditarImagen.Visibility = Windows.Visibility.Collapsed And PanelEditarImagen.Visibility = Windows.Visibility.Collapsed Then
            panelScroll.Visibility = Windows.Visibility.Collapsed
        End If
    End Sub
    Private Sub herramientasDeArchivoBtn_Click(sender As Object, e As RoutedEventArgs)
        ' Same toggle and highlight for the image editing panel.
        If PanelEditarImagenBorder.Visibility = Windows.Visibility.Visible Then
            herramientasDeArchivoBtn.ClearValue(Control.BackgroundProperty)
        Else
            herramientasDeArchivoBtn.Background = Brushes.LightBlue
        End If
        PanelEditarImagenBorder.Visibility = IIf(PanelEditarImagenBorder.Visibility = Windows.Visibility.Visible, Windows.Visibility.Collapsed, Windows.Visibility.Visible)
    End Sub

    ''' <summary>
    ''' The dialog may change NoIndexarGarmeVia, so the process button's label is refreshed after it
    ''' closes.
    ''' </summary>
    Private Sub OpenSettings_Click(sender As Object, e As RoutedEventArgs)

        Dim configApp As New ConfigModelWindow
        configApp.Main = Me
        configApp.Owner = Me
        Dim blurSettings As New System.Windows.Media.Effects.BlurEffect
        ' Blurs this window while the modal settings dialog is open; the effect is removed once
        ' ShowDialog returns.
        blurSettings.Radius = 5
        Me.Effect = blurSettings

        configApp.ShowDialog()
        Me.Effect = Nothing
        If CBool(PrincipalSettings.Default.NoIndexarGarmeVia) Then

            BotonesGenerales.Label_Procesar.Content = "Guardar Como"

        Else
            BotonesGenerales.Label_Procesar.Content = "Procesar"

        End If

    End Sub

    Private Sub Rotar90DchBtn_Click(sender As Object, e As RoutedEventArgs)
        ' Signing mode blocks rotation. A PDF-only document rotates the page in the PDF object,
        ' otherwise the image's current page is rotated. No undo snapshot is taken.
        If PDFOriginalEstaFirmado Then Exit Sub
        If CargadoSoloPDFSinTIF Then
            ntnGdPicture.oGdPicturepdf.RotatePage(270)
        Else
            oGdPictureImaging.Rotate(CurrentImage, Drawing.RotateFlipType.Rotate270FlipNone)
        End If
        VisorGDPicture.Redraw()

        CargarThumbnails()


    End Sub

    Private Sub Rotar90IzqBtn_Click(sender As Object, e As RoutedEventArgs)
        ' Same as Rotar90DchBtn_Click with the opposite angle.
        If PDFOriginalEstaFirmado Then Exit Sub
        If CargadoSoloPDFSinTIF Then
            ntnGdPicture.oGdPicturepdf.RotatePage(90)
        Else
            oGdPictureImaging.Rotate(CurrentImage, Drawing.RotateFlipType.Rotate90FlipNone)
        End If
        VisorGDPicture.Redraw()
        CargarThumbnails()
    End Sub

    ''' <summary>
    ''' Disables every action group and the editing panel; used before a document loads and after a
    ''' load fails.
    ''' </summary>
    Sub DeshabilitarbotonesAcciones()
        BotonesGenerales.ExpArchivo.IsEnabled = False
        BotonesGenerales.ExpMejoraImagen.IsEnabled = False
        BotonesGenerales.ExpMejoraImagenAvanzadas.IsEnabled = False
        BotonesGenerales.ExpProcesos.IsEnabled = False
        BotonesGenerales.ExpPaginas.IsEnabled = False
        BotonesGenerales.Aplicar_Todo.IsEnabled = False
        BotonesGenerales.Procesar.IsEnabled = False
        PanelEditarImagen.IsEnabled = False
        BotonesGenerales.Restaurar.IsEnabled = False

    End Sub
    ''' <summary>
    ''' Signing mode: the file and process groups stay usable, OCR and foliation are unchecked and
    ''' locked, editing is disabled and Firmar is set in memory without being saved here.
    ''' </summary>
    Sub DeshabilitarbotonesAccionesExceptoFirma()
        BotonesGenerales.ExpArchivo.IsEnabled = True
        BotonesGenerales.ExpMejoraImagen.IsEnabled = False
        BotonesGenerales.ExpMejoraImagenAvanzadas.IsEnabled = False
        BotonesGenerales.ExpProcesos.IsEnabled = True
        BotonesGenerales.chkOCR.IsChecked = False
        BotonesGenerales.chkFoliar.IsChecked = False
        BotonesGenerales.chkOCR.IsEnabled = False
        BotonesGenerales.chkFoliar.IsEnabled = False
        BotonesGenerales.ExpPaginas.IsEnabled = False
        BotonesGenerales.Aplicar_Todo.IsEnabled = True
        BotonesGenerales.Procesar.IsEnabled = True
        PanelEditarImagen.IsEnabled = False
        BotonesGenerales.Restaurar.IsEnabled = False
        PrincipalSettings.Default.Firmar = True

    End Sub
    ''' <summary>
    ''' PDF-only mode: all groups are enabled, but the editing panel hides its change and edit
    ''' sections.
    ''' </summary>
    Sub DeshabilitarbotonesAccionesExceptoPDFSoloTexto()
        BotonesGenerales.ExpArchivo.IsEnabled = True
        BotonesGenerales.ExpMejoraImagen.IsEnabled = True
        BotonesGenerales.chkConvertirBN.IsEnabled = True
        BotonesGenerales.chkMejorarComprmirirr.IsEnabled = True

        BotonesGenerales.ExpMejoraImagenAvanzadas.IsEnabled = True
        BotonesGenerales.ExpMejoraImagenBasicas.IsEnabled = True
        BotonesGenerales.chkLimpiarCarasEnBlanco.IsEnabled = True

        BotonesGenerales.ExpProcesos.IsEnabled = True
        BotonesGenerales.chkOCR.IsEnabled = True
        BotonesGenerales.chkFoliar.IsEnabled = True

        BotonesGenerales.ExpPaginas.IsEnabled = True
        BotonesGenerales.Aplicar_Todo.IsEnabled = True
        BotonesGenerales.Procesar.IsEnabled = True
        herramientasDeArchivoBtn.IsEnabled = True
        PanelEditarImagen.IsEnabled = True
        BotonesGenerales.Restaurar.IsEnabled = True
        PanelEditarImagen.StackCambios.Visibility = Windows.Visibility.Collapsed
        PanelEditarImagen.LabelCambios.Visibility = Windows.Visibility.Collapsed
        PanelEditarImagen.stackEditar.Visibility = Windows.Visibility.Collapsed
        PanelEditarImagen.labelEditar.Visibility = Windows.Visibility.Collapsed
    End Sub

    ''' <summary>
    ''' Full editing mode for a loaded TIFF image, with every section of the editing panel shown.
    ''' </summary>
    Sub HabilitarbotonesAcciones()
        BotonesGenerales.ExpArchivo.IsEnabled = True
        BotonesGenerales.ExpMejoraImagen.IsEnabled = True
        BotonesGenerales.ExpMejoraImagenAvanzadas.IsEnabled = True
        BotonesGenerales.ExpMejoraImagenBasicas.IsEnabled = True
        BotonesGenerales.ExpProcesos.IsEnabled = True
        BotonesGenerales.ExpPaginas.IsEnabled = True
        BotonesGenerales.Aplicar_Todo.IsEnabled = True
        BotonesGenerales.Procesar.IsEnabled = True
        BotonesGenerales.chkOCR.IsEnabled = True
        BotonesGenerales.chkFoliar.IsEnabled = True
        BotonesGenerales.Aplicar_Procesos.IsEnabled = True
        PanelEditarImagen.IsEnabled = True
        herramientasDeArchivoBtn.IsEnabled = True
        BotonesGenerales.Restaurar.IsEnabled = True
        BotonesGenerales.chkLimpiarCarasEnBlanco.IsEnabled = True
        PanelEditarImagen.StackCambios.Visibility = Windows.Visibility.Visible
        PanelEditarImagen.LabelCambios.Visibility = Windows.Visibility.Visible
        PanelEditarImagen.stackEditar.Visibility = Windows.Visibility.Visible
        PanelEditarImagen.labelEditar.Visibility = Windows.Visibility.Visible
    End Sub

#Region "OrdenPaginas"
    ''' <summary>
    ''' Alternates on each ItemMoved call: one call applies the move to the document, the next only
    ''' relabels the thumbnails.
    ''' </summary>
    Private _firstMove As Boolean = True
    Private _firstExecution As Boolean = True
    Private _userModified As Boolean = VentanaSettings.Default.userModified
    Private Sub VisorThumbnails_ItemMoved(srcIdx As Integer, dstIdx As Integer) Handles VisorThumbnails.ItemMoved
        If _firstMove Then
            _firstMove = False
            If CargadoSoloPDFSinTIF Then
                ' Thumbnail indices are 0-based and document pages 1-based. Example: dragging
                ' thumbnail 0 to 2 moves page 1 to page 3.
                ntnGdPicture.oGdPicturepdf.MovePage(srcIdx + 1, dstIdx + 1)
            Else
                ' For PDF originals the PDF object is reordered as well as the TIFF, so both keep
                ' the same page order.
                If TipoArchivoOriginal <> EnumFormatosImagen.TIFF Then ntnGdPicture.oGdPicturepdf.MovePage(srcIdx + 1, dstIdx + 1)
                ntnGdPicture.oGdPictureImaging.TiffMovePage(CurrentImage, srcIdx + 1, dstIdx + 1)

            End If
        Else
            translateThumnailsName()
            _firstMove = True
        End If

    End Sub

    Private Sub translateThumnailsName()
        Dim count As Integer = VisorThumbnails.ItemCount
        ' Labels are rewritten in the new order so they always count up from "Página 1".
        For i As Integer = 0 To count - 1 Step 1
            VisorThumbnails.SetItemText(i, "Página " & (i + 1).ToString())
        Next
        VisorThumbnails.Refresh()
    End Sub

#End Region
    ''' <summary>
    ''' Selects each page from 1 to the page count and sets 200 dpi horizontally and vertically
    ''' where it differs; this changes the stored resolution only. GetStat returning 0 means the
    ''' page was selected. On the first page that fails, the user is warned and the loop stops. Page
    ''' 1 is selected again at the end so display starts there.
    ''' </summary>
    Private Sub AjustarMultiTiff200dpi()
        Try
            Dim nCount As Int32 = ntnGdPicture.oGdPictureImaging.TiffGetPageCount(CurrentImage)
            For i As Integer = 1 To nCount Step 1
                ntnGdPicture.oGdPictureImaging.TiffSelectPage(CurrentImage, i)
                If ntnGdPicture.oGdPictureImaging.GetStat() = 0 Then
                    If Not ntnGdPicture.oGdPictureImaging.GetHorizontalResolution(CurrentImage) = 200 Then
                        ntnGdPicture.oGdPictureImaging.SetHorizontalResolution(CurrentImage, 200)
                    End If
                    If Not ntnGdPicture.oGdPictureImaging.GetVerticalResolution(CurrentImage) = 200 Then
                        ntnGdPicture.oGdPictureImaging.SetVerticalResolution(CurrentImage, 200)
                    End If
                Else
                    MessageBox.Show("Error de carga del archivo. Formato incompatible. Revise el documento", "Problema al abrir", MessageBoxButton.OK, MessageBoxImage.Information)
                    Exit For
                End If
            Next


            ntnGdPicture.oGdPictureImaging.TiffSelectPage(CurrentImage, 1)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub
    Public Sub EliminarObjetoInformativoSalida()
        Try

            ' Once the output PDF is gone, the list is rebuilt without Salida: Editado when a
            ' working file exists, otherwise Original.
            If Not System.IO.File.Exists(SolicitarNombreHelper.RutaPdfSalidaSinProcesar) Then
                ControlListaObjetosInformativos._data.Items.Clear()
                If Not String.IsNullOrEmpty(ArchivoCargado) Then
                    ControlListaObjetosInformativos._data.Items.Add(New ObjetosInformativosBase(New FileInfo(ArchivoCargado), "Editado", CurrentImage))
                Else
                    RecargarObjetoInformativoOriginal()
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub

    Public Sub RecargarListaObjetoInformativos()
        ' The list is cleared and redrawn before the new entries are added.
        ControlListaObjetosInformativos._data.Items.Clear()
        ControlListaObjetosInformativos.Refresh()
        ControlListaObjetosInformativos.UpdateLayout()
        ' A PDF-only document or one with no working file lists only Original; otherwise Editado
        ' comes first and Original is added after it, since the count is then below two.
        If String.IsNullOrEmpty(ArchivoCargado) OrElse CargadoSoloPDFSinTIF Then
            ControlListaObjetosInformativos._data.Items.Add(New ObjetosInformativosOriginal(New FileInfo(SolicitarNombreHelper.RutaDocumentolOriginal), "Original", CurrentImage))
        Else
            ControlListaObjetosInformativos._data.Items.Add(New ObjetosInformativosBase(New FileInfo(ArchivoCargado), "Editado", CurrentImage))
            RecargarObjetoInformativoOriginal()
        End If
    End Sub

    Private Sub MainWindow_Loaded(sender As Object, e As RoutedEventArgs) Handles MyBase.Loaded
        Try
            ' Command-line handling runs once the window has loaded, so a document opened from the
            ' arguments finds its controls ready.
            Dim manejadorLineaComandos As New ManejadorLineaComando
            manejadorLineaComandos.Ejecutar(Me)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub

    Private Sub VisorThumbnails_DragDrop(sender As Object, e As Forms.DragEventArgs)
        VisorThumbnails.Refresh()
    End Sub

    ''' <summary>
    ''' Walks the selected thumbnails and asks for each one: Yes deletes the page, No skips it,
    ''' Cancel stops the loop. The viewer and thumbnails are refreshed once at the end, only if a
    ''' page was deleted.
    ''' </summary>
    Private Sub eliminarMiniaturaSeleccioanda()
        Dim deleted As Boolean = False
        Dim borradas As Integer = 0
        For i As Integer = 0 To VisorThumbnails.ItemCount - 1 Step 1
            Dim selected As Boolean = VisorThumbnails.GetItemSelectState(i)
            If selected Then
                Dim rest = MessageBox.Show("¿Desea borrar la " & VisorThumbnails.GetItemText(i) & "?", "Eliminar Páginas", MessageBoxButton.YesNoCancel, MessageBoxImage.Question, MessageBoxResult.Yes)
                If rest = MessageBoxResult.Yes Then
                    If CargadoSoloPDFSinTIF Then
                        ' borradas shifts the page number down by the deletions already made.
                        ' Example: thumbnails 1 and 3 selected and both confirmed: page 2 is
                        ' deleted first, then i = 3 deletes page 3, which was page 4 before.
                        ntnGdPicture.oGdPicturepdf.DeletePage(i + 1 - borradas)
                    Else
                        ntnGdPicture.oGdPictureImaging.TiffDeletePage(CurrentImage, i + 1 - borradas)
                        ' TIFF-backed PDF originals lose the same page in the PDF object, keeping
                        ' both aligned.
                        If Not TipoArchivoOriginal = EnumFormatosImagen.TIFF Then ntnGdPicture.oGdPicturepdf.DeletePage(i + 1 - borradas)
                    End If
                    deleted = True
                    borradas += 1
                ElseIf rest = MessageBoxResult.Cancel Then
                    Exit For
                End If
            End If
        Next
        If deleted Then
            NumTotalPaginasImagen = VisorGDPicture.PageCount
            VisorGDPicture.Redraw()
            CargarThumbnails()
            SeHanAgregadoPaginas = True
        End If


    End Sub
    Private Sub VisorThumbnails_MouseUp(sender As Object, e As Forms.MouseEventArgs)
        ' A right click on the thumbnails starts deleting the selected pages.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            eliminarMiniaturaSeleccioanda()
        End If

    End Sub
    Private Sub Window_KeyDown(sender As Object, e As Input.KeyEventArgs)
        ' The Delete key does the same from anywhere in the window.
        If e.Key = Input.Key.Delete Then
            eliminarMiniaturaSeleccioanda()
        End If

    End Sub

    Private Sub ReproducirBtn_Click(sender As Object, e As RoutedEventArgs)
        ntnGdPicture.VisualizarPaginasGdViewer(Me)
        e.Handled = True
    End Sub

    Private Sub Splitter_SizeChanged(sender As Object, e As SizeChangedEventArgs)
        ' On each size change the splitter column is reset to the width saved when the window last
        ' closed.
        Dim split As GridLength = VentanaSettings.Default.splitterWidthSize
        colunnaSplitter.Width = split
    End Sub
End Class
