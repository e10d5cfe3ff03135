' Adds freshly scanned pages to the document open in a MainWindow, or rescans it over itself,
' after the user picks an action in a modal dialog shown over the blurred window. The chosen
' action drives everything that follows. When the configured scanner name matches, it scans to a
' multipage TIF on disk and hands that file to AgregarDesdeArchivo. Otherwise it scans into
' GdPicture image IDs that are appended or inserted into Main.CurrentImage and/or the shared
' ntnGdPicture PDF object, then freed with LiberarImagenes. Actions above Cancelar are passed on
' to the file-based helper. The scanner objects below are module-level, so settings written before
' one scan stay set for the next call.
Imports System.Windows.Controls
Imports System.Windows.Interop
Imports System.Windows.Media.Effects
Imports Microsoft.Win32
Imports System.IO
Imports System.Windows
Imports System.Windows.Threading
Imports System.Windows.Input
Imports GdPicture9

Module AgregarDesdeEscanerHelper

    ''' <summary>
    ''' Scanner driver reused by every call; its Escaner* flags are only ever set, never reset, so
    ''' EscanerMostrarVentanaConfiguracion stays True once an add or insert has run.
    ''' </summary>
    Private odigitalizacion As New TwainGarmeViaPreview.Procesar
    ''' <summary>
    ''' Read here only for EscanerNombre, which picks the file-based scan route.
    ''' </summary>
    Private confdigitalizacion As New TwainGarmeViaPreview.Config

    ''' <summary>
    ''' Returns True only when a branch completes; each failure shows its own message and returns
    ''' False, and the Finally block restores the cursor on every exit, early Returns included.
    ''' </summary>
    Public Function AgregarDesdeEscanerArchivo(Main As MainWindow) As Boolean
        Dim ResultadoFinal As GdPictureStatus
        Dim AddInteraccionUsuario As AdquirirDesdeResponseEnum
        ' Set differently per route: a new or derived name for the file-based scan, and the loaded
        ' file itself when overwriting.
        Dim ImagenTIF As String = ""    'ruta del TIF a Digitalizar
        Dim ResultadoFinalBool As Boolean = False
        Dim formato As String = ".TIF"
        Dim EscaneoSegundoTif As TwainGarmeViaPreview.IResultado
        ' Filled by DigitalizarEnArrayIdGdPicture with one GdPicture image ID per scanned page;
        ' every ID must go through LiberarImagenes once used.
        Dim ArrayCopyfromID() As Integer = Nothing            'Imagenes para Agregar, una vez Escaneadas  
        Try
            Dim PrepararPDF As Boolean = False
            ' Any original format other than TIFF is handled as PDF, so formato ends up as either
            ' .TIF or .PDF and nothing else.
            If Main.TipoArchivoOriginal <> EnumFormatosImagen.TIFF Then
                PrepararPDF = True
                formato = ".PDF"
            End If

            ' PrepararPDF tells the dialog whether a PDF is involved.
            Dim ImportUserControl As New AgregarDesdeModelUserControl(PrepararPDF)
            ImportUserControl.Owner = Main

            Dim bluroverlay As New BlurEffect
            bluroverlay.Radius = 5

            ' The blur stays on only while the dialog is modal and is cleared as soon as
            ' ShowDialog returns.
            Main.Effect = bluroverlay
            Dim UserControlResultado = ImportUserControl.ShowDialog()
            Main.Effect = Nothing
            ' A dialog closed without a True result counts as Cancelar, whatever
            ' ImportUserControl.Result holds.
            AddInteraccionUsuario = IIf(UserControlResultado.Value, ImportUserControl.Result, AdquirirDesdeResponseEnum.Cancelar)

            ' Only actions from AbrirDocumento up to, but not including, Cancelar can take the
            ' file-based scan route; other values go straight to the Select below.
            If AddInteraccionUsuario >= AdquirirDesdeResponseEnum.AbrirDocumento AndAlso AddInteraccionUsuario < AdquirirDesdeResponseEnum.Cancelar Then
                ' When the scanner name matches, this block always returns, so such scanners never
                ' reach the in-memory paths in the Select.
                If Not String.IsNullOrEmpty(confdigitalizacion.EscanerNombre) AndAlso confdigitalizacion.EscanerNombre.ToUpper.Contains("SCANSNAP") Then
                    'Comprobación de que no ha cambiado la configuración de escáner a SCANSNAP
                    'Rutas
                    If Main.CargadoSoloPDFSinTIF Then
                        ' With only a PDF loaded there is no TIF to derive a name from, so a
                        ' timestamp name ending in "2.tif" is placed in RutaSinProcesarGarmeVia.
                        ImagenTIF = Format(Now, "yyyyMMdd-HHmmss") & "2.tif"
                        ImagenTIF = Path.Combine(RutaSinProcesarGarmeVia, ImagenTIF)
                    Else
                        ' The whole path is lowercased before the swap, e.g. C:\Docs\Scan.TIF
                        ' becomes c:\docs\scan2.tif.
                        ImagenTIF = Main.ArchivoCargado.ToLower.Replace(".tif", "2.tif")
                    End If

                    ' The pre-scan form is shown unless the user setting NoMostrarPreEscanear is
                    ' on.
                    odigitalizacion.EscanerMostrarFormulario = Not PrincipalSettings.Default.NoMostrarPreEscanear
                    odigitalizacion.EscanerConvertirBN200dpi = True

                    ' The main window's native handle is given to the scanner object before the
                    ' scan starts.
                    odigitalizacion.HandlerVentana = New System.Windows.Interop.WindowInteropHelper(Main).Handle
                    EscaneoSegundoTif = odigitalizacion.DigitalizarMultiTIFF(ImagenTIF)

                    Main.Cursor = Cursors.Wait
                    If EscaneoSegundoTif.Codigo = TwainGarmeViaPreview.EResultado.Correcto Then
                        ' After the scan, ScanSnapScanners must still be true; if the scanner type
                        ' changed in the meantime, the user is asked to repeat the process.
                        If odigitalizacion.ScanSnapScanners Then
                            ResultadoFinalBool = AgregarDesdeArchivo(Main, AddInteraccionUsuario, formato, ImagenTIF)
                            If ResultadoFinalBool Then
                                ' The temporary TIF is sent to the recycle bin only when
                                ' AgregarDesdeArchivo succeeds; on failure it is kept on disk.
                                My.Computer.FileSystem.DeleteFile(ImagenTIF, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                            End If
                            Main.Cursor = Cursors.Arrow
                            Return ResultadoFinalBool
                        Else
                            Main.Cursor = Cursors.Arrow
                            MessageBox.Show("Ha cambiado de un escáner ScanSanp a un escáner Twain. Repita el proceso de digitalización", "Repita el proceso, con el nuevo escáner.", MessageBoxButton.OK, MessageBoxImage.Information)
                            Return False
                        End If
                    Else
                        Main.Cursor = Cursors.Arrow
                        ' Scan failures report the scanner's own text, EscaneoSegundoTif.Texto.
                        MessageBox.Show(EscaneoSegundoTif.Texto, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
                        Return False
                    End If
                End If

            End If
            Select Case AddInteraccionUsuario
                Case AdquirirDesdeResponseEnum.Cancelar
                    Return ResultadoFinalBool

                Case AdquirirDesdeResponseEnum.AgregarPaginas

                    ' The status text is set and laid out before the scan call, which runs
                    ' synchronously on this thread.
                    Main.NotificacionText.Content = "Digitalizando"
                    Main.NotificacionText.Refresh()
                    Main.NotificacionText.UpdateLayout()

                    odigitalizacion.EscanerMostrarFormulario = Not PrincipalSettings.Default.NoMostrarPreEscanear
                    odigitalizacion.EscanerConvertirBN200dpi = True
                    odigitalizacion.EscanerMostrarVentanaConfiguracion = True
                    ' ArrayCopyfromID is Nothing going in and is filled by this call.
                    EscaneoSegundoTif = odigitalizacion.DigitalizarEnArrayIdGdPicture(ArrayCopyfromID)

                    Main.BotonesGenerales.Agregar_Paginas_Escaner.Focus()

                    ' The in-memory route is only for non-matching scanners, so a switch of
                    ' scanner type during the scan aborts here.
                    If odigitalizacion.ScanSnapScanners Then
                        Main.Cursor = Cursors.Arrow
                        MessageBox.Show("Ha cambiado de un escáner Twain a un escáner ScanSanp. Repita el proceso de digitalización", "Repita el proceso, con el nuevo escáner.", MessageBoxButton.OK, MessageBoxImage.Information)
                        Return False
                    End If

                    ' Success needs both a Correcto code and at least one image ID.
                    If EscaneoSegundoTif.Codigo <> TwainGarmeViaPreview.EResultado.Correcto OrElse ArrayCopyfromID.Length < 1 Then
                        MessageBox.Show(EscaneoSegundoTif.Texto, "No se ha podido completar la operación.", MessageBoxButton.OK, MessageBoxImage.Information)
                        Return False
                    End If

                    Main.Cursor = Cursors.Wait

                    ' Only .TIF and .PDF are possible here, so the .TIFF label and Case Else never
                    ' match.
                    Select Case formato
                        Case ".TIF", ".TIFF"
                            Dim k As Integer
                            ' GetUpperBound(0) is Length - 1, so three scanned pages give k = 2
                            ' and the loop runs for i = 0, 1 and 2.
                            k = ArrayCopyfromID.GetUpperBound(0)
                            For i = 0 To k
                                ' Each page is appended to the end of the multipage image held in
                                ' Main.CurrentImage.
                                ResultadoFinal = ntnGdPicture.oGdPictureImaging.TiffAppendPageFromGdPictureImage(Main.CurrentImage, ArrayCopyfromID(i))
                                Main.NotificacionText.Content = "Añadiendo páginas: " & (i + 1).ToString
                                Main.NotificacionText.Refresh()
                                Main.NotificacionText.UpdateLayout()
                                If ResultadoFinal <> GdPictureStatus.OK Then
                                    ' On the first failed page, every scanned ID is released
                                    ' before returning, including pages already appended.
                                    LiberarImagenes(ArrayCopyfromID)
                                    MessageBox.Show(ResultadoFinal.ToString, "Operación Cancelada", MessageBoxButton.OK, MessageBoxImage.Information)
                                    Return False
                                End If
                            Next

                            LiberarImagenes(ArrayCopyfromID)

                        Case ".PDF"
                            ' With only a PDF loaded, pages go straight into the shared PDF
                            ' object. Otherwise the backing TIFF and the PDF both receive each
                            ' page, so they stay in step.
                            If Main.CargadoSoloPDFSinTIF Then
                                Dim Fin As Integer = ArrayCopyfromID.GetUpperBound(0)
                                Dim NumPagOriginal As Integer = 0
                                While NumPagOriginal <= Fin
                                    ntnGdPicture.oGdPicturepdf.AddImageFromGdPictureImage(ArrayCopyfromID(NumPagOriginal), False, True)
                                    Main.NotificacionText.Content = "Añadiendo páginas: " & (NumPagOriginal + 1).ToString
                                    Main.NotificacionText.Refresh()
                                    Main.NotificacionText.UpdateLayout()
                                    ' Success of AddImageFromGdPictureImage is read afterwards
                                    ' through GetStat.
                                    ResultadoFinal = ntnGdPicture.oGdPicturepdf.GetStat
                                    If ResultadoFinal <> GdPictureStatus.OK Then
                                        LiberarImagenes(ArrayCopyfromID)
                                        MessageBox.Show(ResultadoFinal.ToString, "Operación Cancelada", MessageBoxButton.OK, MessageBoxImage.Information)
                                        Return False
                                    End If
                                    NumPagOriginal = NumPagOriginal + 1
                                End While
                            Else
                                Dim Fin As Integer = ArrayCopyfromID.GetUpperBound(0)
                                Dim NumPagOriginal As Integer = 0
                                While NumPagOriginal <= Fin
                                    ResultadoFinal = ntnGdPicture.oGdPictureImaging.TiffAppendPageFromGdPictureImage(Main.CurrentImage, ArrayCopyfromID(NumPagOriginal))
                                    Main.NotificacionText.Content = "Añadiendo páginas: " & (NumPagOriginal + 1).ToString
                                    Main.NotificacionText.Refresh()
                                    Main.NotificacionText.UpdateLayout()
                                    If ResultadoFinal <> GdPictureStatus.OK Then
                                        LiberarImagenes(ArrayCopyfromID)
                                        MessageBox.Show(ResultadoFinal.ToString, "Operación Cancelada", MessageBoxButton.OK, MessageBoxImage.Information)
                                        Return False
                                    End If
                                    ' The page is added to the PDF only after the TIFF append
                                    ' succeeded, so both copies gain pages in the same order.
                                    ntnGdPicture.oGdPicturepdf.AddImageFromGdPictureImage(ArrayCopyfromID(NumPagOriginal), False, True)
                                    NumPagOriginal = NumPagOriginal + 1
                                End While
                            End If

                            ' The IDs are freed once both copies hold the pages.
                            LiberarImagenes(ArrayCopyfromID)

                        Case Else

                    End Select

                    ' The viewer is reloaded from the PDF and NumTotalPaginasImagen is recounted.
                    ' Insert relies on that count for its MovePage targets.
                    If Main.CargadoSoloPDFSinTIF Then
                        Main.VisorGDPicture.DisplayFromGdPicturePDF(ntnGdPicture.oGdPicturepdf)
                        Main.NumTotalPaginasImagen = Main.VisorGDPicture.PageCount
                        Main.VisorGDPicture.Redraw()
                        Main.CargarThumbnails()
                    Else
                        Main.ShowBitmap()
                        Main.CargarThumbnails()
                    End If
                Case AdquirirDesdeResponseEnum.InserarPaginas
                    ' Captured before scanning; the scanned pages are placed from this page
                    ' onward.
                    Dim NumPaginaInicio As Integer = Main.VisorGDPicture.CurrentPage

                    Main.NotificacionText.Content = "Digitalizando"
                    Main.NotificacionText.Refresh()
                    Main.NotificacionText.UpdateLayout()

                    odigitalizacion.EscanerMostrarFormulario = Not PrincipalSettings.Default.NoMostrarPreEscanear
                    odigitalizacion.EscanerConvertirBN200dpi = True
                    odigitalizacion.EscanerMostrarVentanaConfiguracion = True
                    EscaneoSegundoTif = odigitalizacion.DigitalizarEnArrayIdGdPicture(ArrayCopyfromID)

                    Main.BotonesGenerales.Agregar_Paginas_Escaner.Focus()

                    If odigitalizacion.ScanSnapScanners Then
                        MessageBox.Show("Ha cambiado de un escáner Twain a un escáner ScanSanp. Repita el proceso de digitalización", "Repita el proceso, con el nuevo escáner.", MessageBoxButton.OK, MessageBoxImage.Information)
                        Return False
                    End If

                    If EscaneoSegundoTif.Codigo <> TwainGarmeViaPreview.EResultado.Correcto OrElse ArrayCopyfromID.Length < 1 Then
                        MessageBox.Show(EscaneoSegundoTif.Texto, "No se ha podido completar la operación", MessageBoxButton.OK, MessageBoxImage.Information)
                        Return False
                    End If

                    ' The OCR checkbox is enabled only on the insert path.
                    Main.BotonesGenerales.chkOCR.IsEnabled = True

                    Main.Cursor = Cursors.Wait
                    Select Case formato
                        Case ".TIF", ".TIFF"
                            Dim k As Integer
                            k = ArrayCopyfromID.GetUpperBound(0)
                            For i = 0 To k
                                ' Page i goes to position NumPaginaInicio + i, e.g. with current
                                ' page 3 and two scanned pages, positions 3 and 4, keeping their
                                ' scan order.
                                ResultadoFinal = ntnGdPicture.oGdPictureImaging.TiffInsertPageFromGdPictureImage(Main.CurrentImage, NumPaginaInicio + i, ArrayCopyfromID(i))
                                Main.NotificacionText.Content = "Insertando páginas: " & (i + 1).ToString
                                Main.NotificacionText.Refresh()
                                Main.NotificacionText.UpdateLayout()
                                If ResultadoFinal <> GdPictureStatus.OK Then
                                    LiberarImagenes(ArrayCopyfromID)
                                    MessageBox.Show(ResultadoFinal.ToString(), "Operación Cancelada", MessageBoxButton.OK, MessageBoxImage.Information)
                                    Return False
                                End If
                            Next

                            LiberarImagenes(ArrayCopyfromID)
                        Case ".PDF"
                            If Main.CargadoSoloPDFSinTIF Then
                                Dim Fin As Integer = ArrayCopyfromID.GetUpperBound(0)
                                Dim NumPagOriginal As Integer = 0
                                While NumPagOriginal <= Fin
                                    ntnGdPicture.oGdPicturepdf.AddImageFromGdPictureImage(ArrayCopyfromID(NumPagOriginal), False, True)
                                    Main.NotificacionText.Content = "Insertando páginas: " & (NumPagOriginal + 1).ToString
                                    Main.NotificacionText.Refresh()
                                    Main.NotificacionText.UpdateLayout()
                                    ' The new page lands after the NumTotalPaginasImagen existing
                                    ' pages plus those added earlier in this loop, then moves into
                                    ' place. With 10 pages, start 3 and two scans: page 11 moves
                                    ' to 3, then page 12 moves to 4. This needs
                                    ' NumTotalPaginasImagen to match the PDF's page count before
                                    ' the insert.
                                    ntnGdPicture.oGdPicturepdf.MovePage(Main.NumTotalPaginasImagen + NumPagOriginal + 1, NumPaginaInicio + NumPagOriginal)
                                    ntnGdPicture.oGdPicturepdf.SaveGraphicsState()
                                    NumPagOriginal = NumPagOriginal + 1
                                End While
                            Else
                                Dim Fin As Integer = ArrayCopyfromID.GetUpperBound(0)
                                Dim NumPagOriginal As Integer = 0
                                While NumPagOriginal <= Fin
                                    ' TIFF insert first; only if it succeeds does the same image
                                    ' go into the PDF and get moved to the matching position.
                                    ResultadoFinal = ntnGdPicture.oGdPictureImaging.TiffInsertPageFromGdPictureImage(Main.CurrentImage, NumPaginaInicio + NumPagOriginal, ArrayCopyfromID(NumPagOriginal))
                                    Main.NotificacionText.Content = "Insertando páginas: " & (NumPagOriginal + 1).ToString
                                    Main.NotificacionText.Refresh()
                                    Main.NotificacionText.UpdateLayout()
                                    If ResultadoFinal <> GdPictureStatus.OK Then
                                        LiberarImagenes(ArrayCopyfromID)
                                        MessageBox.Show(ResultadoFinal.ToString(), "Operación Cancelada", MessageBoxButton.OK, MessageBoxImage.Information)
                                        Return False
                                    End If
                                    ntnGdPicture.oGdPicturepdf.AddImageFromGdPictureImage(ArrayCopyfromID(NumPagOriginal), False, True)
                                    ntnGdPicture.oGdPicturepdf.MovePage(Main.NumTotalPaginasImagen + NumPagOriginal + 1, NumPaginaInicio + NumPagOriginal)
                                    ntnGdPicture.oGdPicturepdf.SaveGraphicsState()
                                    NumPagOriginal = NumPagOriginal + 1
                                End While
                            End If
                            ' All scanned IDs are released after both copies have been updated.
                            LiberarImagenes(ArrayCopyfromID)
                        Case Else

                    End Select

                    If Main.CargadoSoloPDFSinTIF Then
                        Main.VisorGDPicture.DisplayFromGdPicturePDF(ntnGdPicture.oGdPicturepdf)
                        Main.NumTotalPaginasImagen = Main.VisorGDPicture.PageCount
                        Main.VisorGDPicture.Redraw()
                        Main.CargarThumbnails()
                    Else
                        Main.ShowBitmap()
                        Main.CargarThumbnails()
                    End If
                Case AdquirirDesdeResponseEnum.Sobreescribir
                    If Main.CargadoSoloPDFSinTIF Then
                        MessageBox.Show("El documento original no proviene de un escáner, esta funcionalidad no está disponible" & vbCrLf & "Si lo desea, puede eliminar el documento desde el botón correspondiente y digitalizar un nuevo documento desde el escáner", "No disponible, sobreescribir desde escáner.", MessageBoxButton.OK, MessageBoxImage.Information)
                        ' This returns False without scanning and without the success message.
                        Return False
                    Else
                        ' ImagenTIF and the local ArchivoCargado both hold the loaded path; the
                        ' scan writes to that same path after the original is renamed out of the
                        ' way.
                        ImagenTIF = Main.ArchivoCargado
                        Dim ArchivoCargado As String = Main.ArchivoCargado
                        ' The viewer is unloaded before the file on disk is renamed and rescanned.
                        Main.DescargarViewer()
                        odigitalizacion.EscanerMostrarFormulario = Not PrincipalSettings.Default.NoMostrarPreEscanear
                        odigitalizacion.EscanerConvertirBN200dpi = True

                        If formato = ".PDF" Then
                            ' Here the loaded file is the TIF behind the PDF. It is set aside and
                            ' rescanned to the same path, and the PDF is then rebuilt from it.
                            My.Computer.FileSystem.RenameFile(ImagenTIF, Path.GetFileName(ArchivoCargado) & ".clontif")
                            EscaneoSegundoTif = odigitalizacion.DigitalizarMultiTIFF(ImagenTIF)

                            If odigitalizacion.ScanSnapScanners Then
                                MessageBox.Show("Ha cambiado de un escáner Twain a un escáner ScanSanp. Repita el proceso de digitalización", "Repita el proceso, con el nuevo escáner.", MessageBoxButton.OK, MessageBoxImage.Information)
                                ' Backup restored: the .clontif copy is moved back over the
                                ' original path, replacing any file there, and the document is
                                ' reloaded.
                                My.Computer.FileSystem.MoveFile(ArchivoCargado & ".clontif", ImagenTIF, True)
                                Main.CargarDocumento(ArchivoCargado, False, False)
                                Return False
                            Else
                                If EscaneoSegundoTif.Codigo = TwainGarmeViaPreview.EResultado.Correcto Then
                                    Main.Cursor = Cursors.Wait
                                    Main.progressBar.Visibility = Visibility.Visible
                                    Main.progressBar.Refresh()
                                    Main.NotificacionText.Content = "Reemplazando documento..."
                                    Main.NotificacionText.Refresh()
                                    Main.NotificacionText.UpdateLayout()
                                    ' Order matters: the old PDF and the backup go to the recycle
                                    ' bin, then a new PDF is built at the same
                                    ' RutaDocumentolOriginal path from the rescanned TIF.
                                    My.Computer.FileSystem.DeleteFile(SolicitarNombreHelper.RutaDocumentolOriginal, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                                    My.Computer.FileSystem.DeleteFile(ArchivoCargado & ".clontif", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                                    Dim pCopyFromID As Integer
                                    ' Returns an image ID covering all pages of the new TIF; it is
                                    ' released right after the PDF is written.
                                    pCopyFromID = ntnGdPicture.oGdPictureImaging.TiffCreateMultiPageFromFile(ImagenTIF)
                                    ' The file name, NombreProfesional, folder, DateString and
                                    ' "GarmeVia" go into the PDF's document text fields.
                                    ntnGdPicture.oGdPictureImaging.PdfCreateFromMultipageTIFF(pCopyFromID, SolicitarNombreHelper.RutaDocumentolOriginal, False, Path.GetFileName(ArchivoCargado), PrincipalSettings.Default.NombreProfesional, Path.GetDirectoryName(Main.ArchivoCargado), DateString, "GarmeVia")
                                    ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(pCopyFromID)
                                Else
                                    My.Computer.FileSystem.MoveFile(ArchivoCargado & ".clontif", ImagenTIF, True)
                                    ' On scan failure the TIF backup is moved back and the
                                    ' unchanged PDF is reloaded.
                                    Main.CargarDocumento(SolicitarNombreHelper.RutaDocumentolOriginal, False, False)
                                    MessageBox.Show(EscaneoSegundoTif.Texto, "No se ha podido completar la operación.", MessageBoxButton.OK, MessageBoxImage.Information)
                                    Return False
                                End If
                                Main.CargarDocumento(SolicitarNombreHelper.RutaDocumentolOriginal, False, False)
                            End If

                        Else
                            'Reemplazar imágenes
                            My.Computer.FileSystem.RenameFile(ImagenTIF, Path.GetFileName(ArchivoCargado) & ".clontif")

                            ' A TIF-only document is simply rescanned to its own path; the
                            ' .clontif copy is its only backup.
                            EscaneoSegundoTif = odigitalizacion.DigitalizarMultiTIFF(ImagenTIF)
                            If EscaneoSegundoTif.Codigo = TwainGarmeViaPreview.EResultado.Correcto Then
                                Main.Cursor = Cursors.Wait
                                Main.progressBar.Visibility = Visibility.Visible
                                Main.progressBar.Refresh()
                                Main.NotificacionText.Content = "Reemplazando documento..."
                                Main.NotificacionText.Refresh()
                                Main.NotificacionText.UpdateLayout()
                                My.Computer.FileSystem.DeleteFile(ArchivoCargado & ".clontif", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                            Else
                                ' Renaming the backup to the file name of ImagenTIF puts it back
                                ' in its original folder, because RenameFile keeps the directory.
                                My.Computer.FileSystem.RenameFile(ArchivoCargado & ".clontif", Path.GetFileName(ImagenTIF))
                                Main.CargarDocumento(ImagenTIF, False, False)
                                MessageBox.Show(EscaneoSegundoTif.Texto, "No se ha podido completar la operación.", MessageBoxButton.OK, MessageBoxImage.Information)
                                Return False
                            End If

                            ' Reloads the rescanned TIF from the same path.
                            Main.CargarDocumento(ImagenTIF, False, False)
                        End If
                        Main.NotificacionText.UpdateLayout()
                    End If

                Case AdquirirDesdeResponseEnum.NuevoExpediente
                    'AQUI SE PODRÍA CREAR UN NUEVO DOCUMENTO A PARTIR DE LA IMAGEN CARGADA
                    'Pero habría la sospecha de si no se quería hacer desde un archivo de imagen, así que no abrimos.
                Case > AdquirirDesdeResponseEnum.Cancelar
                    ' Actions above Cancelar are shifted down by five and passed to
                    ' AgregarDesdeArchivo with an empty path; its result is returned directly,
                    ' without the success message.
                    AddInteraccionUsuario -= 5
                    Return AgregarPaginasArchivoHelper.AgregarDesdeArchivo(Main, AddInteraccionUsuario, formato, "")
            End Select

            ' Reached after add, insert or overwrite succeeds, and also after NuevoExpediente,
            ' whose case does nothing.
            ResultadoFinalBool = True
            MessageBox.Show("Proceso completado con éxito", Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        Catch ex As Exception
            ' An exception only shows its message; the function then returns whatever
            ' ResultadoFinalBool held, False unless a branch had already set it.
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        Finally
            ' Runs on every exit path, including early Returns.
            Main.Cursor = Cursors.Arrow
        End Try
        Return ResultadoFinalBool
    End Function

    ''' <summary>
    ''' Frees each GdPicture image ID in the array. The array must not be Nothing; an empty array
    ''' gives an upper bound of -1, so the loop is skipped.
    ''' </summary>
    Private Sub LiberarImagenes(ImageID() As Integer)
        Dim Final As Integer = ImageID.GetUpperBound(0)
        Dim Numpag As Integer = 0
        While Numpag <= Final
            ntnGdPicture.oGdPictureImaging.ReleaseGdPictureImage(ImageID(Numpag))
            Numpag = Numpag + 1
        End While
    End Sub

End Module
