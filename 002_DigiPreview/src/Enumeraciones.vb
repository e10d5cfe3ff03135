''' <summary>
''' The kind of the document that was opened (MainWindow.TipoArchivoOriginal, Indefinido until one is).
''' TIFF is 0: the callers test the kind against 0 (a PDF is any other kind).
''' </summary>
Public Enum EnumFormatosImagen
    TIFF
    Indefinido
    PDF
    PDF_A
    PDF_OCR
    PDF_A_OCR
    PDF_SoloTexto
End Enum

''' <summary>
''' The colour of the pages that are scanned or added (MainWindow.ColorImagenOriginal).
''' </summary>
Public Enum EnumColorImagen
    ConfiguracionEscaner
    BlancoyNegro
    EscalaGrises
    Color
End Enum

''' <summary>
''' What the user chose to do with the pages acquired (from the scanner, a file or a model): every
''' value from AbrirDocumento up to, not including, Cancelar is an action.
''' </summary>
Public Enum AdquirirDesdeResponseEnum
    AbrirDocumento
    AgregarPaginas
    InserarPaginas
    Sobreescribir
    NuevoExpediente
    Cancelar
End Enum

''' <summary>
''' The resolution GarmeVia digitizes a file at (ClsEscanGarmeVia.DigitalizarArchivoNtn).
''' </summary>
Public Enum NtnEnumResolucion
    Baja
End Enum

''' <summary>
''' Where the manual signature goes: the rectangle drawn on the viewer, in inches, and its page.
''' </summary>
Public Class ntnCoordenadasFirmaManual
    Public CoordHorizontal As Single
    Public CoordVertical As Single
    Public Ancho As Single
    Public Alto As Single
    Public NumPaginaFirma As Integer
End Class
