Imports GdPicture9
''' <summary>
''' Registers the GdPicture licence before any document is read. The office's key is not in the
''' repository: the placeholder stands where it goes.
''' </summary>
Public Class RegisterGdPicture

    Private Const ClaveGdPicture As String = "YOUR_GDPICTURE_KEY"

    Public Sub RegistrarControles()
        Dim licencia As New LicenseManager
        licencia.RegisterKEY(ClaveGdPicture)
    End Sub

End Class
