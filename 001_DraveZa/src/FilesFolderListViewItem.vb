Imports System.IO
''' <summary>
''' A document of the loaded folder, or one page of a loaded document: its file, the folder it
''' stands in, its path (what is opened, printed and renamed) and the image the reader shows, a
''' path or, for a page drawn from the document, the page's PNG bytes.
''' </summary>
Public Class FilesFolderListViewItem

    Public Property FileInfoDoc As FileInfo
    Public Property DirectorioName As String
    Public Property Uri As String
    Public Property Imagen As Object

    Public Sub New(sFileInfo As FileInfo, Optional sImagen As Object = Nothing)
        FileInfoDoc = sFileInfo
        DirectorioName = sFileInfo.DirectoryName
        Uri = sFileInfo.FullName
        Imagen = If(sImagen, sFileInfo.FullName)
    End Sub

End Class
