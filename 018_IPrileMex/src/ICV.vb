Imports System.Runtime.InteropServices

''' <summary>
''' The virtual client (CV): its folder, its database and the FTP address of the updates.
''' </summary>
<Guid("3C0E5B7A-8D21-4E0F-A6B4-51D2C7E9F012")> _
Public Interface ICV
    ReadOnly Property DirectorioCv() As String
    ReadOnly Property PathCvMdb() As String
    ReadOnly Property BasesDatosNotarnetMdb() As String
    Function ObtenerUrlActualizaciones(ByRef strUrl As String, ByRef strMensajeError As String) As Boolean
End Interface
