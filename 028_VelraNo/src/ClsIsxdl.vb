' Calls functions of the native isxdl.dll, passing it URL and local path pairs. A Declare without
' a charset marshals strings as ANSI, and VBByRefStr passes each string by reference. The
' constructor sets the language option first. After that a caller either downloads one file with
' DescargarArchivo, or adds several with AddFile and runs DownloadFiles. Native Short results
' become Boolean: zero gives False and any other value gives True.
Imports System.Security.Permissions

Public Class ClsIsxdl
    ' pszURL, pszFile : As LPCSTR = As String
    ' As HRESULT
    Private Declare Function isxdl_Download Lib "isxdl.dll" _
    Alias "isxdl_Download" _
    (ByVal hWndParent As Integer, _
    <System.Runtime.InteropServices.MarshalAs _
    (System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> _
    ByRef strURL As String, _
    <System.Runtime.InteropServices.MarshalAs _
    (System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> _
    ByRef strFilename As String) As Short

    Private Declare Function isxdl_AddFile Lib "isxdl.dll" _
Alias "isxdl_AddFile" _
(<System.Runtime.InteropServices.MarshalAs _
(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> _
ByRef strURL As String, _
           <System.Runtime.InteropServices.MarshalAs _
            (System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> _
            ByRef strFilename As String) As Short

    Private Declare Function isxdl_DownloadFiles Lib "isxdl.dll" _
    Alias "isxdl_DownloadFiles" _
    (ByVal ihWnd As Integer) As Short

    Private Declare Sub isxdl_ClearFiles Lib "isxdl.dll" _
     Alias "isxdl_ClearFiles" ()

    Private Declare Function isxdl_SetOption Lib "isxdl.dll" _
   Alias "isxdl_SetOption" _
   (<System.Runtime.InteropServices.MarshalAs _
    (System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> _
    ByRef strOption As String, _
       <System.Runtime.InteropServices.MarshalAs _
        (System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> _
        ByRef strValue As String) As Short

    ''' <summary>
    ''' Points the language option at an ini file next to the executable. Any failure, such as the
    ''' DLL not being found, is only logged, so construction does not fail.
    ''' </summary>
    Public Sub New()

        'Establecer config de idioma

        Try

            'Definir ruta del archivo ini para idioma
            isxdl_SetOption("language", IO.Path.Combine(My.Application.Info.DirectoryPath, "isxdl-spanish.ini"))

        Catch ex As Exception

            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' Empties the native file list first, then downloads the single URL. Nothing for the Integer
    ''' window handle becomes 0.
    ''' </summary>
    Public Function DescargarArchivo(ByVal strUrl As String, ByVal strPath As String) As Boolean


        Me.ClearFiles()

        Return isxdl_Download(Nothing, strUrl, strPath)


    End Function

    Public Sub ClearFiles()

        isxdl_ClearFiles()

    End Sub

    ''' <summary>
    ''' Maps each enum value to the option name the DLL takes; any other value throws
    ''' ArgumentException before the native call.
    ''' </summary>
    Public Function SetOption(ByVal OptionId As EnumIdxdlOption, ByVal strValue As String) As Boolean

        Dim strOpcion As String = ""

        Select Case OptionId

            Case EnumIdxdlOption.Title
                strOpcion = "title"

            Case EnumIdxdlOption.Simple
                strOpcion = "simple"

            Case EnumIdxdlOption.Label
                strOpcion = "label"

            Case EnumIdxdlOption.Description
                strOpcion = "description"

            Case EnumIdxdlOption.Language

                strOpcion = "language"

            Case EnumIdxdlOption.Smallwizardimage

                strOpcion = "smallwizardimage"

            Case Else

                Throw New ArgumentException("Opción seleccionada no válida")

        End Select

        Return isxdl_SetOption(strOpcion, strValue)

    End Function


    ''' <summary>
    ''' The shown code empties the native list only through ClearFiles, which DescargarArchivo also
    ''' calls.
    ''' </summary>
    Public Sub AddFile(ByVal strUrl As String, ByVal strPath As String)

        isxdl_AddFile(strUrl, strPath)

    End Sub

    ''' <summary>
    ''' Passes 0 as the window handle, as DescargarArchivo does.
    ''' </summary>
    Public Function DownloadFiles() As Boolean

        Return isxdl_DownloadFiles(Nothing)


    End Function


End Class
