' Computes a file's SHA-1 digest as uppercase hexadecimal text for COM callers. The file is opened
' read-only, hashed in one pass by the provider, then closed before the bytes are formatted.
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

<ComClass(ClsHash.ClassId, ClsHash.InterfaceId, ClsHash.EventsId)>
Public Class ClsHash

#Region "COM GUIDs"
    Public Const ClassId As String = "edcca11d-edfe-47dd-a906-9cceefb960cf"
    Public Const InterfaceId As String = "c0fba231-f360-4fb7-9647-e8427bc26a83"
    Public Const EventsId As String = "93be9821-7753-4493-9e0e-1b267ddd31d4"
#End Region

    Public Sub New()
        MyBase.New()
    End Sub

    Public Function ComputeSha1(ByVal strPath As String) As String
        Dim sb As New StringBuilder("")

        Using proveedorSha1 As SHA1CryptoServiceProvider = New SHA1CryptoServiceProvider()
            Dim fmcodigobin As New FileStream(strPath, FileMode.Open, FileAccess.Read)
            Dim resultado() As Byte = proveedorSha1.ComputeHash(fmcodigobin)
            fmcodigobin.Close()
            For Each b As Byte In resultado
                ' "X2" pads each byte to two uppercase digits, so byte 10 becomes "0A" and the
                ' 20-byte digest always yields 40 characters.
                sb.Append(b.ToString("X2"))
            Next
        End Using
        Return sb.ToString()
    End Function
End Class
