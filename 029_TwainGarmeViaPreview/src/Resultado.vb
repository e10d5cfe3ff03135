''' <summary>
''' Carries a result code plus optional text for callers of the scan methods. When no text has been
''' set, Texto falls back to the fixed message for the current code. Either text goes through
''' LocalizationHelper.LocalizarTexto on every read, so the stored text stays untranslated.
''' </summary>
<Runtime.InteropServices.Guid("A23054F0-F54D-484A-823C-F2F9631A3460")> _
Public Class Resultado
    Implements IResultado

    ''' <summary>
    ''' Holds only explicitly assigned text. An empty value here means the message is taken from the
    ''' code table.
    ''' </summary>
    Private TextoEstandar As String = ""
    ''' <summary>
    ''' This is shared by all instances. A Codigo with no entry here makes the Texto getter throw
    ''' KeyNotFoundException when no text was set.
    ''' </summary>
    Private Shared ResultadoMensajes As New Dictionary(Of EResultado, String) From {{EResultado.Correcto, "Correcto"},
                                                                  {EResultado.General, "Error"},
                                                                  {EResultado.RC_FAILURE, "Falla la conexión con el escáner"},
                                                                  {EResultado.RC_NOT_DS_FJTWAIN, "No se encuentra disponible un driver de escáner válido"},
                                                                  {EResultado.RC_CANCEL, "Operación cancelada"},
                                                                  {EResultado.ErrorImagen, "Errores tratamiento Imagen"},
                                                                  {EResultado.ErrorRutas, "Errores Configuración de Rutas. Revise Config.xml"},
                                                                  {EResultado.ErrorProcesar, "Errores al Procesar Documentos"},
                                                                  {EResultado.ErrorOCR, "Errores al Realizar OCR."},
                                                                  {EResultado.ImagenVolteada, "Detección imagen volteada."},
                                                                  {EResultado.OMR, "Error al realizar OMR."}
    }

    Public Property Codigo() As EResultado Implements IResultado.Codigo
    Public Property Texto() As String Implements IResultado.Texto
        Get
            ' Setting Texto to Nothing or "" restores the code-based message.
            If String.IsNullOrEmpty(TextoEstandar) Then
                Dim sTexto As String = ResultadoMensajes.Item(Codigo)
                Return LocalizationHelper.LocalizarTexto(sTexto)
            End If
            Return LocalizationHelper.LocalizarTexto(TextoEstandar)
        End Get
        Set(value As String)
            TextoEstandar = value
        End Set
    End Property

    Public Sub New()

    End Sub

End Class
