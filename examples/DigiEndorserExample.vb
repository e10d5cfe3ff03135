Imports System.Drawing
Imports DigiEndorser
Imports GdPicture9
Imports System.IO
Imports PdfSharp.Pdf

''' <summary>
''' 003 DigiEndorser: numbers the pages of a PDF and of a TIFF that it makes, as DigiPreview does, with
''' the settings of %APPDATA%\Lorvivex\DigiEndorser\ntnDigiEndorser.ini (its defaults when absent).
''' </summary>
Module DigiEndorserExample
    Sub Run(carpeta As String)
        Dim endorser As New NtnUseDigiEndorser()
        Dim mensaje As String = ""

        Dim pdf = Path.Combine(carpeta, "foliado.pdf")
        Using doc As New PdfDocument()
            ' Three blank pages give the endorser pages to number.
            doc.AddPage() : doc.AddPage() : doc.AddPage()
            doc.Save(pdf)
        End Using
        ' mensaje comes back through ByRef with the endorser's message, and the same variable is
        ' reused for the TIFF call.
        Console.WriteLine("PDF, 3 pages numbered: " & endorser.FoliarDocumentoPDF_DesdeArchivo(pdf, "EXP-2024/17", "Escritura", mensaje) & " " & mensaje & " -> " & pdf)

        Dim tif = Path.Combine(carpeta, "foliado.tif")
        ' A blank white page of 850 by 1100 pixels is saved as a TIFF file to serve as the input
        ' image.
        Using pagina As New Bitmap(850, 1100), g = Graphics.FromImage(pagina)
            g.Clear(Color.White)
            pagina.Save(tif, Drawing.Imaging.ImageFormat.Tiff)
        End Using
        Dim imaging As New GdPictureImaging()
        ' id is the GdPicture handle of the loaded TIFF; the endorsing, the save and the release
        ' below all use it.
        Dim id = imaging.TiffCreateMultiPageFromFile(tif)
        Console.WriteLine("TIFF numbered: " & endorser.FoliarDocumentoTIF_DesdeImageId(id, "EXP-2024/17", "Escritura", mensaje) & " " & mensaje)
        ' The result is saved over the same tif path with CCITT Group 4, a black-and-white
        ' compression.
        Console.WriteLine("TIFF saved (CCITT G4): " & imaging.TiffSaveMultiPageToFile(id, tif, TiffCompression.TiffCompressionCCITT4).ToString() & " -> " & tif)
        ' Frees the GdPicture image, so id must not be used after this line.
        imaging.ReleaseGdPictureImage(id)
    End Sub
End Module
