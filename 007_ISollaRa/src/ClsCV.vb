''' <summary>
''' Declares, under a fixed COM Guid, three read-only strings and a function. The function returns
''' success as a Boolean and fills a URL and an error text through its ByRef arguments.
''' </summary>
<System.Runtime.InteropServices.Guid("8B5F59B1-B840-4FF0-87CD-686218040D6F")> _
Public Interface ClsCV

    ReadOnly Property DirectorioCv() As String
    ReadOnly Property PathCvMdb() As String
    ReadOnly Property BasesDatosLorvivexMdb() As String
    Function ObtenerUrlActualizaciones(ByRef strUrl As String, ByRef strMensajeError As String) As Boolean

End Interface
