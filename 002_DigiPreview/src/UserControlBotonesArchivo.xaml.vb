Imports System.Xml.Serialization
Imports System.IO

Imports GdPicture9
Imports System.Windows.Input
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Markup

Partial Public Class UserControlBotonesArchivoCopias
    Inherits UserControl

    ''' <summary>
    ''' Main must be set before any button is used, since every handler dereferences it without a
    ''' check.
    ''' </summary>
    Public Property Main As MainWindow

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Restaurar la posición de los expanders de la lista de opciones
        RestoreExpandersPosition()

    End Sub

#Region "Funciones comunes"

    ''' <summary>
    ''' Printing only happens when a file is loaded. The print job name carries IdExpediente.
    ''' </summary>
    Private Sub ImprimirImagen_Click(sender As Object, e As RoutedEventArgs)
        Try

            'Si no hay imagen cargada, regresar
            If String.IsNullOrEmpty(Main.ArchivoCargado) Then
                Exit Sub
            End If

            Main.VisorGDPicture.PrintSetShowPrintingProgress(True)
            Main.VisorGDPicture.PrintSetDocumentName("GarmeVia Lexnet:" + SolicitarNombreHelper.IdExpediente)
            Main.VisorGDPicture.PrintSetAlignment(PrintAlignment.PrintAlignmentCenter)
            Main.VisorGDPicture.PrintDialogFit()

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString())
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Return
        End Try
    End Sub

    'Archivo
    Private Sub AbrirDocumentoButton_Click(sender As Object, e As RoutedEventArgs)

        ' The guard fires when pages were added or an unprocessed PDF still exists, meaning work
        ' was not published. The default answer is Yes, which cancels the open. Answering No
        ' discards that work once another file has been chosen in the file picker.
        Dim descartarCambios As Boolean = False
        If (Main.SeHanAgregadoPaginas OrElse System.IO.File.Exists(SolicitarNombreHelper.RutaPdfSalidaSinProcesar)) Then
            Dim resultadoConfirmEject As MessageBoxResult = MessageBox.Show("No ha procesado el documento. Si abre otro documento, podrá peder los cambios realizados, o no tendrá copia el documento en el expediente. ¿Desea Cancelar Abrir Documento?", "¿Desea Cancelar Abrir Documento?", MessageBoxButton.YesNo, MessageBoxImage.Question, System.Windows.MessageBoxResult.Yes)
            'Si indica que desea cancelar, salir
            If (resultadoConfirmEject = MessageBoxResult.Yes) Then
                Exit Sub
            End If

            descartarCambios = True
        End If


        Try
            Main.NotificacionText.Content = "Abriendo Documento"
            Main.NotificacionText.Refresh()
            Main.NotificacionText.UpdateLayout()

            Main.Cursor = Cursors.Wait

            'Selecciona el archivo dibujo solo con la carpeta GarmeVia y la extensión TIF
            Dim archivo As String
            archivo = MainWindowsFilesHelper.SeleccionarArchivoGarmeVia(".TIF")

            'Salir si el archivo seleccionado está vacío
            If (archivo = "") Then
                ' Cancelling the picker leaves the current document loaded, because the viewer is
                ' only unloaded further down.
                Main.Effect = Nothing
                Main.NotificacionText.Content = ""
                Main.NotificacionText.Refresh()
                Main.NotificacionText.UpdateLayout()
                Main.Cursor = Cursors.Arrow
                Exit Sub
            End If

            If descartarCambios Then
                'Eliminar el archivo original
                If (Not String.IsNullOrEmpty(Main.ArchivoCargado) AndAlso System.IO.File.Exists(Main.ArchivoCargado) AndAlso Main.TipoArchivoOriginal <> EnumFormatosImagen.Indefinido) Then

                    ' The file is deleted permanently rather than sent to the Recycle Bin, and only
                    ' when the original type is known.
                    My.Computer.FileSystem.DeleteFile(Main.ArchivoCargado, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)

                End If

                'Eliminar el PDF sin procesar
                If (Not String.IsNullOrEmpty(SolicitarNombreHelper.RutaPdfSalidaSinProcesar) AndAlso System.IO.File.Exists(SolicitarNombreHelper.RutaPdfSalidaSinProcesar) AndAlso SolicitarNombreHelper.RutaPdfSalidaSinProcesar.ToLower() <> SolicitarNombreHelper.RutaDocumentolOriginal.ToLower()) Then

                    ' This deletion is skipped when the unprocessed PDF is the original document
                    ' itself, compared ignoring case, so declining to cancel never destroys the
                    ' original.
                    My.Computer.FileSystem.DeleteFile(SolicitarNombreHelper.RutaPdfSalidaSinProcesar, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)

                End If
            End If

            'Especificar que no hay páginas agregadas todavía
            Main.SeHanAgregadoPaginas = False

            'Descargar el documento actualmente cargado
            If (Main.CurrentImage > 0) Then
                Main.DescargarViewer()
            End If

            ' Names are reset before loading so the new document does not inherit the previous
            ' case names.
            SolicitarNombreHelper.InicializarVariablesNombres()

            'Esta al abrir otro documento, se entiende que debe quedar sin firmar originalmente y sin cambios
            Main.PDFOriginalEstaFirmado = False

            'Cargar el archivo seleccionado
            Main.CargarDocumento(archivo, True, True)

        Catch ex As Exception
            Main.Cursor = Cursors.Arrow
            Main.NotificacionText.Content = ""
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString())
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Return
        End Try
        Main.Cursor = System.Windows.Input.Cursors.Arrow

    End Sub

    Private Sub EliminarDocumentosButton_Click(sender As Object, e As RoutedEventArgs)

        Dim cancelarEliminacion As Boolean = False
        Try
            ' CurrentImage below 1 means nothing is loaded. The confirmation below defaults to No.
            If Main.CurrentImage < 1 Then
                Exit Sub
            End If

            Dim resultadoConfirmEject As MessageBoxResult = MessageBox.Show("¿Está seguro de eliminar el documento.?" & vbCrLf & SolicitarNombreHelper.RutaDocumentolOriginal, "Confirme. Eliminar Documento", MessageBoxButton.YesNo, MessageBoxImage.Question, System.Windows.MessageBoxResult.No)
            'Si indica que no quiere eliminarlo, salir
            If resultadoConfirmEject = MessageBoxResult.No Then
                Exit Sub
            End If

            'Descargar el documento actualmente cargado
            Main.DescargarViewer()

            Main.SeHanAgregadoPaginas = False

            ' The viewer is unloaded before any file is removed. ArchivoCargado is only cleared
            ' after all three deletions succeed, so if one throws it still holds its path. The
            ' catch then reloads that file, and the user is not left with an empty viewer.
            Try

                'Eliminar el archivo original
                If (Not String.IsNullOrEmpty(Main.ArchivoCargado) AndAlso System.IO.File.Exists(Main.ArchivoCargado)) Then

                    ' The loaded file and the processed PDF go to the Recycle Bin and can be
                    ' recovered. The unprocessed intermediate PDF below is deleted permanently.
                    My.Computer.FileSystem.DeleteFile(Main.ArchivoCargado, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)

                End If

                'Eliminar el PDF sin Procesar
                If Not String.IsNullOrEmpty(SolicitarNombreHelper.RutaPdfSalidaSinProcesar) AndAlso System.IO.File.Exists(SolicitarNombreHelper.RutaPdfSalidaSinProcesar) Then

                    My.Computer.FileSystem.DeleteFile(SolicitarNombreHelper.RutaPdfSalidaSinProcesar, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)

                End If

                'Eliminar el PDF Procesado
                If Not String.IsNullOrEmpty(SolicitarNombreHelper.RutaDocumentolOriginal) AndAlso System.IO.File.Exists(SolicitarNombreHelper.RutaDocumentolOriginal) Then

                    My.Computer.FileSystem.DeleteFile(SolicitarNombreHelper.RutaDocumentolOriginal, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)

                End If

                Main.ArchivoCargado = String.Empty

                e.Handled = True

            Catch ex As Exception

                'Si no se ha podido eliminar el archivo temporal y existe, cargarlo de nuevo
                If Not String.IsNullOrEmpty(Main.ArchivoCargado) Then

                    Main.CargarDocumento(Main.ArchivoCargado, False, False)

                End If

                e.Handled = True
            End Try

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString())
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            e.Handled = True
            Return
        End Try

    End Sub

    Private Sub GuardarDocumento_Click(sender As Object, e As RoutedEventArgs)

        Try

            Main.GuardarCambios()

            e.Handled = True

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString())
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Return
        End Try
    End Sub

#End Region

#Region "Funciones Procesar"

    'Procesar
    Private Sub Aplicar_Todo_Click(sender As Object, e As RoutedEventArgs)

        Try
            ' Processing is aborted when a visible signature must be placed by hand and no
            ' rectangle has been drawn yet. In that case the validation brings up the page to draw
            ' on.
            If Not ValidarSiFirmaManual() Then Return

            Main.progressBar.Visibility = Visibility.Visible
            Main.Cursor = Cursors.Wait
            Main.progressBar.Refresh()

            BotonesPrincipalesHelper.ProcesarTodo(Main)

            ' This flag is cleared so that Procesar accepts the new unprocessed PDF.
            Main.SeHanAgregadoPaginas = False

        Catch ex As Exception
            Main.progressBar.Visibility = Visibility.Hidden
            Main.Cursor = Cursors.Arrow
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString())
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Return
        End Try

        ' Display errors are ignored so the progress bar and cursor are restored even when showing
        ' the result fails.
        Try
            Main.ShowBitmap()

            Main.VisorGDPicture.DisplayFirstPage()
        Catch ex As Exception

        End Try

        Main.progressBar.Visibility = Visibility.Hidden

        Main.Cursor = System.Windows.Input.Cursors.Arrow

        e.Handled = True

    End Sub

    Private Sub Aplicar_Procesos_Click(sender As Object, e As RoutedEventArgs)

        Try

            If Not ValidarSiFirmaManual() Then Return

            Main.progressBar.Visibility = Visibility.Visible
            Main.Cursor = Cursors.Wait

            ' Settings are saved before the run, so the chosen options are stored even if
            ' processing throws.
            PrincipalSettings.Default.Save()

            BotonesPrincipalesHelper.aplicarProcesosImagen(Main, True)

            Main.ShowBitmap()
            Main.VisorGDPicture.DisplayFirstPage()

        Catch ex As Exception
            Main.progressBar.Visibility = Visibility.Hidden
            Main.Cursor = Cursors.Arrow
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString())
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Return
        End Try

        ' Reached only when processing succeeded, because an exception returns before these
        ' resets.
        Main.SeHanAgregadoPaginas = False
        Main.progressBar.Visibility = Visibility.Hidden
        Main.Cursor = Cursors.Arrow

        e.Handled = True

    End Sub


    Private Sub Procesar_Click(sender As Object, e As RoutedEventArgs)

        Try

            PrincipalSettings.Default.Save()

            'Si no se ha procesado, mostrarle el warning y salir
            If Not System.IO.File.Exists(SolicitarNombreHelper.RutaPdfSalidaSinProcesar) Then
                MessageBox.Show("No ha aplicado los procesos para obtener el documento PDF/A resultante. Pulse en Aplicar Procesos o en Aplicar Todo.", "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
                Exit Sub
            End If

            If (Main.SeHanAgregadoPaginas) Then
                MessageBox.Show("Se han agregado páginas y no ha aplicado los procesos para obtener el documento PDF/A resultante. Pulse en Aplicar Procesos o en Aplicar Todo.", "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
                Exit Sub
            End If


            'Llamar al Wrapper procesar 
            If PrincipalSettings.Default.NoIndexarGarmeVia Then
                SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia = SolicitarNombreHelper.SolcitarDocumentoComo()

                'Si no se indica ruta y nombre de documento
                If String.IsNullOrEmpty(SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia) Then
                    Exit Sub
                End If

                'Si ya existe el documento de salida, eliminarlo primero
                If IO.File.Exists(SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia) Then
                    ' Rename below raises an error when the destination exists, so an existing
                    ' file at the chosen path is sent to the Recycle Bin first. After the rename,
                    ' the file at RutaPdfSalidaSinProcesar no longer exists on disk.
                    My.Computer.FileSystem.DeleteFile(SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                End If

                'Renombrar el documento de salida sin procesar creado para que sea el definitivo procesado
                Rename(SolicitarNombreHelper.RutaPdfSalidaSinProcesar, SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia)

                'Si el documento original está en la ruta definitiva, eliminarlo 
                If SolicitarNombreHelper.RutaOriginalEnSinProcesar Then

                    'Eliminar el archivo original
                    If System.IO.File.Exists(SolicitarNombreHelper.RutaDocumentolOriginal) Then

                        My.Computer.FileSystem.DeleteFile(SolicitarNombreHelper.RutaDocumentolOriginal, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)

                    End If
                End If

            Else
                Dim nombreSinProcesarDefinitivo As String = String.Empty


                'Si indica que va en una carpeta diferente al expediente procesado y no se ha indicado la ruta definitiva todavía tras aplicar procesos, indicarla
                If (PrincipalSettings.Default.NoSolicitarNombre AndAlso String.IsNullOrEmpty(SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia)) OrElse String.IsNullOrEmpty(SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia) Then

                    ' This prompt runs whenever RutaDocumentoProcesadoGarmeVia is empty.
                    ' NoSolicitarNombre never causes it on its own, because the second operand of
                    ' OrElse covers every case the first one does. When a path was already set,
                    ' nombreSinProcesarDefinitivo stays empty and the unprocessed file is not
                    ' renamed later.
                    SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia = ntnGarmeViaV3.clsGarmeVia.SolicitarNombreNtn(SolicitarNombreHelper.IdExpediente, "", 1)

                    'Si no se indica ruta y nombre de documento
                    If String.IsNullOrEmpty(SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia) Then
                        Exit Sub
                    End If

                    ' The name is taken before ".pdf" is appended, so
                    ' NombreDocumentoCompletoGarmeVia carries no extension. For a returned
                    ' "C:\Exp\12\Escritura" it becomes "Escritura", and the target path becomes
                    ' "C:\Exp\12\Escritura.pdf".
                    SolicitarNombreHelper.NombreDocumentoCompletoGarmeVia = System.IO.Path.GetFileName(SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia)

                    'Añadirle la extensión PDF
                    SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia = SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia + ".pdf"

                    'Componer el nombre definitivo del documento sin procesar
                    nombreSinProcesarDefinitivo = SolicitarNombreHelper.FormatearDocumentoSinProcesar(SolicitarNombreHelper.NombreDocumentoCompletoGarmeVia) + ".pdf"

                End If


                'Si ya existe el documento el documento, preguntar si se reemplaza
                If Not String.IsNullOrEmpty(SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia) AndAlso System.IO.File.Exists(SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia) Then

                    'Guardar los valores actuales por si se cancela la selección de otro nombre
                    Dim rutaTmp = SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia
                    ' These four values are restored if the user cancels the name prompt inside
                    ' the loop below. An abandoned rename then leaves the earlier target and names
                    ' untouched, and nothing is copied.
                    Dim expedienteTmp = SolicitarNombreHelper.IdExpediente
                    Dim nombreDocumentoGarmeViaTmp = SolicitarNombreHelper.NombreDocumentoGarmeVia
                    Dim nombreDocumentoCompletoTmp = SolicitarNombreHelper.NombreDocumentoCompletoGarmeVia

                    ' The default button is Yes. Answering Yes keeps the path, and the copy below
                    ' overwrites the existing file.
                    Dim resultadoConfirmEject As MessageBoxResult = MessageBox.Show("El documento a procesar ya existe. ¿Desea Reemplazarlo?." & vbCrLf & SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia, "Documento existente. ¿Sobreescribir?", MessageBoxButton.YesNo, MessageBoxImage.Question, System.Windows.MessageBoxResult.Yes)
                    'Si indica que no quiere reemplazarlo, solicitar otra ruta o salir
                    If resultadoConfirmEject = MessageBoxResult.Yes Then

                    Else

                        ' The loop repeats until the user picks a name that does not exist yet, or
                        ' agrees to overwrite it. An empty answer from the prompt aborts the whole
                        ' Procesar.
                        Dim rutaYNombreValidos As Boolean = False

                        'Sacar la ruta y el nombre del documento del que se quiere cambiar el proceso
                        While Not rutaYNombreValidos

                            'Si había que reemplazar, solicitar de nuevo un nombre
                            SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia = ntnGarmeViaV3.clsGarmeVia.SolicitarNombreNtn(SolicitarNombreHelper.IdExpediente, "", 1)

                            If String.IsNullOrEmpty(SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia) Then
                                SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia = rutaTmp
                                SolicitarNombreHelper.IdExpediente = expedienteTmp
                                SolicitarNombreHelper.NombreDocumentoGarmeVia = nombreDocumentoGarmeViaTmp
                                SolicitarNombreHelper.NombreDocumentoCompletoGarmeVia = nombreDocumentoCompletoTmp
                                Exit Sub
                            End If

                            SolicitarNombreHelper.NombreDocumentoCompletoGarmeVia = System.IO.Path.GetFileName(SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia)

                            'Añadirle la extensión PDF
                            SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia = SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia + ".pdf"

                            'Componer el nombre definitivo del documento sin procesar
                            nombreSinProcesarDefinitivo = SolicitarNombreHelper.FormatearDocumentoSinProcesar(SolicitarNombreHelper.NombreDocumentoCompletoGarmeVia) + ".pdf"

                            If System.IO.File.Exists(SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia) Then
                                resultadoConfirmEject = MessageBox.Show("El documento a procesar ya existe. ¿Desea Reemplazarlo?", "Documento existente. ¿Sobreescribir?", MessageBoxButton.YesNo, MessageBoxImage.Question, System.Windows.MessageBoxResult.Yes)

                                If resultadoConfirmEject = MessageBoxResult.Yes Then
                                    rutaYNombreValidos = True
                                    Exit While
                                End If
                            Else
                                rutaYNombreValidos = True
                                Exit While
                            End If

                        End While
                    End If

                End If

                'Copiar el archivo sin procesar a procesado, reemplazando si hace falta
                My.Computer.FileSystem.CopyFile(SolicitarNombreHelper.RutaPdfSalidaSinProcesar, SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia, True)

                'Si la ruta con el nombre del archivo sin procesar no se ha calculado como la ruta y nombre definitivo, renombrar el archivo sin procesar a definitivo
                If Not String.IsNullOrEmpty(nombreSinProcesarDefinitivo) AndAlso System.IO.Path.GetFileName(SolicitarNombreHelper.RutaPdfSalidaSinProcesar).ToLower() <> nombreSinProcesarDefinitivo.ToLower() Then

                    'Si ya existe un archivo con el nombre definitivo, eliminarlo antes de renombrar
                    If System.IO.File.Exists(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(SolicitarNombreHelper.RutaPdfSalidaSinProcesar), nombreSinProcesarDefinitivo)) Then
                        ' RenameFile fails when the target name already exists, so a file that
                        ' already has the final name is deleted permanently first. The rename
                        ' keeps the folder of RutaPdfSalidaSinProcesar and only changes the file
                        ' name. The copy above used overwrite True and left the unprocessed file
                        ' in place, which is why it can still be renamed here.
                        My.Computer.FileSystem.DeleteFile(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(SolicitarNombreHelper.RutaPdfSalidaSinProcesar), nombreSinProcesarDefinitivo), FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    End If

                    'Renombrar el documento de salida sin procesar creado para que sea el definitivo procesado
                    My.Computer.FileSystem.RenameFile(SolicitarNombreHelper.RutaPdfSalidaSinProcesar, nombreSinProcesarDefinitivo)

                End If

            End If

            Main.SeHaProcesado = True

            'Si el PDF original no es firmado, eliminar el archivo original de origen y el definitivo si tienen nombres y rutas diferentes
            If Not Main.PDFOriginalEstaFirmado Then

                'Eliminar el archivo original
                If (Not String.IsNullOrEmpty(Main.ArchivoCargado) AndAlso System.IO.File.Exists(Main.ArchivoCargado)) Then

                    ' This whole block is skipped when PDFOriginalEstaFirmado is True, so a signed
                    ' original is never removed here. The loaded file goes to the Recycle Bin, not
                    ' permanent deletion.
                    My.Computer.FileSystem.DeleteFile(Main.ArchivoCargado, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)

                End If

                ' The original is removed only when it is a different file from the unprocessed
                ' PDF, compared ignoring case as Windows paths are. Its type must also be known,
                ' that is, not Indefinido.
                If SolicitarNombreHelper.RutaOriginalEnSinProcesar AndAlso SolicitarNombreHelper.RutaDocumentolOriginal.ToLower() <> SolicitarNombreHelper.RutaPdfSalidaSinProcesar.ToLower() Then
                    'Eliminar el archivo original
                    If (System.IO.File.Exists(SolicitarNombreHelper.RutaDocumentolOriginal) AndAlso Main.TipoArchivoOriginal <> EnumFormatosImagen.Indefinido) Then

                        My.Computer.FileSystem.DeleteFile(SolicitarNombreHelper.RutaDocumentolOriginal, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)

                    End If
                End If
            End If

            'Visualizar el documento
            If PrincipalSettings.Default.VisualizarDocumento Then
                'Diplay the PDF file
                Process.Start(SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia)

            ElseIf PrincipalSettings.Default.VisualizarExpediente Then
                'Mostrar el expediente procesado con el visor Reader
                Dim RutaReaderPane = Path.Combine(My.Application.Info.DirectoryPath, "DraveZa.exe")
                ' Only the first enabled option among VisualizarDocumento, VisualizarExpediente
                ' and VisualizarCarpetaExp takes effect. Opening the PDF path directly relies on
                ' the shell's file association. The path passed to the reader is wrapped in quotes
                ' so that spaces do not split it into several arguments.
                Process.Start(RutaReaderPane, """" + SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia + """")

            ElseIf PrincipalSettings.Default.VisualizarCarpetaExp Then
                'Abrir el explorador con la carpeta del expediente
                Dim rutaCarpetaExpediente = Path.GetDirectoryName(SolicitarNombreHelper.RutaDocumentoProcesadoGarmeVia)
                Process.Start("Explorer.exe", rutaCarpetaExpediente)
            End If

            'Cerrar la aplicación tras indexar documento
            'Eliminar automáticamente los archivos temporales resultantes de preview
            If Not PrincipalSettings.Default.NoCerrarAlProcesar Then

                ' With NoCerrarAlProcesar off, the window closes and the application shuts down
                ' right after publishing. Otherwise the state below is reset so another document
                ' can be opened.
                Main.Close()
                ' Exit the Application
                Application.Current.Shutdown()

            Else

                'Descargar el documento procesado 
                Main.DescargarViewer()

                Main.PageCounter.Text = "0"
                Main.TotalPage.Text = "0"
                Main.ArchivoCargado = ""
                Main.NumTotalPaginasImagen = 0
                Main.SeHanAgregadoPaginas = False
                Main.SeHaProcesado = False
                ' Clearing this path matters. Abrir Documento and Procesar test File.Exists on it,
                ' and File.Exists returns False for an empty string, so neither treats the
                ' published document as still pending.
                SolicitarNombreHelper.RutaPdfSalidaSinProcesar = ""
                Main.PDFOriginalEstaFirmado = False

                'Se reinician los nombres
                SolicitarNombreHelper.InicializarVariablesNombres()

                'Deshabilitar botones de acciones
                Main.DeshabilitarbotonesAcciones()

                ' InicializarVariablesNombres has just run, so the title shows the reset name, not
                ' the published one.
                Main.Title = "Lorvivex - GarmeVia Preview - " + SolicitarNombreHelper.NombreDocumentoCompletoGarmeVia

            End If

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString())
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Return
        End Try

    End Sub


    'Mejoras de Imagen
    Private Sub Aplicar_Mejoras_Imagen_Click(sender As Object, e As RoutedEventArgs)
        Try
            PrincipalSettings.Default.Save()
            Dim seAplicoMejoraImagen = False

            'Si está cargado un documento sin TIF de origen (solo PDF), realizar los procesos directamente de salida
            If Main.CargadoSoloPDFSinTIF Then
                ' When only a PDF is loaded, the improvements run on the PDF itself, and the user
                ' is told if none is selected. With a source TIF, the helper reports whether
                ' anything was applied, and the confirmation is shown only in that case.
                Dim ntnProcesosdeImagenPdf = New ntnProcesosdeImagenPDF

                If (Not ntnProcesosdeImagenPdf.SeTieneAplicarProcMejoraImagenPDF()) Then
                    MessageBox.Show("Procesos de mejora de imágen no seleccionados.", "Aplicadas mejoras de imágen", MessageBoxButton.OK, MessageBoxImage.Information)
                    Exit Sub
                End If

                ntnProcesosdeImagenPdf.Main = Main
                ntnProcesosdeImagenPdf.PDFCargadoAplicarCompConvSecuencial()

                seAplicoMejoraImagen = True
            Else
                'Si están cargados un PDF con TIF de origen, se hacen las mejoras de imágen con el TIF
                Dim procesosImagen = New ntnProcesosdeImagen

                procesosImagen.Main = Main
                seAplicoMejoraImagen = procesosImagen.AplicarMejorasImagenTodasPaginas()
            End If

            Main.progressBar.Visibility = Visibility.Hidden
            Main.Cursor = Cursors.Arrow

            If seAplicoMejoraImagen Then
                MessageBox.Show("Procesos de mejora de imágen seleccionados aplicados a todas las páginas", "Aplicadas mejoras de imágen", MessageBoxButton.OK, MessageBoxImage.Information)
            End If

            e.Handled = True


        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString())
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Return
        End Try
        Main.Cursor = System.Windows.Input.Cursors.Arrow
    End Sub

    'Páginas
    Private Sub Eliminar_Pagina_Click(sender As Object, e As RoutedEventArgs)
        Try
            Main.EliminarPagina()

            e.Handled = True
        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString())
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Return
        End Try

    End Sub

    Private Sub Agregar_Paginas_Escaner_Click(sender As Object, e As RoutedEventArgs)
        Try

            If AgregarDesdeEscanerHelper.AgregarDesdeEscanerArchivo(Main) Then
                'Especificar como agregadas páginas
                Main.SeHanAgregadoPaginas = True

                ' The unprocessed PDF no longer contains the added pages, so it is deleted.
                ' Together with SeHanAgregadoPaginas, this makes Procesar refuse until the
                ' processes are applied again.
                If System.IO.File.Exists(SolicitarNombreHelper.RutaPdfSalidaSinProcesar) Then
                    System.IO.File.Delete(SolicitarNombreHelper.RutaPdfSalidaSinProcesar)
                    Main.EliminarObjetoInformativoSalida()
                End If
            End If

            e.Handled = True

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString())
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Return
        End Try

        Main.progressBar.Visibility = Visibility.Hidden
        Main.Cursor = Cursors.Arrow

        Main.NotificacionText.Content = ""
        Main.NotificacionText.Refresh()
        Main.NotificacionText.UpdateLayout()

        e.Handled = True
    End Sub

    Private Sub Restaurar_Click(sender As Object, e As RoutedEventArgs)
        Try
            'Especificar que ya no hay páginas agregadas nuevas pendientes de guardar o procesar
            Main.SeHanAgregadoPaginas = False

            Main.DeshacerTodosCambios()

            'Especificar que ya no se ha realizado ningún proceso
            Main.SeHaProcesado = False

            e.Handled = True
        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString())
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Return
        End Try
    End Sub

    Private Sub RenombrarDocumento_Click(sender As Object, e As RoutedEventArgs)
        Try
            If (SolicitarNombreHelper.SolictarNombreGarmeVia(True, False)) Then
                Main.Title = "Lorvivex - GarmeVia Preview - " + SolicitarNombreHelper.NombreDocumentoCompletoGarmeVia
            End If

        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString())
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Return
        End Try
    End Sub

#End Region

    Private Sub chkOCR_Click(sender As Object, e As RoutedEventArgs)
        Try

            ' IsChecked is a nullable Boolean. This two-state box always holds True or False after
            ' a click, so reading Value does not throw. The warning only concerns turning OCR on
            ' for originals that already carry OCR text.
            If Not IsNothing(chkOCR) AndAlso chkOCR.IsChecked.Value Then
                If (Main.TipoArchivoOriginal = EnumFormatosImagen.PDF_A_OCR OrElse Main.TipoArchivoOriginal = EnumFormatosImagen.PDF_OCR) Then
                    Dim resultadoConfirmEject As MessageBoxResult = MessageBox.Show("El documento original ya tiene Texto. No se recomienda realizar OCR. ¿Prefiere usted cancelar este proceso?. ", "PDF ya tiene hecho OCR. ¿Cancelar?", MessageBoxButton.YesNo, MessageBoxImage.Question, System.Windows.MessageBoxResult.Yes)
                    'Si indica que prefiere cancelar, desactivar el OCR
                    If resultadoConfirmEject = MessageBoxResult.Yes Then
                        ' The default answer is Yes. Only the OCR setting is changed; the box is
                        ' refreshed here rather than unchecked directly.
                        PrincipalSettings.Default.OCR = False

                        chkOCR.Refresh()
                    End If

                End If
            End If
        Catch ex As Exception
            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString())
            MessageBox.Show(ex.Message, "Lorvivex. DigiPreview", MessageBoxButton.OK, MessageBoxImage.Information)
            Return
        End Try
    End Sub

#Region "Guardar Posición de Expanders"

    ''' <summary>
    ''' This is called from the constructor after InitializeComponent, when the named expanders
    ''' exist. Changing IsExpanded here raises the matching Expanded or Collapsed handler, which
    ''' saves the same value again.
    ''' </summary>
    Public Sub RestoreExpandersPosition()
        ExpArchivo.IsExpanded = PrincipalSettings.Default.ExpanderArchivoExpandido
        ExpMejoraImagen.IsExpanded = PrincipalSettings.Default.ExpanderMejorarImagen
        ExpMejoraImagenAvanzadas.IsExpanded = PrincipalSettings.Default.ExpanderAvanzadoIsExpanded
        ExpMejoraImagenBasicas.IsExpanded = PrincipalSettings.Default.ExpanderBasicasIsExpanded
        ExpProcesos.IsExpanded = PrincipalSettings.Default.ExpanderProcesosIsExpanded
        ExpPaginas.IsExpanded = PrincipalSettings.Default.ExpanderPaginasIsExpanded
    End Sub

    Private Sub ExpArchivo_Expanded(sender As Object, e As RoutedEventArgs)
        PrincipalSettings.Default.ExpanderArchivoExpandido = True
        PrincipalSettings.Default.Save()
        e.Handled = True
    End Sub

    Private Sub ExpArchivo_Collapsed(sender As Object, e As RoutedEventArgs)
        PrincipalSettings.Default.ExpanderArchivoExpandido = False
        PrincipalSettings.Default.Save()
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Expanded and Collapsed are bubbling events, and ExpMejoraImagenBasicas and
    ''' ExpMejoraImagenAvanzadas sit inside ExpMejoraImagen. Every handler therefore marks the event
    ''' handled. Without that, toggling an inner expander would also run the outer expander's
    ''' handler and overwrite ExpanderMejorarImagen, for example saving it as collapsed while it
    ''' stays open.
    ''' </summary>
    Private Sub ExpMejoraImagen_Expanded(sender As Object, e As RoutedEventArgs)
        PrincipalSettings.Default.ExpanderMejorarImagen = True
        PrincipalSettings.Default.Save()
        e.Handled = True
    End Sub

    Private Sub ExpMejoraImagen_Collapsed(sender As Object, e As RoutedEventArgs)
        PrincipalSettings.Default.ExpanderMejorarImagen = False
        PrincipalSettings.Default.Save()
        e.Handled = True
    End Sub

    Private Sub ExpMejoraImagenAvanzadas_Expanded(sender As Object, e As RoutedEventArgs)
        PrincipalSettings.Default.ExpanderAvanzadoIsExpanded = True
        PrincipalSettings.Default.Save()
        e.Handled = True
    End Sub

    Private Sub ExpMejoraImagenAvanzadas_Collapsed(sender As Object, e As RoutedEventArgs)
        PrincipalSettings.Default.ExpanderAvanzadoIsExpanded = False
        PrincipalSettings.Default.Save()
        e.Handled = True
    End Sub

    Private Sub ExpProcesos_Expanded(sender As Object, e As RoutedEventArgs)
        PrincipalSettings.Default.ExpanderProcesosIsExpanded = True
        PrincipalSettings.Default.Save()
        e.Handled = True
    End Sub

    Private Sub ExpProcesos_Collapsed(sender As Object, e As RoutedEventArgs)
        PrincipalSettings.Default.ExpanderProcesosIsExpanded = False
        PrincipalSettings.Default.Save()
        e.Handled = True
    End Sub


    Private Sub ExpPaginas_Expanded(sender As Object, e As RoutedEventArgs)
        PrincipalSettings.Default.ExpanderPaginasIsExpanded = True
        PrincipalSettings.Default.Save()
        e.Handled = True
    End Sub

    Private Sub ExpPaginas_Collapsed(sender As Object, e As RoutedEventArgs)
        PrincipalSettings.Default.ExpanderPaginasIsExpanded = False
        PrincipalSettings.Default.Save()
        e.Handled = True
    End Sub

    Private Sub ExpMejoraImagenBasicas_Collapsed(sender As Object, e As RoutedEventArgs)
        PrincipalSettings.Default.ExpanderBasicasIsExpanded = False
        PrincipalSettings.Default.Save()
        e.Handled = True
    End Sub

    Private Sub ExpMejoraImagenBasicas_Expanded(sender As Object, e As RoutedEventArgs)
        PrincipalSettings.Default.ExpanderBasicasIsExpanded = True
        PrincipalSettings.Default.Save()
        e.Handled = True
    End Sub

#End Region

#Region "Validación firma manual"

    ''' <summary>
    ''' Returns False, and the caller stops, only when Firmar, FirmaVisible and PosFirmaManual are
    ''' all set and no rectangle is drawn on the viewer. Otherwise, when a rectangle exists, its
    ''' position and size in inches and the current page number are stored in
    ''' ntnGarmeViaV3.CoordFirmaManual.
    ''' </summary>
    Public Function ValidarSiFirmaManual() As Boolean
        Dim puedeFirmar = True

        'Si se va a firmar en modo manual (no se han pasado parámetros de coordenadas), validar que se ha seleccionado rectángulo
        If PrincipalSettings.Default.Firmar AndAlso PrincipalSettings.Default.FirmaVisible AndAlso PrincipalSettings.Default.PosFirmaManual Then
            If Not Main.VisorGDPicture.IsRect() Then
                MessageBox.Show("Ha indicado Dibujar la firma visible en la posición indicada por usted. Dibuje un rectángulo sobre la zona donde quiere hacer la firma visible", "Seleccione zona rectángulo de Firma", MessageBoxButton.OK, MessageBoxImage.Information)
                Main.PunteroSelection.IsChecked = True

                'Mostrar la página donde se va a seleccionar la firma
                If PrincipalSettings.Default.PagFirmaPrimera Then
                    Main.VisorGDPicture.DisplayFirstPage()
                ElseIf PrincipalSettings.Default.PagFirmaUltima Then
                    Main.VisorGDPicture.DisplayLastPage()
                ElseIf PrincipalSettings.Default.PagFirmaFija Then
                    ' The fixed page is capped at the last page. For example, PagFirmaFijaNumero 7
                    ' on a document whose TotalPage shows 5 sets the counter to 5. The comparison
                    ' converts TotalPage.Text to a number.
                    If PrincipalSettings.Default.PagFirmaFijaNumero > Main.TotalPage.Text Then
                        Main.PageCounter.Text = Main.TotalPage.Text
                    Else
                        Main.PageCounter.Text = PrincipalSettings.Default.PagFirmaFijaNumero.ToString()
                    End If
                End If

                puedeFirmar = False
            Else
                ' The page is taken from CurrentPage, so the rectangle must be drawn on the page
                ' that is to carry the signature.
                Main.VisorGDPicture.GetRectCoordinatesOnDocumentInches(ntnGarmeViaV3.CoordFirmaManual.CoordHorizontal, ntnGarmeViaV3.CoordFirmaManual.CoordVertical, ntnGarmeViaV3.CoordFirmaManual.Ancho, ntnGarmeViaV3.CoordFirmaManual.Alto)
                ntnGarmeViaV3.CoordFirmaManual.NumPaginaFirma = Main.VisorGDPicture.CurrentPage
            End If
        End If

        Return puedeFirmar
    End Function

#End Region


End Class
