Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' DalneRel's SHA-1 of a file plus SHA-512, the hashes of a text and their checks. Every hash comes
''' back as upper-case hex, two digits a byte, and the checks compare without regard to case.
''' </summary>
Public Class ClsHash
    Inherits DalneRel.ClsHash

    Public Function ComputeSha512(ByVal strPath As String) As String
        Return HashDeArchivo(New SHA512Managed, strPath)
    End Function

    Private Function ComputeSha256(ByVal strPath As String) As String
        Return HashDeArchivo(New SHA256Managed, strPath)
    End Function

    ''' <summary>
    ''' The text is hashed as its UTF-8 bytes.
    ''' </summary>
    Public Function ComputeStringSha1(ByVal strText As String) As String
        Return HashDeTexto(New SHA1Managed, strText)
    End Function

    Public Function ComputeStringSha512(ByVal strText As String) As String
        Return HashDeTexto(New SHA512Managed, strText)
    End Function

    ''' <summary>
    ''' Genera el archivo de versión junto al instalador: sección [Principal] con Archivo (nombre
    ''' del instalador) y Hash (su SHA-1), que es lo que leen los clientes que lo descargan.
    ''' </summary>
    Public Function GenerarArchivoVersion(ByVal strPathInstalador As String, Optional ByVal strNombreArchivoVersion As String = "version.ini") As Boolean

        Try

            Dim ini As New ClsIni(Path.Combine(Path.GetDirectoryName(Path.GetFullPath(strPathInstalador)), strNombreArchivoVersion))
            ini.WriteEntry("Principal", "Archivo", Path.GetFileName(strPathInstalador))
            ini.WriteEntry("Principal", "Hash", ComputeSha1(strPathInstalador))
            Return True

        Catch ex As Exception

            SimpleLog.Log(ex.ToString)
            Return False

        End Try

    End Function

    Public Function VerififyFileSha1(ByVal filePath As String, ByVal expectedSha1 As String) As Boolean
        Return String.Equals(ComputeSha1(filePath), expectedSha1, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Function VerififyFileSha256(ByVal filePath As String, ByVal expectedSha256 As String) As Boolean
        Return String.Equals(ComputeSha256(filePath), expectedSha256, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Function VerififyFileSha512(ByVal filePath As String, ByVal expectedSha512 As String) As Boolean
        Return String.Equals(ComputeSha512(filePath), expectedSha512, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Shared Function HashDeArchivo(ByVal proveedor As HashAlgorithm, ByVal strPath As String) As String
        Using proveedor
            Using fs As New FileStream(strPath, FileMode.Open, FileAccess.Read)
                Return Hex(proveedor.ComputeHash(fs))
            End Using
        End Using
    End Function

    Private Shared Function HashDeTexto(ByVal proveedor As HashAlgorithm, ByVal strText As String) As String
        Using proveedor
            Return Hex(proveedor.ComputeHash(Encoding.UTF8.GetBytes(strText)))
        End Using
    End Function

    Private Shared Function Hex(ByVal resultado As Byte()) As String

        Dim sb As New StringBuilder
        For Each b As Byte In resultado
            sb.Append(b.ToString("X2"))
        Next
        Return sb.ToString

    End Function

End Class
