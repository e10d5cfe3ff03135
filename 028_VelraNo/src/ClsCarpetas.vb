''' <summary>
''' Gives the application folder helpers: existence checks, creating a folder path, deriving parent
''' and root paths, looking up the Windows, System and temp folders, and a folder picker built on
''' BrowseForFolder. The methods share no state. CrearCarpeta is the only one that catches errors;
''' it logs them and returns False.
''' </summary>
Public Class ClsCarpetas

    Public Function Existe(ByVal strPath As String) As Boolean

        Return System.IO.Directory.Exists(strPath)

    End Function

    ''' <summary>
    ''' CreateDirectory builds every missing folder along the path and succeeds when the folder
    ''' already exists. The error text is copied out only when the caller passed a non-Nothing
    ''' strMensajeError; otherwise it reaches only the log.
    ''' </summary>
    Public Function CrearCarpeta(ByVal strDirPath As String, _
                                 Optional ByRef strMensajeError As Object = Nothing) As Boolean
        Try

            System.IO.Directory.CreateDirectory(strDirPath)

            Return True

        Catch ex As Exception


            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)

            If Not IsNothing(strMensajeError) Then

                strMensajeError = ex.Message

            End If

            Return False

        End Try

    End Function

    Public Function DirectorioPadre(ByVal strPath As String) As String

        ' For a root path such as C:\ GetParent returns Nothing, and this function then returns Nothing.
        Dim objPadre As System.IO.DirectoryInfo = System.IO.Directory.GetParent(strPath)

        If objPadre Is Nothing Then

            Return Nothing

        End If

        Return objPadre.FullName

    End Function

    ''' <summary>
    ''' Returns just the root, for example C:\ from C:\data\x.txt, and an empty string for a
    ''' relative path.
    ''' </summary>
    Public Function DirectorioRaiz(ByVal strPath As String) As String

        Return System.IO.Path.GetPathRoot(strPath)

    End Function

    Public Function DirectorioWindows() As String

        Return GetSpecialFolder(Environment.SpecialFolder.Windows)
    End Function

    Public Function DirectorioTemp() As String

        Return IO.Path.GetTempPath

    End Function

    Public Function DirectorioSystem32() As String

        Return GetSpecialFolder(Environment.SpecialFolder.System)

    End Function

    Public Function SeleccionarCarpeta(ByVal strTituloDialogo As String, ByVal strDirInicial As String) As String

        Dim objBrowseForFolder As New BrowseForFolder

        ' MainWindowHandle is zero when the process has no main window, so zero is what gets
        ' passed in that case.
        Return objBrowseForFolder.SelectFolder(strTituloDialogo, strDirInicial, Diagnostics.Process.GetCurrentProcess().MainWindowHandle)

    End Function

    Public Function GetSpecialFolder(ByVal folderID As Environment.SpecialFolder) As String

        Return Environment.GetFolderPath(folderID)

    End Function

End Class
