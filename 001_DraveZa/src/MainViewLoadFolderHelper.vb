Imports System.ComponentModel
Imports System.IO
''' <summary>
''' Loads the documents of a folder, or of the command line's folders, for the reader: for each
''' folder an entry that holds its file list, then one item a document.
''' </summary>
Public Class MainViewLoadFolderHelper

    Public Property DirectoryLoaded As String
    Public Property sBackWorker As BackgroundWorker
    Public Property ListOfInfoFile As List(Of FileInfo)
    Public Property FileList_data As List(Of Object)

    ''' <summary>
    ''' Loads DirectoryLoaded or, when it is empty, ImageHelper's folder (the last one loaded, else
    ''' My Pictures), which then becomes DirectoryLoaded.
    ''' </summary>
    Public Function LoadFolder() As Boolean
        FileList_data = New List(Of Object)
        ListOfInfoFile = New List(Of FileInfo)
        DirectoryLoaded = AgregarCarpeta(DirectoryLoaded)
        Return True
    End Function

    Public Sub LoadFolderSOnLoaded(ByVal sDirectories As String())
        FileList_data = New List(Of Object)
        ListOfInfoFile = New List(Of FileInfo)
        For Each carpeta In sDirectories
            DirectoryLoaded = AgregarCarpeta(carpeta)
        Next
    End Sub

    Private Function AgregarCarpeta(ByVal sDirectory As String) As String
        Dim imagenes As New ImageHelper
        Dim archivos = imagenes.GetPicturePaths(sDirectory).ToList
        Dim carpeta = If(imagenes.SourceDirectoryLoaded, sDirectory)
        FileList_data.Add(New UI("Carpeta" & ControlChars.NewLine & "Cargada", carpeta, archivos))
        For i = 0 To archivos.Count - 1
            FileList_data.Add(NuevoDocumento(archivos(i)))
            If sBackWorker IsNot Nothing Then sBackWorker.ReportProgress((i + 1) * 100 \ archivos.Count)
        Next
        ListOfInfoFile.AddRange(archivos)
        Return carpeta
    End Function

End Class
