Imports System.Runtime.InteropServices

''' <summary>
''' Paths of the scanned policies under DocUni.Polizas, as ClsArchivosPolizas builds them.
''' </summary>
<Guid("6B1E9D24-3F7A-4C85-B2D0-9E8A7C6F5D43")> _
Public Interface IArchivosPolizas
    Function ExtraerNumeroDeProtocoloCompleto(ByVal strNumCompleto As String) As String
    Function cRutaPolizas(ByVal a As String, ByVal EstaEnRaizAntesActualizacion As Boolean) As String
    Function RutaIniDatosPoliza(ByVal NumPolizaCompleto As String, ByVal TipoDoc As String) As String
End Interface
