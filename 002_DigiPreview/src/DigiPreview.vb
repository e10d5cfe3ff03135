' Holds three pieces used by the preview window: a WPF converter between Color and
' SolidColorBrush, helpers that read the configured image and case folders, and a module that
' keeps the naming state of the document being previewed. SolictarNombreGarmeVia fills that state
' in one of three ways: it parses the original file's name, uses a timestamp name, or asks through
' a name dialog. It then checks for a clash in the unprocessed folder. InicializarVariablesNombres
' clears the state so the next request asks again. Setting RutaDocumentolOriginal recomputes
' whether the original sits in the unprocessed folder, and SolcitarDocumentoComo uses that flag to
' pick its starting folder.
Imports System.Windows
Imports System.Windows.Data
Imports System.Windows.Media
Imports System.Globalization


''' <summary>
''' Convert wraps a Color in a new SolidColorBrush. ConvertBack goes the other way by parsing the
''' value's text, so it accepts any text ColorConverter understands, such as "Red" or "#FF0000".
''' </summary>
Public Class ColorsConverter
    Implements IValueConverter

    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.Convert
        ' The value must be a boxed Color; any other object type fails this cast with an
        ' exception.
        Dim convertedBrush As New SolidColorBrush(CType(value, Color))
        Return convertedBrush
    End Function

    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.ConvertBack
        ' Calling ToString on a null value throws. Text that ColorConverter cannot parse also
        ' throws here.
        Dim convertedColor As Color = CType(ColorConverter.ConvertFromString(value.ToString()), Color)
        Return convertedColor
    End Function

End Class

