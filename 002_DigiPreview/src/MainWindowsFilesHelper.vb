' Shows the standard Windows file and folder dialogs and returns the chosen path as a string,
' where an empty string means cancel or failure. Exceptions are caught and shown in a message box
' instead of being passed to the caller. The file dialog takes its type filter from
' FiltroTiposImagenesCompatibles.
Imports System.Windows

Module MainWindowsFilesHelper


    ''' <summary>
    ''' Starts in the unprocessed-images folder given by RepositorioGarmeViaHelper. On OK, double
    ''' quotes are stripped, and a bare name without any backslash gets the current directory put in
    ''' front. For example, scan.tif with current directory C:\Data becomes C:\Data\scan.tif.
    ''' </summary>
    Public Function SeleccionarArchivoGarmeVia(Optional TipoDefecto As String = ".TIF") As String
        SeleccionarArchivoGarmeVia = String.Empty
        Try
            Dim RutaDocUnidos As String
            Dim strRutaArchivo = String.Empty
            RutaDocUnidos = RepositorioGarmeViaHelper.RutaCarpetaImagenesSinProcesar()

            Dim GarmeViaOpenFileDialog As New System.Windows.Forms.OpenFileDialog
            GarmeViaOpenFileDialog.InitialDirectory = RutaDocUnidos
            Dim strDocOut As Object
            Dim strCurrentPath As Object
            GarmeViaOpenFileDialog.Filter = FiltroTiposImagenesCompatibles()

            If GarmeViaOpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                strDocOut = Replace(GarmeViaOpenFileDialog.FileName, Chr(34), "")
                ' Adds the separator only when it is missing, so the joined path never gets a
                ' doubled backslash.
                If CurDir().EndsWith("\") = False Then
                    strCurrentPath = CurDir() & "\"
                Else
                    strCurrentPath = CurDir()
                End If

                If InStr(1, strDocOut, "\") = 0 Then

                    strDocOut = strCurrentPath & strDocOut
                End If
                strRutaArchivo = strDocOut
            End If


            Return strRutaArchivo
        Catch ex As Exception

            SeleccionarArchivoGarmeVia = String.Empty
            MessageBox.Show("No se ha podido completar el comando. Error: " & ex.Message, _
                "Error Seleccionar Archivo", _
                MessageBoxButton.OK, MessageBoxImage.Asterisk)

        End Try

    End Function

    Public Function SeleccionarCarpeta(RutaDocUnidos As String, Optional strTituloVentana As String = "Seleccionar Carpeta") As String
        SeleccionarCarpeta = String.Empty
        Try

            Dim strRutaCarprta As String = String.Empty
            Dim result As System.Windows.Forms.DialogResult
            ' SelectedPath is read inside the Using block, before the dialog is disposed. It is
            ' returned only when the user pressed OK; otherwise the result stays empty.
            Using FolderBrowserDialog As New System.Windows.Forms.FolderBrowserDialog()
                FolderBrowserDialog.Description = strTituloVentana
                FolderBrowserDialog.SelectedPath = RutaDocUnidos
                FolderBrowserDialog.ShowNewFolderButton = False
                result = FolderBrowserDialog.ShowDialog()
                strRutaCarprta = FolderBrowserDialog.SelectedPath
            End Using

            If result = Windows.Forms.DialogResult.OK Then
                SeleccionarCarpeta = strRutaCarprta
            End If
        Catch ex As Exception
            SeleccionarCarpeta = String.Empty
            MessageBox.Show("No se ha podido completar el comando. Error: " & ex.Message, _
            "Error Seleccionar Archivo", _
            MessageBoxButton.OK, MessageBoxImage.Asterisk)

        End Try
    End Function


    ''' <summary>
    ''' Builds the filter as description|pattern pairs. The combined PDF/TIF entry comes first, so
    ''' it is the one the dialog shows by default.
    ''' </summary>
    Public Function FiltroTiposImagenesCompatibles() As String
        FiltroTiposImagenesCompatibles = String.Empty
        FiltroTiposImagenesCompatibles = "Documentos PDF/TIF (*.tif;*.tiff;*.pdf)|*.tif;*.tiff;*.pdf|Imágenes Tiff (*.tif;*.tiff)|*.tif;*.tiff|Documentos PDF (*.pdf)|*.pdf|" & Chr(13) & Chr(10) & _
           "Imágenes Todas (*.tif;*.tiff;*.pdf;*.raw;*.pict;*.bmp;*.dib;*.rle;*.ico;*.emf;*.wmf;*.jpeg;*.jpg;*.jpe;*.jfif;*.png;*.pnm;*.ppm;*.pbm;*.pgm;*.pfm;*.rppm;*.rpgm;*.rpbm;*.pcx;*.xpm;*.xbm;*.wbmp;*.tga;*.sgi;*.psd;*.mng;*.jp2;*.j2k;*.jng;*.jbig2;*.iff;*.hdr;*.exr;*.dds)" & Chr(13) & Chr(10) & _
           "|*.tif;*.tiff;*.pdf;*.raw;*.pict;*.bmp;*.dib;*.rle;*.ico;*.emf;*.wmf;*.jpeg;*.jpg;*.jpe;*.jfif;*.png;*.pnm;*.ppm;*.pbm;*.pgm;*.pfm;*.rppm;*.rpgm;*.rpbm;*.pcx;*.xpm;*.xbm;*.wbmp;*.tga;*.sgi;*.psd;*.mng;*.jp2;*.j2k;*.jng;*.jbig2;*.iff;*.hdr;*.exr;*.dds"

    End Function


End Module
