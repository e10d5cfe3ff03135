''' <summary>
''' Declares, under a fixed COM Guid, one entry's shape: three read-write strings and a read-only
''' Boolean.
''' </summary>
<System.Runtime.InteropServices.Guid("747679B6-687C-4701-B889-2C43AC4ADB0E")> _
Public Interface ClsAdministradorDirectorios_Entrada

    Property Nombre As String
    Property Path As String
    Property Extension As String
    ReadOnly Property EsFija As Boolean

End Interface
