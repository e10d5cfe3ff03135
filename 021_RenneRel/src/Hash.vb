' Exposes hashing to COM by forwarding each call to one ClsHash created in the constructor. The
' file methods take a path, while the string methods take the text itself. Compute variants cover
' SHA-1 and SHA-512, and verify variants cover SHA-1, SHA-256 and SHA-512, each taking a path and
' an expected value.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports VelraNo


<ComClass(Hash.ClassId, Hash.InterfaceId, Hash.EventsId)> _
Public Class Hash

#Region "GUID de COM"
    Public Const ClassId As String = "92f67c4c-f176-4afe-9661-3098713c6d1d"
    Public Const InterfaceId As String = "54027c28-e70b-4790-b48e-5d5dfc60bae4"
    Public Const EventsId As String = "204eaf3f-2958-427e-ba9f-2d660c824f27"
#End Region

    Private _obj As ClsHash

    Public Sub New()
        _obj = New ClsHash
    End Sub
    Function ComputeSha1(ByVal strPath As String) As String
        Return _obj.ComputeSha1(strPath)
    End Function
    Function ComputeSha512(ByVal strPath As String) As String
        Return _obj.ComputeSha512(strPath)
    End Function
    Function ComputeStringSha1(ByVal strText As String) As String
        Return _obj.ComputeStringSha1(strText)

    End Function

    Function ComputeStringSha512(ByVal strText As String) As String
        Return _obj.ComputeStringSha512(strText)

    End Function
    ''' <summary>
    ''' When no name is given, the version file name defaults to "version.ini". The installer path
    ''' is passed through unchanged.
    ''' </summary>
    Function GenerarArchivoVersion(ByVal strPathInstalador As String, Optional ByVal strNombreArchivoVersion As String = "version.ini") As Boolean
        Return _obj.GenerarArchivoVersion(strPathInstalador, strNombreArchivoVersion)
    End Function

    ''' <summary>
    ''' Each verify method forwards the path and expected hash untouched. This wrapper does no
    ''' normalisation of case or format, so whatever the inner call does with the text decides the
    ''' match.
    ''' </summary>
    Function VerififyFileSha1(ByVal filePath As String, ByVal expectedSha1 As String) As Boolean
        Return _obj.VerififyFileSha1(filePath, expectedSha1)
    End Function
    Function VerififyFileSha256(ByVal filePath As String, ByVal expectedSha256 As String) As Boolean
        Return _obj.VerififyFileSha256(filePath, expectedSha256)
    End Function

    Function VerififyFileSha512(ByVal filePath As String, ByVal expectedSha512 As String) As Boolean
        Return _obj.VerififyFileSha512(filePath, expectedSha512)
    End Function
End Class
