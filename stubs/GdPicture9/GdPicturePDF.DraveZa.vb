' Stand-in for GdPicture.NET 9 (not to be had): the member of GdPicturePDF that 001 calls beside
' those of GdPicturePDF.vb. A PDF renderer is not rebuilt: the page is drawn as a white page of its
' size at that resolution.
Partial Public Class GdPicturePDF

    ''' <summary>The selected page as a new GdPictureImaging image; 0 when no page is selected.</summary>
    Public Function RenderPageToGdPictureImage(ByVal Dpi As Single, ByVal RenderFormFields As Boolean) As Integer
        If Pagina Is Nothing Then
            Estado = GdPictureStatus.InvalidParameter
            Return 0
        End If
        Dim ancho = CInt(Pagina.Width.Point * Dpi / 72), alto = CInt(Pagina.Height.Point * Dpi / 72)
        Dim imagen As New Bitmap(ancho, alto, Drawing.Imaging.PixelFormat.Format32bppArgb)
        imagen.SetResolution(Dpi, Dpi)
        Using g = Graphics.FromImage(imagen)
            g.Clear(Color.White)
        End Using
        Estado = GdPictureStatus.OK
        Return New GdPictureImaging().CrearImagen(imagen)
    End Function

End Class
