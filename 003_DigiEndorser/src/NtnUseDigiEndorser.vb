''' <summary>
''' Entrada pública de DigiEndorser (la usa DigiPreview): abre el configurador y folia documentos PDF
''' y TIFF. Cada foliado lee la configuración del ini, fija el expediente y el nombre del documento
''' que pone el texto foliar y desbloquea GdPicture. Los errores vuelven en strmensajeerror.
''' </summary>
Public Class NtnUseDigiEndorser

    ''' <summary>
    ''' Abre FrmConfigurarFoliador; devuelve False si el formulario anotó un error.
    ''' </summary>
    Public Function AbrirConfiguradorFoliador(Optional ByRef strmensajeerror As String = "") As Boolean
        Try
            ntnGdPicture.DesbloquearGdPicture()
            Using frm As New FrmConfigurarFoliador
                frm.ShowDialog()
                strmensajeerror = frm.strmenserror
            End Using
            Return String.IsNullOrEmpty(strmensajeerror)
        Catch ex As Exception
            strmensajeerror = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Lee la configuración, fija el expediente y el nombre del documento del texto foliar,
    ''' desbloquea GdPicture y folia. Un fallo deja su mensaje en strmensajeerror.
    ''' </summary>
    Private Function Foliar(ByVal strIdExpediente As String, ByVal strNomDoc As String, ByRef strmensajeerror As String, ByVal Foliado As Func(Of Boolean), ByVal strError As String) As Boolean
        Try
            ntnGdPicture.DesbloquearGdPicture()
            glStrIdExpediente = strIdExpediente
            glStrNomDoc = strNomDoc
            If Not glConfig.ObtenerPropiedadesConfiguracion() Then
                strmensajeerror = "No se puede leer la configuración del foliador: " & glConfig.RutaIniConfiguracion
            ElseIf Foliado() Then
                Return True
            Else
                strmensajeerror = strError
            End If
        Catch ex As Exception
            strmensajeerror = ex.Message
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Folia el PDF del archivo y lo guarda en el mismo archivo.
    ''' </summary>
    Public Function FoliarDocumentoPDF_DesdeArchivo(ByVal strarch As String, ByVal strIdExpediente As String, ByVal strNomDoc As String, Optional ByRef strmensajeerror As String = "") As Boolean
        Return Foliar(strIdExpediente, strNomDoc, strmensajeerror, Function() ntnGdPicture.FoliarImagenId_PDFdesdeArchvio(strarch), "No se ha podido foliar el documento: " & strarch)
    End Function

    ''' <summary>
    ''' Folia el PDF ya cargado en pgdpicturepdf; el llamador lo guarda.
    ''' </summary>
    Public Function ProcesarDocumentoPDF_DesdeID(ByVal pgdpicturepdf As GdPicture9.GdPicturePDF, ByVal strIdExpediente As String, ByVal strNomDoc As String, Optional ByRef strmensajeerror As String = "") As Boolean
        Dim oPdfPropio As GdPicture9.GdPicturePDF = ntnGdPicture.oGdPicturePDF
        ntnGdPicture.oGdPicturePDF = pgdpicturepdf
        Try
            Return Foliar(strIdExpediente, strNomDoc, strmensajeerror, AddressOf ntnGdPicture.FoliarImagenId_PDF, "No se ha podido foliar el documento PDF")
        Finally
            ntnGdPicture.oGdPicturePDF = oPdfPropio
        End Try
    End Function

    ''' <summary>
    ''' Folia todas las caras del TIFF cargado en memoria con ese ImageId; el llamador lo guarda.
    ''' </summary>
    Public Function FoliarDocumentoTIF_DesdeImageId(ByVal ImageId As Integer, ByVal strIdExpediente As String, ByVal strNomDoc As String, Optional ByRef strmensajeerror As String = "") As Boolean
        Return FoliarTIF(ImageId, AddressOf ntnGdPicture_tif.FoliarImagenId_TIf, strIdExpediente, strNomDoc, strmensajeerror)
    End Function

    ''' <summary>
    ''' Folia una sola cara (NumPagFoliar, desde 1) del TIFF cargado en memoria con ese ImageId.
    ''' </summary>
    Public Function FoliarCaraTIF_DesdeImageId(ByVal ImageId As Integer, ByVal NumPagFoliar As Integer, ByVal strIdExpediente As String, ByVal strNomDoc As String, Optional ByRef strmensajeerror As String = "") As Boolean
        Return FoliarTIF(ImageId, Function() ntnGdPicture_tif.FoliarCaraId_TIf(NumPagFoliar), strIdExpediente, strNomDoc, strmensajeerror)
    End Function

    ''' <summary>
    ''' La imagen es del llamador: se folia con glImageId, que vuelve a 0 para que ninguna rutina
    ''' TIFF la libere después.
    ''' </summary>
    Private Function FoliarTIF(ByVal ImageId As Integer, ByVal Foliado As Func(Of Boolean), ByVal strIdExpediente As String, ByVal strNomDoc As String, ByRef strmensajeerror As String) As Boolean
        glImageId = ImageId
        Try
            Return Foliar(strIdExpediente, strNomDoc, strmensajeerror, Foliado, "No se ha podido foliar la imagen TIFF")
        Finally
            glImageId = 0
        End Try
    End Function

End Class
