Imports System.ComponentModel
Imports System.IO
Imports GdPicture9
''' <summary>
''' Loads one document for the reader, page by page: an entry for the file first (unless AddUiList
''' is cleared), then one item a page of a PDF or TIFF, drawn by GdPicture; other images are one
''' page, and documents of an unknown type one item opened by their program.
''' </summary>
Public Class MainViewLoadFileHelper

    Private Const ResolucionPagina As Single = 96

    Private ReadOnly _File As String

    Public Property AddUiList As Boolean = True
    Public Property sBackWorker As BackgroundWorker
    Public Property DirectoryFile As String
    Public Property ListOfInfoFile As List(Of FileInfo)
    Public Property FileList_data As List(Of Object)

    Public Sub New(ByVal sFile As String)
        _File = sFile
    End Sub

    Public Function LoadFile() As Boolean
        Dim archivo As New FileInfo(_File)
        DirectoryFile = archivo.DirectoryName
        ListOfInfoFile = New List(Of FileInfo) From {archivo}
        FileList_data = New List(Of Object)
        If AddUiList Then
            FileList_data.Add(New UI("Archivo" & ControlChars.NewLine & "Cargado", DirectoryFile, ListOfInfoFile))
        End If
        Dim imaging As New GdPictureImaging
        Select Case archivo.Extension.ToUpper
            Case ".PDF", ".PDFA"
                Dim pdf As New GdPicturePDF
                If pdf.LoadFromFile(archivo.FullName, False) <> GdPictureStatus.OK Then Return False
                Dim paginas = pdf.GetPageCount
                For i = 1 To paginas
                    pdf.SelectPage(i)
                    Dim id = pdf.RenderPageToGdPictureImage(ResolucionPagina, True)
                    AgregarPagina(archivo, imaging, id, i, paginas)
                    imaging.ReleaseGdPictureImage(id)
                Next
                pdf.CloseDocument()
            Case ".TIF", ".TIFF"
                Dim id = imaging.CreateGdPictureImageFromFile(archivo.FullName)
                If id = 0 Then Return False
                Dim paginas = imaging.TiffGetPageCount(id)
                For i = 1 To paginas
                    imaging.TiffSelectPage(id, i)
                    AgregarPagina(archivo, imaging, id, i, paginas)
                Next
                imaging.ReleaseGdPictureImage(id)
            Case Else
                FileList_data.Add(NuevoDocumento(archivo))
        End Select
        Return True
    End Function

    ''' <summary>The selected page of the image, as PNG.</summary>
    Private Sub AgregarPagina(ByVal archivo As FileInfo, ByVal imaging As GdPictureImaging, ByVal id As Integer, ByVal pagina As Integer, ByVal paginas As Integer)
        Using png As New MemoryStream
            imaging.SaveAsStream(id, png, DocumentFormat.DocumentFormatPNG, 0)
            FileList_data.Add(New FilesFolderListViewItem(archivo, png.ToArray))
        End Using
        If sBackWorker IsNot Nothing Then sBackWorker.ReportProgress(pagina * 100 \ paginas)
    End Sub

End Class
