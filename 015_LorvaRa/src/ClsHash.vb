' Computes the SHA-1 digest of a file's contents and returns it as uppercase hexadecimal text.
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices

<ComClass(ClsHash.ClassId, ClsHash.InterfaceId, ClsHash.EventsId)> _
Public Class ClsHash

#Region "COM GUIDs"
    Public Const ClassId As String = "39c2cd8a-e02d-44a2-ae11-f3a68b86864a"
    Public Const InterfaceId As String = "d2f169ea-6c80-41db-98f0-d060d1d05371"
    Public Const EventsId As String = "8ae60f47-357a-427d-b629-2eff2a73f249"
#End Region

    Function ComputeSha1(ByVal strPath As String) As String
        Dim strHash As New StringBuilder("")
        Using SHA1Obj As New SHA1CryptoServiceProvider
            ' The file is opened read-only and read to the end by ComputeHash; a missing or locked
            ' file throws to the caller, because nothing here catches.
            Dim fStream As New System.IO.FileStream(strPath, FileMode.Open, FileAccess.Read)
            Dim resBytes() As Byte
            resBytes = SHA1Obj.ComputeHash(fStream)
            fStream.Close()
            Dim b As Byte
            For Each b In resBytes
                ' X2 writes each byte as two uppercase hex digits, so 10 becomes 0A and the
                ' 20-byte digest gives 40 characters.
                strHash.Append(b.ToString("X2"))
            Next
        End Using

        Return strHash.ToString
    End Function
End Class
