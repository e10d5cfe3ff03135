Imports Microsoft.Win32

''' <summary>
''' Which part of a path ParseFileName returns.
''' </summary>
Public Enum ParseFileNameEnum
    Basename = 0
    FileName = 1
    FullName = 2
    Drive = 3
    DriveAndPath = 4
    Extension = 5
End Enum

''' <summary>
''' DalneRel's path helpers, with VelraNo's ClsPathItems and the lookups of installed programs.
''' </summary>
Public Class ClsPath
    Inherits DalneRel.ClsPath

    ''' <summary>
    ''' DalneRel splits the path; its parts are handed back in VelraNo's own ClsPathItems.
    ''' </summary>
    Public Shadows Function DescomponerRuta(ByVal FullPath As String) As ClsPathItems

        Dim partes As DalneRel.ClsPathItems = MyBase.DescomponerRuta(FullPath)
        Return New ClsPathItems With {.Drive = partes.Drive, .Directory = partes.Directory,
                                      .FileName = partes.FileName, .Extension = partes.Extension}

    End Function

    ''' <summary>
    ''' "archivo" y "txt" (o ".txt") dan "archivo.txt".
    ''' </summary>
    Public Function CombinarArchExt(ByVal strArchivo As String, ByVal strExtension As String) As String

        If strExtension.StartsWith(".") Then strExtension = strExtension.Substring(1)
        Return strArchivo & "." & strExtension

    End Function

    ''' <summary>
    ''' Nombre de la carpeta que contiene el archivo: "C:\a\b\f.txt" da "b".
    ''' </summary>
    Public Function GetParentDirectoryBaseName(ByVal filePath As String) As String

        Return System.IO.Path.GetFileName(System.IO.Path.GetDirectoryName(filePath))

    End Function

    Public Function ParseFileName(ByVal path As String, ByVal mode As ParseFileNameEnum) As String

        Select Case mode
            Case ParseFileNameEnum.Basename
                Return GetFileNameWithoutExtension(path)
            Case ParseFileNameEnum.FileName
                Return GetFileNameWithExtension(path)
            Case ParseFileNameEnum.FullName
                Return GetAbsolutePath(path)
            Case ParseFileNameEnum.Drive
                Return System.IO.Path.GetPathRoot(path)
            Case ParseFileNameEnum.DriveAndPath
                Return System.IO.Path.GetDirectoryName(path)
            Case ParseFileNameEnum.Extension
                Return GetExtension(path)
            Case Else
                Throw New ArgumentException("Modo no válido")
        End Select

    End Function

    ''' <summary>
    ''' A relative path is taken from the current directory.
    ''' </summary>
    Public Function GetAbsolutePath(ByVal path As String) As String

        Return System.IO.Path.GetFullPath(path)

    End Function

    ''' <summary>
    ''' Ejecutable de la aplicación registrada con esa clase (p. ej. Word.Application): su CLSID en
    ''' HKEY_CLASSES_ROOT y el LocalServer32 de ese CLSID, sin argumentos ni comillas. "" si no
    ''' está registrada.
    ''' </summary>
    Public Function ExePathFromApplicationClass(ByVal applicationClass As String) As String

        Dim reg As New ClsRegistroWindows
        Dim strCLSID As String = String.Empty
        Dim strServidor As String = String.Empty

        If Not reg.RegEntry_GetValueSZ(RegistryHive.ClassesRoot, applicationClass & "\CLSID", "", strCLSID, RegistryView.Default) _
            OrElse Not reg.RegEntry_GetValueSZ(RegistryHive.ClassesRoot, "CLSID\" & strCLSID & "\LocalServer32", "", strServidor, RegistryView.Default) Then
            Return ""
        End If

        strServidor = strServidor.Trim
        If strServidor.StartsWith(ControlChars.Quote) Then
            Return strServidor.Substring(1, strServidor.IndexOf(ControlChars.Quote, 1) - 1)
        End If
        ' Sin comillas la ruta llega hasta el primer argumento ("/automation").
        Dim i As Integer = strServidor.IndexOf(" /")
        Return If(i < 0, strServidor, strServidor.Substring(0, i))

    End Function

    ''' <summary>
    ''' Ruta registrada para el ejecutable en App Paths (como RutaWinWordExe); "" si no lo está.
    ''' </summary>
    Public Function ExePathFromExeName(ByVal exeName As String) As String

        Dim reg As New ClsRegistroWindows
        Dim strRuta As String = String.Empty

        If Not reg.RegEntry_GetValueSZ(RegistryHive.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\" & exeName, "", strRuta, RegistryView.Default) Then
            Return ""
        End If
        Return strRuta

    End Function

End Class
