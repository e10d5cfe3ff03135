' Stand-in for GdPicture.NET 9's LicenseManager (not to be had): it keeps the keys it is given.
' No key is made or checked here.

Public Class LicenseManager

    Private Shared ReadOnly Claves As New List(Of String)

    Public Function RegisterKEY(ByVal Key As String) As Boolean
        If String.IsNullOrEmpty(Key) Then Return False
        Claves.Add(Key)
        Return True
    End Function

End Class
