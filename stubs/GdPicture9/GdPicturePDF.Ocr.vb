' Stand-in for GdPicture.NET 9's OCR of PDF pages (not to be had): an OCR engine is not rebuilt and no
' served package reads text from images here. OcrPage reads nothing: it adds no text to the page and
' returns "".
Partial Public Class GdPicturePDF

    ''' <summary>Would add the selected page's text, read in that language with the dictionaries of ResourceFolder, as a text layer.</summary>
    Public Function OcrPage(ByVal Language As String, ByVal ResourceFolder As String, ByVal CharacterWhiteList As String, ByVal Dpi As Single) As String
        Estado = If(Pagina Is Nothing, GdPictureStatus.InvalidParameter, GdPictureStatus.OK)
        Return ""
    End Function

End Class
