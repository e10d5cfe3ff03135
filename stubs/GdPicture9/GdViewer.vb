' Stand-in for GdPicture.NET 9's GdViewer (not to be had): the viewer control is not rebuilt; it keeps
' the document it is given and prints its pages, as GdPictureImaging and GdPicturePDF read them,
' through System.Drawing's printing. Only the members the suite calls.
Imports System.Drawing.Printing
Imports System.Windows.Forms

Public Class GdViewer

    Private Documento As String
    Private ReadOnly Impresion As New PrintDocument

    Public Function PrintGetActivePrinter() As String
        Return Impresion.PrinterSettings.PrinterName
    End Function

    Public Function DisplayFromFile(ByVal FilePath As String) As GdPictureStatus
        Documento = If(File.Exists(FilePath), FilePath, Nothing)
        Return If(Documento Is Nothing, GdPictureStatus.FileNotFound, GdPictureStatus.OK)
    End Function

    Public Sub PrintSetDocumentName(ByVal DocumentName As String)
        Impresion.DocumentName = DocumentName
    End Sub

    Public Sub PrintSetShowPrintingProgress(ByVal ShowProgress As Boolean)
        Impresion.PrintController = If(ShowProgress, New PrintControllerWithStatusDialog(New StandardPrintController), CType(New StandardPrintController, PrintController))
    End Sub

    ''' <summary>Asks for the printer, then prints; False when the dialog is cancelled.</summary>
    Public Function PrintDialog() As Boolean
        Using dialogo As New PrintDialog With {.PrinterSettings = Impresion.PrinterSettings}
            If dialogo.ShowDialog() <> DialogResult.OK Then Return False
        End Using
        Return Print() = GdPictureStatus.OK
    End Function

    ''' <summary>Prints every page of the document on the active printer, one page a sheet, fitted to its margins.</summary>
    Public Function Print() As GdPictureStatus
        If Documento Is Nothing Then Return GdPictureStatus.InvalidParameter
        Dim imaging As New GdPictureImaging
        Dim paginas As New List(Of Tuple(Of Integer, Integer))
        If Path.GetExtension(Documento).ToUpper.StartsWith(".PDF") Then
            Dim pdf As New GdPicturePDF
            pdf.LoadFromFile(Documento, False)
            For i = 1 To pdf.GetPageCount
                pdf.SelectPage(i)
                paginas.Add(Tuple.Create(pdf.RenderPageToGdPictureImage(200, True), 1))
            Next
            pdf.CloseDocument()
        Else
            Dim id = imaging.CreateGdPictureImageFromFile(Documento)
            For i = 1 To imaging.TiffGetPageCount(id)
                paginas.Add(Tuple.Create(id, i))
            Next
        End If
        If paginas.Count = 0 Then Return GdPictureStatus.UnknownImageFormat
        Dim actual = 0
        Dim imprimir As PrintPageEventHandler =
            Sub(sender, e)
                imaging.TiffSelectPage(paginas(actual).Item1, paginas(actual).Item2)
                e.Graphics.DrawImage(imaging.Buscar(paginas(actual).Item1).Pagina, e.MarginBounds)
                actual += 1
                e.HasMorePages = actual < paginas.Count
            End Sub
        AddHandler Impresion.PrintPage, imprimir
        Try
            Impresion.Print()
        Finally
            RemoveHandler Impresion.PrintPage, imprimir
            For Each id In paginas.Select(Function(p) p.Item1).Distinct
                imaging.ReleaseGdPictureImage(id)
            Next
        End Try
        Return GdPictureStatus.OK
    End Function

    Public Function CloseDocument() As GdPictureStatus
        Documento = Nothing
        Return GdPictureStatus.OK
    End Function

    Public Sub Clear()
        CloseDocument()
    End Sub

End Class
