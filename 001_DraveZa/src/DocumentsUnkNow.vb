Imports System.IO
''' <summary>
''' A document of a type the reader does not show (a Word file, a spreadsheet...): it is opened and
''' printed by the program associated with its type.
''' </summary>
Public Class DocumentsUnkNow
    Inherits FilesFolderListViewItem

    Public Sub New(sFileInfo As FileInfo)
        MyBase.New(sFileInfo)
        Imagen = Nothing
    End Sub

End Class

Public Module ModDocumentos
    ''' <summary>
    ''' The types the reader shows and prints through GdPicture, as the file list prints them.
    ''' </summary>
    Private ReadOnly ExtensionesConocidas As String() = {".PDF", ".PDFA", ".JPG", ".TIF", ".BMP", ".TIFF", ".JPEG", ".GIF", ".PNG", ".ICO", ".WMF", ".JP2", ".JBIG2", ".WBMP"}

    Public Function EsDocumentoDesconocido(ByVal strExtension As String) As Boolean
        Return Not ExtensionesConocidas.Contains(strExtension.ToUpper)
    End Function

    ''' <summary>
    ''' The reader's item for a document: unknown types by their program, the others by GdPicture.
    ''' </summary>
    Public Function NuevoDocumento(ByVal sFileInfo As FileInfo) As FilesFolderListViewItem
        If EsDocumentoDesconocido(sFileInfo.Extension) Then
            Return New DocumentsUnkNow(sFileInfo)
        End If
        Return New FilesFolderListViewItem(sFileInfo)
    End Function
End Module
