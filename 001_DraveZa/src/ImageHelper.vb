' Lists the files at the top level of a folder. When no folder is given, it uses the last folder
' saved in the settings, or else the user's Pictures folder. It records the folder it actually
' opened. If the folder is missing, or an I/O, argument or security error is caught, it returns an
' empty sequence instead of throwing.
Imports System.IO
Public Class ImageHelper
    Private Const c_defaultImageSearchPattern As String = "*.*"
    Private Const c_maxImageReturnCount As Integer = 500
    ''' <summary>
    ''' Set only when GetPicturePaths finds an existing folder, so after a failed lookup it still
    ''' holds the previous folder.
    ''' </summary>
    Private _SourceDirectoryLoaded As String

    Property SourceDirectoryLoaded() As String
        Get
            Return _SourceDirectoryLoaded
        End Get
        Set(ByVal value As String)
            _SourceDirectoryLoaded = value
        End Set
    End Property

    Function GetPicturePaths(Optional ByVal sourceDirectory As String = "", Optional ByVal spatternfile As String = "*.*") As IEnumerable(Of FileInfo)
        Try

            ' An empty or Nothing argument falls back to GetDirectoryInitial.
            If String.IsNullOrEmpty(sourceDirectory) Then
                sourceDirectory = GetDirectoryInitial()
            End If

            Dim directoryInfo As New DirectoryInfo(sourceDirectory)
            If directoryInfo.Exists Then
                _SourceDirectoryLoaded = sourceDirectory
                ' EnumerateFiles is lazy, so errors raised while the caller iterates the result
                ' surface at the caller, outside this Try.
                Return directoryInfo.EnumerateFiles(spatternfile, SearchOption.TopDirectoryOnly)
            End If
        Catch ex As IOException
        Catch ex As ArgumentException
        Catch ex As System.Security.SecurityException
        End Try

        ' Reached when the folder does not exist or a caught exception occurred, so callers get a
        ' sequence rather than Nothing.
        Return Enumerable.Empty(Of FileInfo)()
    End Function

    Private Function GetDirectoryInitial() As String
        ' A non-empty saved folder wins even if it no longer exists; the Exists check in
        ' GetPicturePaths then yields an empty result.
        If Not String.IsNullOrEmpty(GeneralOptions.Default.LastFolderLoaded) Then
            Return GeneralOptions.Default.LastFolderLoaded
        Else
            Return Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
        End If
    End Function
End Class
