''' <summary>
''' Groups a TipoSOenum identifier, a Version and a description string.
''' </summary>
Public Class ClsInfoSO
    Public Property Id As TipoSOenum
    Public Property Version As Version
    Public Property Descripcion As String
End Class