''' <summary>
''' Both path functions read a configured folder from ntnGarmeViaV3. When it is empty they warn the
''' user and return the empty string; otherwise they make sure the path ends in a backslash, so
''' callers can append a file name directly.
''' </summary>
Module RepositorioGarmeViaHelper
    Public Function RutaCarpetaImagenesSinProcesar() As String
        Dim res As String = String.Empty
        res = ntnGarmeViaV3.RutaSinProcesarGarmeVia()
        ' On an empty configuration the message box is shown and "" is returned, so callers have
        ' to check for an empty result themselves.
        If String.IsNullOrEmpty(res) Then
            MessageBox.Show("Vaya al configurador y asigne la Ruta de la carpeta de imagenes.", "Error de configuración", MessageBoxButton.OK, MessageBoxImage.Information)
            Return res
        End If
        ' The empty Then branch leaves an already terminated path alone. For example, "D:\Img"
        ' becomes "D:\Img\" and "D:\Img\" stays as it is.
        If Right(res, 1) = "\" Then
        Else
            res = res & "\"
        End If
        Return res
    End Function
    ''' <summary>
    ''' The path is passed through unchanged; the backslash is only added when the path is read
    ''' back.
    ''' </summary>
    Public Sub GuardarRutaCarpetaImagenesSinProcesar(RutaCarpeta As String)
        ntnGarmeViaV3.GuardarRutaSinProcesar(RutaCarpeta)
    End Sub
    Public Function RutaCarpetaExpedientes() As String
        Dim res As String = String.Empty
        res = ntnGarmeViaV3.RutaExpedietnesGarmeVia()
        If String.IsNullOrEmpty(res) Then
            MessageBox.Show("Vaya al configurador y asigne la Ruta de la carpeta de Expeditentes.", "Error de configuración", MessageBoxButton.OK, MessageBoxImage.Information)
            Return res
        End If
        If Right(res, 1) = "\" Then
        Else
            res = res & "\"
        End If
        Return res
    End Function
End Module

''' <summary>
''' These fields hold one shared set of naming state for the whole application, because a Module is
''' static. Every caller reads and writes the same values.
''' </summary>
Module SolicitarNombreHelper
    Private _IdExpediente As String
    Private _NombreDocumentoGarmeVia As String
    Private _RutaDocumentoProcesadoGarmeVia As String
    Private _NombreDocumentoCompletoGarmeVia As String
    Private _RutaPdfSalidaSinProcesar As String
    Private _RutaDocumentolOriginal As String = String.Empty
    ''' <summary>
    ''' A cached flag, recomputed each time RutaDocumentolOriginal is assigned.
    ''' </summary>
    Private _RutaOriginalEnSinProcesar As Boolean

    Public Property RutaDocumentolOriginal As String
        Get
            Return _RutaDocumentolOriginal
        End Get
        Set(value As String)
            _RutaDocumentolOriginal = value
            ' The value must not be Nothing, because DocumentoOriginalEstaEnSinProcesar calls
            ' ToLower on it.
            _RutaOriginalEnSinProcesar = DocumentoOriginalEstaEnSinProcesar(value)
        End Set
    End Property

    Public Property IdExpediente As String
        Get
            Return _IdExpediente
        End Get
        Set(value As String)
            _IdExpediente = value
        End Set
    End Property

    Public Property NombreDocumentoGarmeVia As String
        Get
            Return _NombreDocumentoGarmeVia
        End Get
        Set(value As String)
            _NombreDocumentoGarmeVia = value
        End Set
    End Property

    Public Property RutaDocumentoProcesadoGarmeVia As String
        Get
            Return _RutaDocumentoProcesadoGarmeVia
        End Get
        Set(value As String)
            _RutaDocumentoProcesadoGarmeVia = value
        End Set
    End Property

    Public Property NombreDocumentoCompletoGarmeVia As String
        Get
            Return _NombreDocumentoCompletoGarmeVia
        End Get
        Set(value As String)
            _NombreDocumentoCompletoGarmeVia = value
        End Set
    End Property

    Public Property RutaPdfSalidaSinProcesar As String
        Get
            Return _RutaPdfSalidaSinProcesar
        End Get
        Set(value As String)
            _RutaPdfSalidaSinProcesar = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning this directly overrides the derived flag until RutaDocumentolOriginal is set
    ''' again.
    ''' </summary>
    Public Property RutaOriginalEnSinProcesar As Boolean
        Get
            Return _RutaOriginalEnSinProcesar
        End Get
        Set(value As Boolean)
            _RutaOriginalEnSinProcesar = value
        End Set
    End Property

    ''' <summary>
    ''' Fills the naming state for the current document. It returns True when processing can go on.
    ''' It returns False when the user declines, when a re-request is cancelled, when a dialog is
    ''' cancelled while a case id exists, or when an error occurs. Vresolicitar forces the dialog
    ''' even if a processed name already exists, and on cancel it restores the earlier values.
    ''' </summary>
    Public Function SolictarNombreGarmeVia(Optional Vresolicitar As Boolean = False, Optional PDFyaFirmado As Boolean = False) As Boolean

        ' Return value for the path where the dialog was cancelled: True if the user chose to go
        ' on without a case id, False if a case id was already set.
        Dim bloq As Boolean
        bloq = True

        Dim ext As String
        ' Separator passed to ObtenerIdExpNombyval. It is "(" by default and changes to "_-" for
        ' names already in the unprocessed-folder format.
        ext = "("

        Try

            Dim RutaSinProcesar As String
            ' The folder is lowercased, so every path built from it below has a lowercase folder
            ' part. Path.Combine adds the separator if the path has none.
            RutaSinProcesar = ntnGarmeViaV3.RutaSinProcesarGarmeVia.ToLower()
            Dim Nomcandidato As String

            ' With both settings on, no dialog is shown and the file gets a name of the form
            ' yyyyMMdd-HHmmss.pdf. Two requests in the same second get the same name.
            If PrincipalSettings.Default.NoSolicitarNombre AndAlso PrincipalSettings.Default.NoIndexarGarmeVia Then
                Nomcandidato = Format(Now, "yyyyMMdd-HHmmss") & ".pdf"
                RutaDocumentoProcesadoGarmeVia = String.Empty
                IdExpediente = String.Empty
                NombreDocumentoGarmeVia = Nomcandidato
                NombreDocumentoCompletoGarmeVia = String.Empty
                RutaPdfSalidaSinProcesar = System.IO.Path.Combine(RutaSinProcesar, Nomcandidato)
                Return True
            End If


            ' Work is only done when no processed name exists yet or a re-request is asked for.
            ' Otherwise control falls through to the final Return True with the state unchanged.
            If String.IsNullOrEmpty(RutaDocumentoProcesadoGarmeVia) OrElse Vresolicitar = True Then

                Dim RutaAntProcesadoGarmeVia As String
                Dim IdExpAnt As String
                Dim NombreDocumentoGarmeViaAnt As String
                Dim NombreDocumentoComCompAnt As String
                Dim RutaPdfSalidSinProcAnt As String

                ' On a first request for a .pdf (the extension test ignores case), a name that
                ' already carries case data is parsed without a dialog. That means it contains "("
                ' or the "_-" … "-_" pair written by FormatearDocumentoSinProcesar.
                If (RutaDocumentolOriginal.Contains("(") OrElse (RutaDocumentolOriginal.Contains("_-") AndAlso RutaDocumentolOriginal.Contains("-_"))) AndAlso Vresolicitar = False AndAlso System.IO.Path.GetExtension(RutaDocumentolOriginal).ToUpper = ".PDF" Then
                    ' "(" takes precedence: if it is present, "(" is the separator even when "_-"
                    ' also appears.
                    If RutaDocumentolOriginal.Contains("(") = False Then
                        ext = "_-"
                        ntnGarmeViaV3.ObtenerIdExpNombyval(RutaDocumentolOriginal, IdExpediente, NombreDocumentoGarmeVia, ext, True)
                    Else
                        ntnGarmeViaV3.ObtenerIdExpNombyval(RutaDocumentolOriginal, IdExpediente, NombreDocumentoGarmeVia, ext, True)
                    End If

                    ' The processed name is built from IdExpediente and NombreDocumentoGarmeVia as
                    ' they stand after the parse above.
                    RutaDocumentoProcesadoGarmeVia = ntnGarmeViaV3.ConstruirNombreCompletoProcesado(IdExpediente, NombreDocumentoGarmeVia, "pdf", False, False)
                    NombreDocumentoCompletoGarmeVia = IO.Path.GetFileName(RutaDocumentolOriginal)
                    ' Example: original "Acta (12).pdf" gives the base "Acta (12)", which becomes
                    ' "Acta _-12-_" before filtering, and ".pdf" is then appended in the
                    ' unprocessed folder.
                    RutaPdfSalidaSinProcesar = System.IO.Path.Combine(RutaSinProcesar, FormatearDocumentoSinProcesar(IO.Path.GetFileNameWithoutExtension(NombreDocumentoCompletoGarmeVia)) & ".pdf")
                    Return True
                Else
                    ' Snapshot of the current state. It is restored if a re-request dialog is
                    ' cancelled.
                    RutaAntProcesadoGarmeVia = RutaDocumentoProcesadoGarmeVia
                    IdExpAnt = IdExpediente
                    NombreDocumentoGarmeViaAnt = NombreDocumentoGarmeVia
                    NombreDocumentoComCompAnt = NombreDocumentoCompletoGarmeVia
                    RutaPdfSalidSinProcAnt = RutaPdfSalidaSinProcesar
                End If

                ' NoSolicitarNombre on its own skips the dialog too, but only after the
                ' filename-parse branch above has had its chance.
                If PrincipalSettings.Default.NoSolicitarNombre Then

                    Nomcandidato = Format(Now, "yyyyMMdd-HHmmss") & ".pdf"
                    RutaDocumentoProcesadoGarmeVia = String.Empty
                    IdExpediente = String.Empty
                    NombreDocumentoGarmeVia = Nomcandidato
                    NombreDocumentoCompletoGarmeVia = String.Empty
                    RutaPdfSalidaSinProcesar = System.IO.Path.Combine(RutaSinProcesar, Nomcandidato)

                    Return True

                End If


                ' The name dialog. An empty result means it was cancelled.
                RutaDocumentoProcesadoGarmeVia = ntnGarmeViaV3.clsGarmeVia.SolicitarNombreObmeza(IdExpediente, "", 1)


                If String.IsNullOrEmpty(RutaDocumentoProcesadoGarmeVia) Then
                    ' A cancelled re-request restores the snapshot and returns False, so the
                    ' earlier name stays in effect.
                    If Vresolicitar Then
                        RutaDocumentoProcesadoGarmeVia = RutaAntProcesadoGarmeVia
                        IdExpediente = IdExpAnt
                        NombreDocumentoGarmeVia = NombreDocumentoGarmeViaAnt
                        NombreDocumentoCompletoGarmeVia = NombreDocumentoComCompAnt
                        RutaPdfSalidaSinProcesar = RutaPdfSalidSinProcAnt

                        Return False

                    End If
                    ' Without a case id the user chooses: No stops with False, Yes goes on with a
                    ' timestamp name and returns True.
                    If String.IsNullOrEmpty(IdExpediente) Then

                        If MessageBox.Show("¿Desea continuar abriendo el documento en GarmeVia Preview?", "¿Desea Continuar?", MessageBoxButton.YesNo, MessageBoxImage.Question) = MessageBoxResult.No Then
                            Return False

                        Else
                            bloq = True

                        End If


                    Else
                        ' Here a case id existed but the dialog was cancelled. The timestamp state
                        ' is still set, but the function returns False.
                        bloq = False

                    End If

                    ' Fallback state: a timestamp name with the case id cleared.
                    Nomcandidato = Format(Now, "yyyyMMdd-HHmmss") & ".pdf"
                    RutaDocumentoProcesadoGarmeVia = String.Empty
                    IdExpediente = String.Empty
                    NombreDocumentoGarmeVia = Nomcandidato
                    NombreDocumentoCompletoGarmeVia = String.Empty
                    RutaPdfSalidaSinProcesar = System.IO.Path.Combine(RutaSinProcesar, Nomcandidato)

                    Return bloq

                Else

                    ' The dialog result has no extension. The full name is taken before ".pdf" is
                    ' appended, so NombreDocumentoCompletoGarmeVia lacks the extension while
                    ' RutaDocumentoProcesadoGarmeVia has it.
                    ntnGarmeViaV3.ObtenerIdExpNombyval(RutaDocumentoProcesadoGarmeVia, IdExpediente, NombreDocumentoGarmeVia, "(", False)
                    NombreDocumentoCompletoGarmeVia = IO.Path.GetFileName(RutaDocumentoProcesadoGarmeVia)
                    RutaDocumentoProcesadoGarmeVia += ".pdf"
                    ' The base name is formatted before ".pdf" is added, so the 116-character cap
                    ' in FormatearDocumentoSinProcesar applies to the base only. Example: a dialog
                    ' result ending in "Acta (12)" gives "Acta _-12-_.pdf" in the unprocessed
                    ' folder, before filtering.
                    RutaPdfSalidaSinProcesar = System.IO.Path.Combine(RutaSinProcesar, FormatearDocumentoSinProcesar(NombreDocumentoCompletoGarmeVia) & ".pdf")

                    ' On a clash, Yes deletes the existing file at once so the new output can take
                    ' its path. No starts the loop that asks for another name.
                    If Not String.IsNullOrEmpty(RutaPdfSalidaSinProcesar) Then
                        If IO.File.Exists(RutaPdfSalidaSinProcesar) = True Then
                            If MessageBox.Show("El documento a procesar ya existe, en la carpeta sin procesar. ¿Desea Reemplazarlo?.", "Documento existente. ¿Sobreescribir?", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.Yes) = MessageBoxResult.Yes Then
                                ' The file is deleted permanently, not sent to the Recycle Bin,
                                ' and a UI appears only if the delete fails.
                                My.Computer.FileSystem.DeleteFile(RutaPdfSalidaSinProcesar, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                            Else


                                Dim NombreCorrecto As Boolean = False

                                ' Repeats until the user picks a free name or agrees to overwrite.
                                ' Cancelling inside the loop returns True in both cases: with a
                                ' timestamp name on a first request, or with the restored snapshot
                                ' on a re-request.
                                While NombreCorrecto = False
                                    RutaDocumentoProcesadoGarmeVia = ntnGarmeViaV3.clsGarmeVia.SolicitarNombreObmeza(IdExpediente, "", 1)

                                    If String.IsNullOrEmpty(RutaDocumentoProcesadoGarmeVia) Then
                                        If Not Vresolicitar Then
                                            Nomcandidato = Format(Now, "yyyyMMdd-HHmmss") & ".pdf"
                                            RutaDocumentoProcesadoGarmeVia = String.Empty
                                            IdExpediente = String.Empty
                                            NombreDocumentoGarmeVia = Nomcandidato
                                            NombreDocumentoCompletoGarmeVia = String.Empty
                                            RutaPdfSalidaSinProcesar = System.IO.Path.Combine(RutaSinProcesar, Nomcandidato)
                                        Else
                                            RutaDocumentoProcesadoGarmeVia = RutaAntProcesadoGarmeVia
                                            IdExpediente = IdExpAnt
                                            NombreDocumentoGarmeVia = NombreDocumentoGarmeViaAnt
                                            NombreDocumentoCompletoGarmeVia = NombreDocumentoComCompAnt
                                            RutaPdfSalidaSinProcesar = RutaPdfSalidSinProcAnt

                                        End If
                                        Return True

                                    End If

                                    ntnGarmeViaV3.ObtenerIdExpNombyval(RutaDocumentoProcesadoGarmeVia, IdExpediente, NombreDocumentoGarmeVia, "(", False)

                                    NombreDocumentoCompletoGarmeVia = IO.Path.GetFileName(RutaDocumentoProcesadoGarmeVia)
                                    RutaDocumentoProcesadoGarmeVia += ".pdf"
                                    RutaPdfSalidaSinProcesar = System.IO.Path.Combine(RutaSinProcesar, FormatearDocumentoSinProcesar(NombreDocumentoCompletoGarmeVia) & ".pdf")

                                    ' Answering No keeps the loop going and shows the dialog
                                    ' again; Yes deletes the file and leaves the loop.
                                    If IO.File.Exists(RutaPdfSalidaSinProcesar) = True Then
                                        If MessageBox.Show("El documento a procesar ya existe, en la carpeta sin procesar. ¿Desea Reemplazarlo?", "Documento existente. ¿Sobreescribir?", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.Yes) = MessageBoxResult.Yes Then
                                            My.Computer.FileSystem.DeleteFile(RutaPdfSalidaSinProcesar, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                                            Exit While
                                        End If
                                    Else
                                        ' The Exit While below ends the loop anyway, so the flag
                                        ' only records that a free name was found.
                                        NombreCorrecto = True
                                        Exit While
                                    End If
                                End While
                            End If
                        End If


                    End If


                End If

            End If
        Catch ex As Exception
            ' Every exception ends in a message and False. Properties assigned before the failure
            ' keep their new values.
            MessageBox.Show(ex.Message)
            Return False
        End Try

        ' Reached after a name was chosen through the dialog, or when a processed name already
        ' existed and no re-request was asked for.
        Return True


    End Function

    ''' <summary>
    ''' Shows a WinForms save dialog limited to PDF files. It returns the chosen path, or the empty
    ''' string on cancel or error.
    ''' </summary>
    Public Function SolcitarDocumentoComo() As String
        SolcitarDocumentoComo = String.Empty
        Try

            Dim saveFileDialog1 As New System.Windows.Forms.SaveFileDialog()
            saveFileDialog1.Title = "GarmeVia Preview LexNet. Guardar Como"

            ' Originals from the unprocessed folder start the dialog in the case folder. That
            ' folder can be "" if it is not configured, in which case a warning has already been
            ' shown. Other originals start in their own folder.
            If RutaOriginalEnSinProcesar Then
                saveFileDialog1.InitialDirectory = RutaCarpetaExpedientes()
            Else
                saveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(RutaDocumentolOriginal)
            End If

            saveFileDialog1.CheckPathExists = True
            saveFileDialog1.CheckFileExists = False
            ' The dialog asks for confirmation itself when the file exists, so callers get a path
            ' the user has already agreed to overwrite.
            saveFileDialog1.OverwritePrompt = True
            saveFileDialog1.Filter = "PDF|*.pdf"

            If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                SolcitarDocumentoComo = saveFileDialog1.FileName
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return SolcitarDocumentoComo
    End Function
    ''' <summary>
    ''' This leaves RutaDocumentolOriginal untouched. Emptying RutaDocumentoProcesadoGarmeVia makes
    ''' the next SolictarNombreGarmeVia ask again.
    ''' </summary>
    Public Sub InicializarVariablesNombres()
        RutaDocumentoProcesadoGarmeVia = String.Empty
        IdExpediente = String.Empty
        NombreDocumentoGarmeVia = String.Empty
        NombreDocumentoCompletoGarmeVia = String.Empty
        RutaPdfSalidaSinProcesar = String.Empty
    End Sub

    ''' <summary>
    ''' Turns a name into the form used in the unprocessed folder. "(" and ")" become "_-" and "-_",
    ''' which is the pair SolictarNombreGarmeVia looks for to recognise a file that already carries
    ''' its case data. For example, "Acta (Ú)" becomes "Acta _-U-_" before filtering. Null or empty
    ''' input returns an empty string.
    ''' </summary>
    Public Function FormatearDocumentoSinProcesar(sNomSinProcesar As String) As String
        ' Starting with the empty result means the early return and the error path both yield "".
        FormatearDocumentoSinProcesar = String.Empty
        Try
            If String.IsNullOrEmpty(sNomSinProcesar) Then

                Return FormatearDocumentoSinProcesar
            End If

            ' Only acute-accented vowels, in upper and lower case, are mapped. Other letters such
            ' as "ñ" or "ü" reach the filter unchanged.
            sNomSinProcesar = sNomSinProcesar.Replace("(", "_-")
            sNomSinProcesar = sNomSinProcesar.Replace(")", "-_")
            sNomSinProcesar = sNomSinProcesar.Replace("Á", "A")
            sNomSinProcesar = sNomSinProcesar.Replace("É", "E")
            sNomSinProcesar = sNomSinProcesar.Replace("Í", "I")
            sNomSinProcesar = sNomSinProcesar.Replace("Ó", "O")
            sNomSinProcesar = sNomSinProcesar.Replace("Ú", "U")
            sNomSinProcesar = sNomSinProcesar.Replace("á", "a")
            sNomSinProcesar = sNomSinProcesar.Replace("é", "e")
            sNomSinProcesar = sNomSinProcesar.Replace("í", "i")
            sNomSinProcesar = sNomSinProcesar.Replace("ó", "o")
            sNomSinProcesar = sNomSinProcesar.Replace("ú", "u")
            FormatearDocumentoSinProcesar = FuncionesCadenas.SoloAlfanumericosguionyespacios(sNomSinProcesar)

            ' Results are cut to 116 characters, so two long names that share their first 116
            ' characters map to the same file.
            If FormatearDocumentoSinProcesar.Length > 116 Then
                FormatearDocumentoSinProcesar = FormatearDocumentoSinProcesar.Substring(0, 116)
            End If
        Catch ex As Exception
            FormatearDocumentoSinProcesar = String.Empty
            MessageBox.Show(ex.Message)
        End Try

        Return FormatearDocumentoSinProcesar
    End Function
    ''' <summary>
    ''' A case-insensitive substring test against the configured unprocessed folder. For example,
    ''' "C:\Sin\Doc.pdf" against a configured "c:\sin" gives True.
    ''' </summary>
    Public Function DocumentoOriginalEstaEnSinProcesar(stROriginal As String) As Boolean
        If stROriginal.ToLower.Contains(ntnGarmeViaV3.RutaSinProcesarGarmeVia.ToLower) Then
            Return True
        Else
            Return False
        End If

    End Function

End Module
