' Stand-in for the GarmeVia document manager's COM server (not to be had), the members that 002
' (DigiPreview) calls under the ProgIds NtnGarmeVia.ClsOpcGarmeVia and NtnGarmeVia.ClsEscanGarmeVia:
' names in a case file, scanning into a file through 029, PDF/A and signing. GarmeVia's naming window
' is not rebuilt: asking for a name answers "", as when the user cancels. No certificate store or
' signing device is had here: no certificate is chosen and no document is signed (False). PDF/A is
' declared in the document's XMP metadata (pdfaid part 1, conformance B); the file is not checked
' against the standard.
Imports GdPicture9
Imports ObmezaGarmeVia
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Namespace Global.NtnGarmeVia

    Partial Public Class ClsOpcGarmeVia

        ''' <summary>1 when the signature is drawn on the page, else 0 (option FirmaPDFVisible).</summary>
        Public Function GetFirmaPDFVisibleNtn() As Integer
            Return CInt(Leer("FirmaPDFVisible", 0))
        End Function

        Public Sub SetFirmaPDFVisibleNtn(ByVal Visible As Integer)
            Guardar("FirmaPDFVisible", Visible)
        End Sub

        Public Sub setMostrarConfgEscanerDigiPreviewntn(ByVal Mostrar As Integer)
            Guardar("MostrarConfgEscanerDigiPreview", Mostrar)
        End Sub

        ''' <summary>No certificate store here: none is chosen.</summary>
        Public Function SeleccionarCertificadoNtn(ByRef Mensaje As String) As Boolean
            Mensaje = "No hay certificados instalados en este equipo."
            Return False
        End Function

    End Class

    Partial Public Class ClsEscanGarmeVia

        ''' <summary>
        ''' The path of document "id(name).ext" in case file IdExpediente (its folder alone with
        ''' SoloCarpeta), the folder made when CrearCarpeta.
        ''' </summary>
        Public Function ConstruirNombreNtn(ByVal IdExpediente As String, ByVal NombreDocumento As String, ByVal Extension As String,
                                           Optional ByVal CrearCarpeta As Boolean = True, Optional ByVal SoloCarpeta As Boolean = False) As String
            Dim carpeta = Path.Combine(CStr(Leer("CarpetaImagenes", "")), IdExpediente)
            If CrearCarpeta Then Directory.CreateDirectory(carpeta)
            If SoloCarpeta Then Return carpeta
            Return Path.Combine(carpeta, IdExpediente & "(" & NombreDocumento & ")." & Extension.TrimStart("."c))
        End Function

        ''' <summary>GarmeVia's naming window is not rebuilt: the answer is "", as when it is cancelled.</summary>
        Public Function SolicitarNombreNtn(ByRef IdExpediente As String, ByVal Nombre As String, ByVal Modo As Integer) As String
            Return ""
        End Function

        Public Function SolicitarNombreObmeza(ByRef IdExpediente As String, ByVal Nombre As String, ByVal Modo As Integer) As String
            Return SolicitarNombreNtn(IdExpediente, Nombre, Modo)
        End Function

        ''' <summary>
        ''' Scans through 029 into the TIFF RutaTif: the scan becomes the file when it is new or when
        ''' Reemplazar; else its pages go after page Pagina (0: at the end).
        ''' </summary>
        Public Function DigitalizarArchivoNtn(ByVal RutaTif As String, ByVal Reemplazar As Boolean, ByVal Resolucion As Integer, Optional ByVal Pagina As Integer = 0) As Boolean
            Dim escaneo = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".tif")
            Dim escaner As New TwainGarmeViaPreview.Procesar With {.EscanerMostrarFormulario = CInt(Leer("MostrarConfgEscanerDigiPreview", 0)) <> 0}
            If escaner.DigitalizarMultiTIFF(escaneo).Codigo <> TwainGarmeViaPreview.EResultado.Correcto Then Return False
            If Reemplazar OrElse Not File.Exists(RutaTif) Then
                File.Copy(escaneo, RutaTif, True)
                File.Delete(escaneo)
                Return True
            End If
            Dim imaging As New GdPictureImaging
            Dim documento = imaging.TiffCreateMultiPageFromFile(RutaTif), nuevas = imaging.TiffCreateMultiPageFromFile(escaneo)
            Dim posicion = If(Pagina <= 0, imaging.TiffGetPageCount(documento), Pagina)
            For i = 1 To imaging.TiffGetPageCount(nuevas)
                imaging.TiffSelectPage(nuevas, i)
                imaging.TiffInsertPageFromGdPictureImage(documento, posicion + i, nuevas)
            Next
            Dim estado = imaging.TiffSaveMultiPageToFile(documento, RutaTif, If(imaging.IsBitonal(documento), TiffCompression.TiffCompressionCCITT4, TiffCompression.TiffCompressionLZW))
            imaging.ClearGdPicture()
            File.Delete(escaneo)
            Return estado = GdPictureStatus.OK
        End Function

        ''' <summary>True when the PDF declares a PDF/A part in its metadata.</summary>
        Public Function EsunDocumentoPDFANtn(ByVal RutaPdf As String) As Boolean
            Dim pdf As New GdPicturePDF
            Try
                Return pdf.LoadFromFile(RutaPdf, False) = GdPictureStatus.OK AndAlso pdf.GetPDFAConformance() > 0
            Finally
                pdf.CloseDocument()
            End Try
        End Function

        ''' <summary>Writes the PDF again with XMP metadata that declares it PDF/A-1b.</summary>
        Public Function ConvertirPdfEnPDFANtn(ByVal RutaPdf As String) As Boolean
            Try
                Using documento = PdfReader.Open(RutaPdf, PdfDocumentOpenMode.Modify)
                    Dim xmp = "<?xpacket begin="""" id=""W5M0MpCehiHzreSzNTczkc9d""?><x:xmpmeta xmlns:x=""adobe:ns:meta/""><rdf:RDF xmlns:rdf=""http://www.w3.org/1999/02/22-rdf-syntax-ns#"">" &
                              "<rdf:Description rdf:about="""" xmlns:pdfaid=""http://www.aiim.org/pdfa/ns/id/""><pdfaid:part>1</pdfaid:part><pdfaid:conformance>B</pdfaid:conformance></rdf:Description>" &
                              "</rdf:RDF></x:xmpmeta><?xpacket end=""w""?>"
                    Dim metadatos As New PdfDictionary(documento)
                    metadatos.Elements.SetName("/Type", "/Metadata")
                    metadatos.Elements.SetName("/Subtype", "/XML")
                    metadatos.CreateStream(Text.Encoding.UTF8.GetBytes(xmp))
                    documento.Internals.AddObject(metadatos)
                    documento.Internals.Catalog.Elements.SetReference("/Metadata", metadatos)
                    documento.Save(RutaPdf)
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>No certificate store or signing device here: the document is not signed.</summary>
        Public Function FimarUnPDFCertificadoDefectoNtn(ByVal RutaPdf As String, ByVal Certificado As String, ByVal X1 As Single, ByVal Y1 As Single,
                                                        ByVal X2 As Single, ByVal Y2 As Single, ByVal Pagina As Integer, ByVal PDFA As Boolean) As Boolean
            Return False
        End Function

    End Class

End Namespace
