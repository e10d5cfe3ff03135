' Toolbar handlers for a WPF control that edit the document open in MainWindow, which they reach
' through the Main property, the shared oGdPictureImaging object and the VisorGDPicture viewer.
' When Main.CargadoSoloPDFSinTIF is set, most editing handlers pass their command name to a
' HerramientasGdPicturePDFHelper through EjecutarComandoPDF or EjecutarComandoPDFRender and stop
' there. Otherwise they work on the image handle Main.CurrentImage. Each image edit is wrapped in
' Main.SaveGraphicState before the change and SaveGraphicState(False) after it, and then the
' viewer and usually the thumbnails are refreshed. Selection tools read the viewer's rectangle in
' document coordinates, and the filter tools limit the imaging object's ROI to that rectangle,
' resetting the ROI before and after so it does not carry into later calls.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media
Imports GdPicture9
Imports ObmezaAgent.Interfaces

Partial Public Class UserControlHerramientasGdPicture
    Inherits UserControl

    ''' <summary>
    ''' The owning window, whose state every handler reads and changes. It must be assigned before
    ''' any button is clicked, because no handler checks it for Nothing.
    ''' </summary>
    Public Property Main As MainWindow
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Crops the current page to the rectangle drawn in the viewer. Nothing is cropped when no
    ''' rectangle is drawn; the user gets a message instead.
    ''' </summary>
    Private Sub BtnRecortarPares_Click(sender As Object, e As RoutedEventArgs)
        Dim NewTiff As Integer = False
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
        Try

            ' The PDF-only check comes before the image check, so a document loaded only as PDF is
            ' routed to the render helper even when CurrentImage is 0.
            If Main.CargadoSoloPDFSinTIF Then
                EjecutarComandoPDFRender("Crop")
                Exit Sub
            End If

            ' A handle of 0 means no image is loaded, and the click does nothing without telling
            ' the user.
            If Main.CurrentImage = 0 Then
                Exit Sub
            End If

            If Main.VisorGDPicture.IsRect() Then
                Main.SaveGraphicState()
                ' The four variables are filled by this call and then passed unchanged to Crop.
                Main.VisorGDPicture.GetRectCoordinatesOnDocument(Left, Top, Right, Bottom)
                oGdPictureImaging.Crop(Main.CurrentImage, Left, Top, Right, Bottom)
                Main.ShowBitmap()
                ' The thumbnails are reloaded after ShowBitmap so the strip shows the cropped page
                ' as well.
                Main.CargarThumbnails()
                Main.SaveGraphicState(False)
            Else
                MessageBox.Show("No ha seleciconado un rectángulo en la imágen para recortar Márgenes.", "Recortar Márgenes. Seleccione rectángulo en la imágen.", MessageBoxButton.OK, MessageBoxImage.Information)
            End If


        Catch ex As Exception
            ' Failures are logged twice, first the message and then the full text with the stack
            ' trace, and then shown to the user. An edit that was partly applied stays in place,
            ' and the closing SaveGraphicState(False) does not run.
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Applies repeated bitonal erosion only inside the selected rectangle and leaves the rest of
    ''' the page untouched.
    ''' </summary>
    Private Sub BtnBorrarSeleccion_Click(sender As Object, e As RoutedEventArgs)
        Dim NewTiff As Integer = False
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer

        Try
            If Main.CargadoSoloPDFSinTIF Then
                EjecutarComandoPDFRender("BorrarSeleccion")
                Exit Sub
            End If


            If Main.CurrentImage = 0 Then
                Exit Sub
            End If

            If Main.VisorGDPicture.IsRect() Then
                ' Any ROI left by an earlier operation is cleared first, so SetROI below starts
                ' from the whole image.
                oGdPictureImaging.ResetROI()
                Main.SaveGraphicState()

                Main.VisorGDPicture.GetRectCoordinatesOnDocument(Left, Top, Right, Bottom)
                oGdPictureImaging.SetROI(Left, Top, Right, Bottom)
                ' The same erosion runs eight times in a row inside the ROI, and each pass works
                ' on the output of the one before. Changing the number of calls changes how
                ' strongly the selection is affected.
                oGdPictureImaging.FxBitonalErode8(Main.CurrentImage)
                oGdPictureImaging.FxBitonalErode8(Main.CurrentImage)
                oGdPictureImaging.FxBitonalErode8(Main.CurrentImage)
                oGdPictureImaging.FxBitonalErode8(Main.CurrentImage)
                oGdPictureImaging.FxBitonalErode8(Main.CurrentImage)
                oGdPictureImaging.FxBitonalErode8(Main.CurrentImage)
                oGdPictureImaging.FxBitonalErode8(Main.CurrentImage)
                oGdPictureImaging.FxBitonalErode8(Main.CurrentImage)
                ' The ROI is reset before the display refresh so later operations act on the whole
                ' image again.
                oGdPictureImaging.ResetROI()
                Main.ShowBitmap()
                Main.CargarThumbnails()
                Main.SaveGraphicState(False)
            Else
                MessageBox.Show("No ha seleciconado un rectángulo en la imágen que borrar.", "Borrar Selección. Seleccione rectángulo en la imágen.", MessageBoxButton.OK, MessageBoxImage.Information)
            End If


        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try


    End Sub

    Private Sub BtnDeshacerCambios_Click(sender As Object, e As RoutedEventArgs)
        Main.DeshacerTodosCambios()
    End Sub

    Private Sub BtnGuardarProtocolo_Click(sender As Object, e As RoutedEventArgs)
        If Not Main.GuardarCambios() Then
            'Si no se guardaron es porque ya estan guardados y hay que descargar el fichero
            Main.CargarDocumento(Main.ArchivoCargado, False, False) 'Recargamos
        End If
    End Sub

    Private Sub BtnEliminarPagina_Click(sender As Object, e As RoutedEventArgs)
        Main.EliminarPagina()
    End Sub

    ''' <summary>
    ''' Cuts the selected horizontal band out of the current TIFF page and closes the gap, so the
    ''' page gets shorter by the height of the selection.
    ''' </summary>
    Private Sub BtnEliminarSeleccion_Click(sender As Object, e As RoutedEventArgs)
        Dim NewTiff As Integer = False
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
        Dim NewTiff2 As Integer
        Dim NewTiff3 As Integer
        Try
            If Main.CargadoSoloPDFSinTIF Then
                EjecutarComandoPDFRender("EliminarSeleccion")
                Exit Sub
            End If

            If Main.CurrentImage = 0 Then
                Exit Sub
            End If

            If Main.VisorGDPicture.IsRect() Then
                Main.SaveGraphicState()
                Main.VisorGDPicture.GetRectCoordinatesOnDocument(Left, Top, Right, Bottom)
                ' The rectangle is cleared only after its coordinates have been read, so the
                ' viewer no longer shows a selection over the rebuilt page.
                Main.VisorGDPicture.ClearRect()

                'Para borrar la selección creamos dos imágenes y las unimos en una como en el programa DigiEndorser
                NewTiff2 = oGdPictureImaging.CreateClonedGdPictureImage(Main.CurrentImage)
                NewTiff3 = oGdPictureImaging.CreateClonedGdPictureImage(Main.CurrentImage)
                ' NewTiff2 keeps the full-width strip above the selection. With Top 100 that is
                ' rows 0 to 99.
                oGdPictureImaging.Crop(NewTiff2, 0, 0, oGdPictureImaging.GetWidth(Main.CurrentImage), Top)
                ' The selection is cut out by keeping the strips above and below it and stacking
                ' them. Bottom is used here as the selection height, not a bottom edge. For
                ' example, with Top 100, Bottom 50 and page height 1000, the lower strip starts at
                ' row 150 and is 1000 - 100 - 50 = 850 rows tall, so the joined page is 950
                ' rows.
                oGdPictureImaging.Crop(NewTiff3, 0, Top + Bottom, oGdPictureImaging.GetWidth(Main.CurrentImage), oGdPictureImaging.GetHeight(Main.CurrentImage) - Top - Bottom)
                ' The two strips are joined into a new image, and that image replaces the current
                ' page.
                NewTiff = UnirVertical(NewTiff2, NewTiff3)
                Dim PaginaActual As Integer
                ' The page is replaced in place: it is deleted and the joined image is inserted at
                ' the same index, so the other pages keep their order.
                PaginaActual = oGdPictureImaging.TiffGetCurrentPage(Main.CurrentImage)
                oGdPictureImaging.TiffDeletePage(Main.CurrentImage, PaginaActual)
                oGdPictureImaging.TiffInsertPageFromGdPictureImage(Main.CurrentImage, PaginaActual, NewTiff)
                ' All three temporary images are released here. NewTiff is then set to 0 so the
                ' check after the Try does not release it a second time.
                oGdPictureImaging.ReleaseGdPictureImage(NewTiff2)
                oGdPictureImaging.ReleaseGdPictureImage(NewTiff3)
                oGdPictureImaging.ReleaseGdPictureImage(NewTiff)
                NewTiff = 0
                ' The edited page is shown again with DisplayPage instead of ShowBitmap, and the
                ' thumbnails are not reloaded on this path.
                Main.VisorGDPicture.DisplayPage(PaginaActual)
                Main.SaveGraphicState(False)
            Else
                MessageBox.Show("No ha seleciconado un rectángulo que Eliminar.", "Eliminar Párrafos. Seleccione rectángulo en la imágen.", MessageBoxButton.OK, MessageBoxImage.Information)
            End If


        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
        ' This is true only when an exception was raised after UnirVertical and before NewTiff was
        ' reset. In that case the joined image is released here.
        If NewTiff <> 0 Then
            oGdPictureImaging.ReleaseGdPictureImage(NewTiff)
        End If
    End Sub

    ''' <summary>
    ''' Appends a blank page built from the current image. This handler has no PDF-only branch and
    ''' makes no SaveGraphicState calls.
    ''' </summary>
    Private Sub BtnAnnadirPagina_Click(sender As Object, e As RoutedEventArgs)
        Dim NewTiff As Integer
        Try

            If Main.CurrentImage = 0 Then
                Exit Sub
            End If

            If Main.VisorGDPicture.IsRect() Then
                ' A drawn selection is cleared so it does not stay over the page list as it
                ' changes.
                Main.VisorGDPicture.ClearRect()
            End If

            NewTiff = CrearPaginaBlanco(Main.CurrentImage)
            Dim PaginaActual As Integer
            PaginaActual = oGdPictureImaging.TiffGetCurrentPage(Main.CurrentImage)
            ' The new page always goes at the end of the TIFF, whichever page is shown.
            oGdPictureImaging.TiffAppendPageFromGdPictureImage(Main.CurrentImage, NewTiff)
            Main.VisorGDPicture.Redraw()
            ' The temporary page image is released once it has been appended.
            oGdPictureImaging.ReleaseGdPictureImage(NewTiff)

            ' The page counter and Main's page total are both read back from the viewer, so they
            ' match the appended page.
            Main.PageCounter.Text = Main.VisorGDPicture.PageCount
            Main.NumTotalPaginasImagen = Main.VisorGDPicture.PageCount
            Main.CargarThumbnails()

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub

    Private Sub BtnDeshacerUltimoCambios_Click(sender As Object, e As RoutedEventArgs)
        Main.DeshacerUltimoCambio()
    End Sub

    Private Sub BtnRehacerUltimoCambio_Click(sender As Object, e As RoutedEventArgs)
        Main.RehacerUltimoCambio()
    End Sub

    ''' <summary>
    ''' Each click raises brightness by a fixed step of 10 on pixels that may already be adjusted,
    ''' so repeated clicks add up. In PDF-only mode the command name goes to the PDF helper instead.
    ''' </summary>
    Private Sub BrilloMas_Click(sender As Object, e As RoutedEventArgs)
        If Main.CargadoSoloPDFSinTIF Then
            EjecutarComandoPDF("BrilloMas")
        Else
            Main.SaveGraphicState(True)
            oGdPictureImaging.SetBrightness(Main.CurrentImage, 10)
            Main.VisorGDPicture.Redraw()
            Main.SaveGraphicState(False)
        End If
    End Sub

    Private Sub BrilloMenos_Click(sender As Object, e As RoutedEventArgs)
        If Main.CargadoSoloPDFSinTIF Then
            EjecutarComandoPDF("BrilloMenos")
        Else
            Main.SaveGraphicState(True)
            oGdPictureImaging.SetBrightness(Main.CurrentImage, -10)
            Main.VisorGDPicture.Redraw()
            Main.SaveGraphicState(False)
        End If
    End Sub

    ''' <summary>
    ''' Works like the brightness handlers with a contrast step of +10, but it reloads the viewer
    ''' from the image handle instead of calling Redraw.
    ''' </summary>
    Private Sub ContrasteMas(sender As Object, e As RoutedEventArgs)
        If Main.CargadoSoloPDFSinTIF Then
            EjecutarComandoPDF("ContrasteMas")
        Else
            Main.SaveGraphicState(True)
            oGdPictureImaging.SetContrast(Main.CurrentImage, 10)
            Main.VisorGDPicture.DisplayFromGdPictureImage(Main.CurrentImage)
            Main.SaveGraphicState(False)
        End If
    End Sub

    Private Sub ContrasteMenos(sender As Object, e As RoutedEventArgs)
        If Main.CargadoSoloPDFSinTIF Then
            EjecutarComandoPDF("ContrasteMenos")
        Else
            Main.SaveGraphicState(True)
            oGdPictureImaging.SetContrast(Main.CurrentImage, -10)
            Main.VisorGDPicture.DisplayFromGdPictureImage(Main.CurrentImage)
            Main.SaveGraphicState(False)
        End If
    End Sub

    ''' <summary>
    ''' Saturation uses the same pattern with a step of +10. The matching handler below uses -10.
    ''' </summary>
    Private Sub SaturacionMas(sender As Object, e As RoutedEventArgs)
        If Main.CargadoSoloPDFSinTIF Then
            EjecutarComandoPDF("SaturacionMas")
        Else
            Main.SaveGraphicState(True)
            oGdPictureImaging.SetSaturation(Main.CurrentImage, 10)
            Main.VisorGDPicture.DisplayFromGdPictureImage(Main.CurrentImage)
            Main.SaveGraphicState(False)
        End If
    End Sub

    Private Sub SaturacionMenos(sender As Object, e As RoutedEventArgs)
        If Main.CargadoSoloPDFSinTIF Then
            EjecutarComandoPDF("SaturacionMenos")
        Else
            Main.SaveGraphicState(True)
            oGdPictureImaging.SetSaturation(Main.CurrentImage, -10)
            Main.VisorGDPicture.DisplayFromGdPictureImage(Main.CurrentImage)
            Main.SaveGraphicState(False)
        End If
    End Sub

    ''' <summary>
    ''' Gamma correction uses the same pattern, passing +10 here and -10 in GammaMenos.
    ''' </summary>
    Private Sub GammaMas(sender As Object, e As RoutedEventArgs)
        If Main.CargadoSoloPDFSinTIF Then
            EjecutarComandoPDF("GammaMas")
        Else
            Main.SaveGraphicState(True)
            oGdPictureImaging.SetGammaCorrection(Main.CurrentImage, 10)
            Main.VisorGDPicture.DisplayFromGdPictureImage(Main.CurrentImage)
            Main.SaveGraphicState(False)
        End If
    End Sub

    Private Sub GammaMenos(sender As Object, e As RoutedEventArgs)
        If Main.CargadoSoloPDFSinTIF Then
            EjecutarComandoPDF("GammaMenos")
        Else
            Main.SaveGraphicState(True)
            oGdPictureImaging.SetGammaCorrection(Main.CurrentImage, -10)
            Main.VisorGDPicture.DisplayFromGdPictureImage(Main.CurrentImage)
            Main.SaveGraphicState(False)
        End If
    End Sub

    ''' <summary>
    ''' The clicked control's Name is used as the command, so each button's Name must exactly match
    ''' a Case label below; a button named "FxBlur", for example, runs FxBlur. Reading Name from an
    ''' Object relies on late binding.
    ''' </summary>
    Private Sub AplicarComando_Click(sender As Object, e As RoutedEventArgs)
        AplicarComando(sender.Name.ToString())
    End Sub

    ''' <summary>
    ''' Runs one named GdPicture filter on the current image, or only inside the drawn rectangle
    ''' when there is one. In PDF-only mode the same name is passed to the PDF helper.
    ''' </summary>
    Private Sub AplicarComando(sNameComando As String)
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
        Dim bAplicarARectangulo As Boolean = False
        Try
            If Main.CargadoSoloPDFSinTIF Then
                EjecutarComandoPDF(sNameComando)
                Exit Sub
            End If
            Main.Cursor = Cursors.Wait

            ' The selection is recorded before the ROI is reset, and the choice between selection
            ' and whole page is made here.
            If Main.VisorGDPicture.IsRect() Then
                bAplicarARectangulo = True
            End If
            ' A leftover ROI is cleared so a whole-page command is never limited by an earlier
            ' selection.
            oGdPictureImaging.ResetROI()
            Main.SaveGraphicState()

            If bAplicarARectangulo Then
                Main.VisorGDPicture.GetRectCoordinatesOnDocument(Left, Top, Right, Bottom)
                oGdPictureImaging.SetROI(Left, Top, Right, Bottom)
            End If
            ' A name that matches no Case applies no filter. The state is still saved around it,
            ' and the display and thumbnails are refreshed.
            Select Case sNameComando
                Case "FxDilate"
                    oGdPictureImaging.FxDilate(Main.CurrentImage)
                Case "FxEqualizeIntensity"
                    oGdPictureImaging.FxEqualizeIntensity(Main.CurrentImage)
                Case "FxStretchContrast"
                    oGdPictureImaging.FxStretchContrast(Main.CurrentImage)
                Case "FxDespeckle"
                    oGdPictureImaging.FxBitonalDespeckleMore(Main.CurrentImage, False)
                Case "FxBitonalDespeckle"
                    oGdPictureImaging.FxBitonalDespeckle(Main.CurrentImage, False)
                Case "FxBitonalRemoveIsolatedDots4"
                    oGdPictureImaging.FxBitonalRemoveIsolatedDots4(Main.CurrentImage)
                Case "FxBitonalDilate4"
                    oGdPictureImaging.FxBitonalDilate4(Main.CurrentImage)
                Case "FxBitonalErode4"
                    oGdPictureImaging.FxBitonalErode4(Main.CurrentImage)
                Case "FxBitonalFillHolesH"
                    oGdPictureImaging.FxBitonalFillHolesH(Main.CurrentImage)
                Case "FxBitonalFillHolesPunch"
                    ' This command runs two operations in sequence: it fills holes both
                    ' horizontally and vertically, then removes hole-punch marks on all margins.
                    oGdPictureImaging.FxBitonalFillHolesHV(Main.CurrentImage)
                    oGdPictureImaging.RemoveHolePunch(Main.CurrentImage, HolePunchMargins.HolePunchMarginAll)
                Case "FxBitonalFillHolesV"
                    oGdPictureImaging.FxBitonalFillHolesV(Main.CurrentImage)
                Case "FxRemoveLines"
                    oGdPictureImaging.RemoveLines(Main.CurrentImage, LineRemoveOrientation.LineRemoveOrientationFull)
                Case "RemoveBlob"
                    oGdPictureImaging.RemoveBlob(Main.CurrentImage, 15, 15, 120, 120)
                Case "CropBlackBordersEx"
                    oGdPictureImaging.CropBlackBordersEx(Main.CurrentImage, 98.0, 5)
                Case "CropBorders"
                    oGdPictureImaging.CropBorders(Main.CurrentImage, 98.0, ReferencePoint.ReferencePointPercentage)
                Case "AutoDeskew"
                    oGdPictureImaging.AutoDeskew(Main.CurrentImage, 12.0F, System.Drawing.Color.White, 0.25!, False)
                Case "FxSharpen"
                    oGdPictureImaging.FxSharpen(Main.CurrentImage)
                Case "FxSharpenMore"
                    oGdPictureImaging.FxSharpenMore(Main.CurrentImage)
                Case "FxAqua"
                    oGdPictureImaging.FxAqua(Main.CurrentImage)
                Case "FxBlur"
                    oGdPictureImaging.FxBlur(Main.CurrentImage)
                Case "FxDiffuse"
                    oGdPictureImaging.FxDiffuse(Main.CurrentImage)
                Case "FxConnectedContour"
                    oGdPictureImaging.FxConnectedContour(Main.CurrentImage)
                Case "FxContour"
                    oGdPictureImaging.FxContour(Main.CurrentImage)
                Case "FxEmboss"
                    oGdPictureImaging.FxEmboss(Main.CurrentImage)
                Case "FxEngrave"
                    oGdPictureImaging.FxEngrave(Main.CurrentImage)
                Case "FxAddNoise"
                    oGdPictureImaging.FxAddNoise(Main.CurrentImage)
                Case "FxPixelize"
                    oGdPictureImaging.FxPixelize(Main.CurrentImage)


            End Select
            ' The ROI is cleared after the filter so later calls act on the whole image.
            oGdPictureImaging.ResetROI()
            Main.SaveGraphicState(False)
            Main.ShowBitmap()
            Main.CargarThumbnails()
        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
        ' The cursor is reset after the Try, so it goes back to the arrow even when a filter
        ' throws. The PDF-only branch leaves before the cursor is changed.
        Main.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Applies an enhancement command to the PDF through a new helper bound to Main, but only when
    ''' the helper reports that commands can be applied to the page.
    ''' </summary>
    Public Sub EjecutarComandoPDF(sNameComando As String)
        Dim oHerramientasGdPicturePDFHelper As New HerramientasGdPicturePDFHelper
        oHerramientasGdPicturePDFHelper.Main = Main
        If oHerramientasGdPicturePDFHelper.SePuedeAplicarComandosAPagina Then
            Main.Cursor = Cursors.Wait
            ' A wait cursor and a notification are shown around the helper call. The label is
            ' refreshed and laid out immediately so the text can appear before the call starts.
            ' There is no Try here, so an exception from the helper leaves the cursor and message
            ' in place and passes to the caller.
            Main.NotificacionText.Content = "Mejorando imágenes"
            Main.NotificacionText.Refresh
            Main.NotificacionText.UpdateLayout()
            oHerramientasGdPicturePDFHelper.AplicarComandoPDF(sNameComando)
            Main.Cursor = Cursors.Arrow
            Main.NotificacionText.Content = ""
            Main.NotificacionText.Refresh
            Main.NotificacionText.UpdateLayout()
        End If
        oHerramientasGdPicturePDFHelper = Nothing
    End Sub
    ''' <summary>
    ''' The render counterpart, used by the crop, clear-selection and delete-selection tools. It is
    ''' guarded by SePuedeAplicarComandosSoloPaginaRender and calls AplicarComandoSoloRenderPDF with
    ''' the same cursor and notification handling.
    ''' </summary>
    Public Sub EjecutarComandoPDFRender(sNameComando As String)
        Dim oHerramientasGdPicturePDFHelper As New HerramientasGdPicturePDFHelper
        oHerramientasGdPicturePDFHelper.Main = Main
        If oHerramientasGdPicturePDFHelper.SePuedeAplicarComandosSoloPaginaRender Then
            Main.Cursor = Cursors.Wait
            Main.NotificacionText.Content = "Mejorando imágenes"
            Main.NotificacionText.Refresh
            Main.NotificacionText.UpdateLayout()
            oHerramientasGdPicturePDFHelper.AplicarComandoSoloRenderPDF(sNameComando)
            Main.Cursor = Cursors.Arrow
            Main.NotificacionText.Content = ""
            Main.NotificacionText.Refresh
            Main.NotificacionText.UpdateLayout()
        End If
        oHerramientasGdPicturePDFHelper = Nothing
    End Sub
End Class
