' Stand-in for GdPicture.NET 9 (not to be had): the members of GdPictureImaging that 001 calls
' beside those of GdPictureImaging.vb.

Public Enum DocumentFormat
    DocumentFormatPNG
End Enum

Partial Public Class GdPictureImaging

    ''' <summary>Writes the selected page to the stream as PNG, the one format asked for; the encoder parameter is not used.</summary>
    Public Function SaveAsStream(ByVal ImageID As Integer, ByVal Stream As Stream, ByVal ImageFormat As DocumentFormat, ByVal EncoderParameter As Integer) As GdPictureStatus
        Dim img = Buscar(ImageID)
        If img Is Nothing Then Return Estado
        img.Pagina.Save(Stream, Drawing.Imaging.ImageFormat.Png)
        Return Estado
    End Function

    ''' <summary>A new image of one page, held under a new id.</summary>
    Friend Function CrearImagen(ByVal Pagina As Bitmap) As Integer
        Dim img As New Imagen
        img.Paginas.Add(Pagina)
        img.Bitonal.Add(False)
        Return Registrar(img)
    End Function

End Class
