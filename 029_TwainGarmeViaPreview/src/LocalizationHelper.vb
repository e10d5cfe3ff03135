''' <summary>
''' 029's texts in the language of its settings (Digitalizar.Lenguaje, "ES" or "EN"): a Spanish text is
''' the key of its English one in Textos.en.resx. A text without a translation stays as it is.
''' </summary>
Friend Module LocalizationHelper
    Private ReadOnly Textos As New Resources.ResourceManager("TwainGarmeViaPreview.Textos", GetType(LocalizationHelper).Assembly)

    Public Function LocalizarTexto(ByVal Texto As String) As String
        If String.IsNullOrEmpty(Texto) OrElse GetLocalizacion() <> "EN" Then Return Texto
        Return If(Textos.GetString(Texto, Globalization.CultureInfo.GetCultureInfo("en")), Texto)
    End Function
End Module
