Friend Module ntnDiGiEndorserGarmeVia
	Public ntnDigiEndorserUse As New DigiEndorser.NtnUseDigiEndorser()
	Public Sub AbrirConfiguradpr()
		Try
			Dim strmensajeerror As String = ""
			Dim AbrirConfigok As Boolean = ntnDigiEndorserUse.AbrirConfiguradorFoliador(strmensajeerror)
			If AbrirConfigok = False Then
				If String.IsNullOrEmpty(strmensajeerror) = False Then
					MsgBox(strmensajeerror)
				End If
			End If

		Catch ex As Exception
			System.Windows.MessageBox.Show(ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Foliar documento . este metodo foliar PDF, TIFF
	''' </summary>
	''' <param name="strarch">directorio donde esta el arhcivo</param>
	Public Function FoliarDocumentoPDF(strarch As String, Optional strIdExpdImprinter As String = "", Optional ByRef strmensajeerror As String = "") As Boolean
		Dim foliarok As Boolean = False
		foliarok = True



        Try
            foliarok = ntnDigiEndorserUse.FoliarDocumentoPDF_DesdeArchivo(strarch, SolicitarNombreHelper.IdExpediente, SolicitarNombreHelper.NombreDocumentoGarmeVia, strmensajeerror)

        Catch ex As Exception
            strmensajeerror = ex.Message
            foliarok = False
        End Try

        Return foliarok
    End Function
	''' <summary>
	''' Foliar documento . este metodo foliar PDF
	''' </summary>
	''' <param name="pgdpicturepdf">documento a foliar</param>
	Public Function FoliarDocumentoPDFImageID(pgdpicturepdf As GdPicture9.GdPicturePDF, Optional ByRef strmensajeerror As String = "") As Boolean
		Dim foliarok As Boolean = False
		foliarok = True

		Try
			foliarok = ntnDigiEndorserUse.ProcesarDocumentoPDF_DesdeID(pgdpicturepdf, SolicitarNombreHelper.IdExpediente, SolicitarNombreHelper.NombreDocumentoGarmeVia, strmensajeerror)
		Catch ex As Exception
			strmensajeerror = ex.Message
			foliarok = False
		End Try

		Return foliarok
	End Function


	''' <summary>
	''' foliar Imagen Completa del TIFF
	''' </summary>
	'''     <param name="ImageId">idImagen del TIFF Cargado en memoria</param>
	Public Function FoliarTiffImageId(ImageId As Integer, Optional ByRef strmensajeerror As String = "") As Boolean
		Dim foliarok As Boolean = False
		foliarok = True

		Try
			foliarok = ntnDigiEndorserUse.FoliarDocumentoTIF_DesdeImageId(ImageId, SolicitarNombreHelper.IdExpediente, SolicitarNombreHelper.NombreDocumentoGarmeVia, strmensajeerror)
		Catch ex As Exception
			strmensajeerror = ex.Message
			foliarok = False
		End Try

		Return foliarok
	End Function


	''' <summary>
	''' foliar cara del TIFF
	''' </summary>
	'''     <param name="ImageId">idImagen del TIFF Cargado en memoria</param>
	'''     <param name="NumPagFoliar">Cara del TIFF a sellar 1 para la primera y 2 para la segunda</param>
	Public Function FoliarTiffCaraID(ImageId As Integer, NumPagFoliar As Integer, Optional ByRef strmensajeerror As String = "") As Boolean
		Dim foliarok As Boolean = False
		foliarok = True

		Try
			foliarok = ntnDigiEndorserUse.FoliarCaraTIF_DesdeImageId(ImageId, NumPagFoliar, SolicitarNombreHelper.IdExpediente, SolicitarNombreHelper.NombreDocumentoGarmeVia, strmensajeerror)
		Catch ex As Exception
			strmensajeerror = ex.Message
			foliarok = False
		End Try

		Return foliarok
	End Function
End Module
