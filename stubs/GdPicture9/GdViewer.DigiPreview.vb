' Stand-in for GdPicture.NET 9's GdViewer, the members 002 (DigiPreview) calls: the viewer control is
' not rebuilt. It is a WinForms control that draws nothing; it keeps the image or PDF it displays, its
' current page (selected in that image or PDF) and its zoom, and raises PageChanged and AfterZoomChange.
' No rectangle is drawn with the mouse here, so IsRect is False until one is.
Imports System.Windows.Forms

Partial Public Class GdViewer
    Inherits UserControl

    Public Event PageChanged()
    Public Event AfterZoomChange()

    Private Imagen As Integer
    Private Pdf As GdPicturePDF
    Private Pagina As Integer
    Private ZoomActual As Double = 1
    Private Rectangulo As Rectangle
    Private Alineacion As PrintAlignment

    Private ReadOnly TextosMenu As New Dictionary(Of Integer, String)

    Public Property MouseMode As ViewerMouseMode

    Public Property Zoom As Double
        Get
            Return ZoomActual
        End Get
        Set(value As Double)
            If value = ZoomActual Then Return
            ZoomActual = value
            RaiseEvent AfterZoomChange()
        End Set
    End Property

    Public ReadOnly Property CurrentPage As Integer
        Get
            Return Pagina
        End Get
    End Property

    Public ReadOnly Property PageCount As Integer
        Get
            If Pdf IsNot Nothing Then Return Pdf.GetPageCount()
            If Imagen <> 0 Then Return New GdPictureImaging().TiffGetPageCount(Imagen)
            Return 0
        End Get
    End Property

    ''' <summary>Shows the image (or PDF) at its selected page.</summary>
    Public Function DisplayFromGdPictureImage(ByVal ImageID As Integer) As GdPictureStatus
        If New GdPictureImaging().Buscar(ImageID) Is Nothing Then Return GdPictureStatus.InvalidParameter
        Pdf = Nothing
        Imagen = ImageID
        DisplayPage(Math.Max(1, New GdPictureImaging().TiffGetCurrentPage(ImageID)))
        Return GdPictureStatus.OK
    End Function

    Public Function DisplayFromGdPicturePDF(ByVal oGdPicturePDF As GdPicturePDF) As GdPictureStatus
        If oGdPicturePDF Is Nothing OrElse oGdPicturePDF.GetPageCount() = 0 Then Return GdPictureStatus.InvalidParameter
        Imagen = 0
        Pdf = oGdPicturePDF
        DisplayPage(Math.Max(1, oGdPicturePDF.GetCurrentPage()))
        Return GdPictureStatus.OK
    End Function

    ''' <summary>Selects that page in the displayed image or PDF; PageChanged when it is another.</summary>
    Public Sub DisplayPage(ByVal Page As Integer)
        If Page < 1 OrElse Page > PageCount Then Return
        If Pdf IsNot Nothing Then
            Pdf.SelectPage(Page)
        Else
            Call New GdPictureImaging().TiffSelectPage(Imagen, Page)
        End If
        Dim anterior = Pagina
        Pagina = Page
        Rectangulo = Rectangle.Empty
        If anterior <> Page Then RaiseEvent PageChanged()
    End Sub

    Public Sub DisplayFirstPage()
        DisplayPage(1)
    End Sub

    Public Sub DisplayLastPage()
        DisplayPage(PageCount)
    End Sub

    Public Sub DisplayNextPage()
        DisplayPage(Pagina + 1)
    End Sub

    Public Sub DisplayPreviousPage()
        DisplayPage(Pagina - 1)
    End Sub

    ''' <summary>The page, changed in its image or PDF, is shown again: the page count may have changed.</summary>
    Public Sub Redraw()
        DisplayPage(Math.Min(Math.Max(Pagina, 1), PageCount))
        Invalidate()
    End Sub

    ''' <summary>The zoom that fits the page's width (or height) into the control.</summary>
    Public Sub SetZoomWidthViewer()
        Dim tamaño = TamañoPagina()
        If tamaño.Width > 0 AndAlso Width > 0 Then Zoom = Width / tamaño.Width
    End Sub

    Public Sub SetZoomHeightViewer()
        Dim tamaño = TamañoPagina()
        If tamaño.Height > 0 AndAlso Height > 0 Then Zoom = Height / tamaño.Height
    End Sub

    Private Function TamañoPagina() As SizeF
        If Pdf IsNot Nothing Then Return Pdf.TamañoPagina()
        Dim img = New GdPictureImaging().Buscar(Imagen)
        Return If(img Is Nothing, SizeF.Empty, CType(img.Pagina.Size, SizeF))
    End Function

    Public Function IsRect() As Boolean
        Return Not Rectangulo.IsEmpty
    End Function

    Public Sub ClearRect()
        Rectangulo = Rectangle.Empty
    End Sub

    ''' <summary>The drawn rectangle in the page's pixels.</summary>
    Public Sub GetRectCoordinatesOnDocument(ByRef Left As Integer, ByRef Top As Integer, ByRef Width As Integer, ByRef Height As Integer)
        Left = Rectangulo.Left : Top = Rectangulo.Top : Width = Rectangulo.Width : Height = Rectangulo.Height
    End Sub

    ''' <summary>The drawn rectangle in inches of the page (pixels over the page's resolution).</summary>
    Public Sub GetRectCoordinatesOnDocumentInches(ByRef Left As Single, ByRef Top As Single, ByRef Width As Single, ByRef Height As Single)
        Dim dpi As Single = 72
        Dim img = New GdPictureImaging().Buscar(Imagen)
        If Pdf Is Nothing AndAlso img IsNot Nothing Then dpi = img.Pagina.HorizontalResolution
        Left = Rectangulo.Left / dpi : Top = Rectangulo.Top / dpi : Width = Rectangulo.Width / dpi : Height = Rectangulo.Height / dpi
    End Sub

    ''' <summary>Every page of the displayed image (or the PDF's pages rendered) to a multi-page TIFF.</summary>
    Public Function SaveDocumentToTIFF(ByVal FilePath As String, ByVal Compression As TiffCompression) As GdPictureStatus
        Dim imaging As New GdPictureImaging
        If Pdf Is Nothing Then Return imaging.TiffSaveMultiPageToFile(Imagen, FilePath, Compression)
        Dim paginas = Pdf.GetPageCount(), actual = Pagina, tiff = 0
        For i = 1 To paginas
            Pdf.SelectPage(i)
            Dim id = Pdf.RenderPageToGdPictureImage(200, True)
            If tiff = 0 Then tiff = id Else imaging.TiffAppendPageFromGdPictureImage(tiff, id) : imaging.ReleaseGdPictureImage(id)
        Next
        Pdf.SelectPage(actual)
        Dim estado = imaging.TiffSaveMultiPageToFile(tiff, FilePath, Compression)
        imaging.ReleaseGdPictureImage(tiff)
        Return estado
    End Function

    ''' <summary>Forgets the displayed image or PDF; the caller releases them.</summary>
    Public Sub CloseDocument(ByVal ForceRelease As Boolean)
        Imagen = 0
        Pdf = Nothing
        Pagina = 0
        Rectangulo = Rectangle.Empty
        CloseDocument()
    End Sub

    ''' <summary>The caption of an item of the viewer's context menu, which is not drawn here.</summary>
    Public Sub SetItemMenuCaption(ByVal MenuItem As Integer, ByVal Caption As String)
        TextosMenu(MenuItem) = Caption
    End Sub

    ''' <summary>Kept; the stand-in's printing fits each page into the sheet's margins.</summary>
    Public Sub PrintSetAlignment(ByVal Alignment As PrintAlignment)
        Alineacion = Alignment
    End Sub

    ''' <summary>Prints the displayed document (saved to a TIFF first) after the printer dialog.</summary>
    Public Function PrintDialogFit() As Boolean
        Dim temporal = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".tif")
        If SaveDocumentToTIFF(temporal, TiffCompression.TiffCompressionLZW) <> GdPictureStatus.OK Then Return False
        Try
            DisplayFromFile(temporal)
            Return PrintDialog()
        Finally
            CloseDocument()
            File.Delete(temporal)
        End Try
    End Function

End Class

Public Enum ViewerMouseMode
    MouseModeDefault
    MouseModePan
    MouseModeAreaSelection
    MouseModeAreaZooming
End Enum

Public Enum PrintAlignment
    PrintAlignmentCenter
End Enum
