Imports System.Drawing
Imports System.IO

''' <summary>
''' 029 TwainGarmeViaPreview as a caller uses it: the scanner chosen and listed through Config, pages
''' scanned through Procesar and appended to a document, saved as a TIFF. The TWAIN stand-in scans the
''' image files of the folders under TWAIN_SOURCES; when it is not set, the example makes a source
''' "Escaner de ejemplo" of three pages.
''' </summary>
Module TwainExample
    Sub Run(carpeta As String)
        ' The cover page (pagina0.png) is always made; the example's source only without TWAIN_SOURCES.
        Dim propias = Environment.GetEnvironmentVariable("TWAIN_SOURCES") IsNot Nothing
        Dim fuente = Path.Combine(carpeta, "twain", "Escaner de ejemplo")
        Directory.CreateDirectory(fuente)
        For i = 0 To If(propias, 0, 3)
            Using hoja As New Bitmap(400, 300)
                Using g = Graphics.FromImage(hoja), letra As New Font(FontFamily.GenericSansSerif, 24)
                    g.Clear(Color.White)
                    g.DrawString(If(i = 0, "Portada", "Página " & i), letra, Brushes.Black, 20, 20)
                End Using
                hoja.Save(Path.Combine(If(i = 0, carpeta, fuente), "pagina" & i & ".png"))
            End Using
        Next
        If Not propias Then Environment.SetEnvironmentVariable("TWAIN_SOURCES", Path.Combine(carpeta, "twain"))

        Dim config As New TwainGarmeViaPreview.Config()
        Console.WriteLine("Scanners: " & String.Join(", ", config.ObtenerListaEscaneres()))
        Console.WriteLine("Select the default source: " & config.EscanerSeleccionar().Texto & " (" & config.EscanerNombre & ")")

        Dim imaging As New GdPicture9.GdPictureImaging
        Dim documento = imaging.CreateGdPictureImageFromFile(Path.Combine(carpeta, "pagina0.png"))
        Dim resultado = New TwainGarmeViaPreview.Procesar().DigitalizarAgregarPaginasTifImageID(documento)
        Console.WriteLine("Scan: " & resultado.Texto)
        Dim tif = Path.Combine(carpeta, "documento.tif")
        imaging.TiffSaveMultiPageToFile(documento, tif, GdPicture9.TiffCompression.TiffCompressionCCITT4)
        Console.WriteLine(tif & ": " & imaging.TiffGetPageCount(documento) & " pages")
        imaging.ClearGdPicture()
    End Sub
End Module
