' Contract for scan jobs with three entry points: a multipage TIFF path, an array of integer image
' IDs, or pages added to an existing image ID. Each returns an IResultado. The first two take
' ByRef arguments, so implementations can hand values back through them. Properties set paper
' source, colour mode, document count and which windows appear. Two events are declared:
' ProcesoIniciado with an Integer and ProcesoCompletado with an IResultado.
Imports System.ComponentModel
Imports System.Runtime.InteropServices

<Guid("90B77E34-238B-4262-BABD-D4792326C9C5")>
Public Interface IProcesar

    Function DigitalizarMultiTIFF(ByRef StrRutaTiff As String) As IResultado

    Function DigitalizarEnArrayIdGdPicture(ByRef ArrayIdGdPicture() As Integer) As IResultado

    Function DigitalizarAgregarPaginasTifImageID(ByVal ImageIDOriigen As Integer) As IResultado

    Property ScanSnapScanners() As Boolean

    Property EscanerOrigenPapel As eEscanerOrigenPapel
    Property EscanerIntercalarVariosDocumentos As Boolean
    Property EscanerMostrarVentanaProgreso As Boolean
    Property EscanerMostrarFormulario As Boolean
    Property EscanerNumeroDocumentosAProcesar As Integer
    Property EscanerMostrarVentanaConfiguracion As Boolean
    Property EscanerConvertirBN200dpi As Boolean
    Property EscanerColorImagen As EnumColorImagen

    Property ProcesarRutaCarpetaOriginales As String

    Property HandlerVentana As IntPtr

    Event ProcesoCompletado(value As IResultado)
    Event ProcesoIniciado(value As Integer)


    ''' <summary>
    ''' Hidden from COM because BackgroundWorker is a .NET-only type.
    ''' </summary>
    <ComVisible(False)>
    Property sBackgroundWorker As System.ComponentModel.BackgroundWorker

End Interface
