' Stand-in for the GarmeVia document manager's filing object (ProgId ObmezaGarmeVia.ClsEscanGarmeVia;
' not to be had). A case file is a folder named by its id under the images folder (Opciones'
' CarpetaImagenes); a document is filed by copying or moving it there, as "id(name).ext" when a name is
' given. Scanning goes through 029 (TwainGarmeViaPreview.Procesar).
Imports GdPicture9

''' <summary>Its COM name is its full name, ObmezaGarmeVia.ClsEscanGarmeVia.</summary>
Public Class ClsEscanGarmeVia

    Private Function CarpetaExpediente(ByVal IdExpediente As String) As String
        Return Path.Combine(CStr(Leer("CarpetaImagenes", "")), IdExpediente)
    End Function

    ''' <summary>The ids of the case files.</summary>
    Public Function ListaExpedientesNtn() As String()
        Dim carpeta = CStr(Leer("CarpetaImagenes", ""))
        If carpeta = "" OrElse Not Directory.Exists(carpeta) Then Return New String() {}
        Return Directory.GetDirectories(carpeta).Select(Function(d) Path.GetFileName(d)).OrderBy(Function(d) d).ToArray()
    End Function

    ''' <summary>The case file's folder, or "" when there is none.</summary>
    Public Function ExisteExpedienteNtn(ByVal IdExpediente As String) As String
        If String.IsNullOrEmpty(IdExpediente) OrElse Not Directory.Exists(CarpetaExpediente(IdExpediente)) Then Return ""
        Return CarpetaExpediente(IdExpediente)
    End Function

    ''' <summary>Opens the case file's folder with the system's opener.</summary>
    Public Function visualizardi(ByVal IdExpediente As String, Optional ByVal Modo As Integer = 1) As Boolean
        Dim carpeta = ExisteExpedienteNtn(IdExpediente)
        If carpeta = "" Then Return False
        Process.Start(carpeta)
        Return True
    End Function

    ''' <summary>
    ''' Files the document in case file IdExpediente (made when missing; with no id, the file name's part
    ''' before "(", else its name), copied when Copiar, else moved; Duplicado names the document's path
    ''' there. When the case file holds a file of that name already, nothing is filed and the result is False.
    ''' </summary>
    Public Function ProcesarArchivoGarmeVia(ByVal RutaArchivo As String, ByVal Copiar As Boolean, ByVal Opcion1 As Boolean, ByVal Opcion2 As Boolean,
                                            ByVal Opcion3 As Boolean, ByVal IdExpediente As String, ByVal Nombre As String,
                                            Optional ByRef Duplicado As String = "", Optional ByVal Modo As Integer = 1) As Boolean
        Dim archivo = Path.GetFileName(RutaArchivo)
        If String.IsNullOrEmpty(IdExpediente) Then
            IdExpediente = If(archivo.IndexOf("("c) > 0, archivo.Substring(0, archivo.IndexOf("("c)), Path.GetFileNameWithoutExtension(archivo))
        End If
        If Not String.IsNullOrEmpty(Nombre) Then archivo = IdExpediente & "(" & Nombre & ")" & Path.GetExtension(archivo)
        Dim destino = Path.Combine(CarpetaExpediente(IdExpediente), archivo)
        Duplicado = destino
        If File.Exists(destino) Then Return False
        Directory.CreateDirectory(CarpetaExpediente(IdExpediente))
        If Copiar Then File.Copy(RutaArchivo, destino) Else File.Move(RutaArchivo, destino)
        Return True
    End Function

    ''' <summary>Files every document waiting in the unprocessed folder in the case file. No OCR is made here.</summary>
    Public Function RecogerDIDesdeArchivoSinOcr(ByVal IdExpediente As String, ByVal Ocr As Boolean) As Boolean
        Dim carpeta = CStr(Leer("CarpetaSinProcesar", ""))
        If carpeta = "" OrElse Not Directory.Exists(carpeta) Then Return False
        Dim archivos = Directory.GetFiles(carpeta)
        For Each archivo In archivos
            ProcesarArchivoGarmeVia(archivo, False, False, False, False, IdExpediente, "")
        Next
        Return archivos.Length > 0
    End Function

    ''' <summary>
    ''' Files RutaArchivo (a copy) in the case file; with no file, scans a multi-page TIFF into the case
    ''' file through 029, named "id(name).tif", or by the time when no name is given.
    ''' </summary>
    Public Function ProcesarImagenEscanerGarmeVia(ByVal Modo As Integer, ByVal MostrarFormulario As Boolean, ByVal IdExpediente As String,
                                                  Optional ByVal Nombre As String = "", Optional ByVal RutaArchivo As String = "",
                                                  Optional ByVal Documentos As Integer = 1) As Boolean
        If Not String.IsNullOrEmpty(RutaArchivo) Then Return ProcesarArchivoGarmeVia(RutaArchivo, True, False, False, False, IdExpediente, Nombre)
        Directory.CreateDirectory(CarpetaExpediente(IdExpediente))
        Dim destino = Path.Combine(CarpetaExpediente(IdExpediente), If(String.IsNullOrEmpty(Nombre), Now.ToString("yyyyMMdd-HHmmss"), IdExpediente & "(" & Nombre & ")") & ".tif")
        Dim escaner As New TwainGarmeViaPreview.Procesar With {.EscanerMostrarFormulario = MostrarFormulario AndAlso GetMostrar(), .EscanerNumeroDocumentosAProcesar = Documentos}
        Return escaner.DigitalizarMultiTIFF(destino).Codigo = TwainGarmeViaPreview.EResultado.Correcto
    End Function

    Private Function GetMostrar() As Boolean
        Return CInt(Leer("MostrarConfgEscanerDigiPreview", 0)) <> 0
    End Function

    ''' <summary>Takes out of the TIFF the pages that are (nearly) all white and saves it again; one of blank pages only stays as it is.</summary>
    Public Function EliminarCarasBlancoTIF(ByVal RutaTif As String) As Boolean
        Dim imaging As New GdPictureImaging
        Dim id = imaging.TiffCreateMultiPageFromFile(RutaTif)
        If id = 0 Then Return False
        Dim bitonal = True
        For pagina As Integer = imaging.TiffGetPageCount(id) To 1 Step -1
            imaging.TiffSelectPage(id, pagina)
            If imaging.IsBlank(id, 99.5) Then
                imaging.TiffDeletePage(id, pagina)
            Else
                bitonal = bitonal AndAlso imaging.IsBitonal(id)
            End If
        Next
        Dim estado = If(imaging.TiffGetPageCount(id) = 0, GdPictureStatus.OK,
                        imaging.TiffSaveMultiPageToFile(id, RutaTif, If(bitonal, TiffCompression.TiffCompressionCCITT4, TiffCompression.TiffCompressionLZW)))
        imaging.ClearGdPicture()
        Return estado = GdPictureStatus.OK
    End Function

End Class
