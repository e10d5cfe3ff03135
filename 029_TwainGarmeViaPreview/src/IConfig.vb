' Contract for selecting, configuring and listing scanners and for saving configuration changes.
' ObtenerListaEscaneres is hidden from COM, so COM clients use the string-array variant instead.
Imports System.Runtime.InteropServices

<Guid("2D076F2A-5B9A-4E73-A52D-5CD508F605B2")>
Public Interface IConfig

    Function EscanerSeleccionar() As IResultado
    Function EscanerSeleccionarPorNombre(ByVal Nombre As String) As IResultado

    Function EscanerAbrirConfigurador() As IResultado

    <ComVisible(False)>
    Function ObtenerListaEscaneres() As IList(Of String)

    Function ObtenerListaEscaneresCOM() As String()

    Sub GuardarCambiosDeConfiguracion()

    Property EscanerNombre As String


    Property EscanerConCamaPlana As Integer

    Property HandlerVentana As IntPtr

End Interface
