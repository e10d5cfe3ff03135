''' <summary>
''' Declares a COM-visible interface of miscellaneous settings, most of them typed as String even
''' when they hold yes/no choices. Several Boolean settings are paired with a read-only Boolean of
''' the same name ending in _Inicializado. Grouped sub-objects are exposed read-only: last values
''' used, messages, date and currency formats, and three ClsListaStrings lists. The Serie_
''' properties hold the series, its first entry and its last number. ActLey10_2010 uses the
''' three-state enum rather than text, and Tabulaciones_Formato sits beside the raw Tabulaciones
''' value.
''' </summary>
<System.Runtime.InteropServices.Guid("6CA644BC-4768-49D7-92F4-FB298EA2125E")> _
Public Interface ClsOtros

    ' Sacados de INI "otros" de notarnet

    Property Botonesgrandes() As String
    Property Notarios() As String 'Lista de notarios
    Property Etiquetas() As String 'Cuadro de etiquetas
    Property TipoLetra() As String 'Tipolet
    Property TamañoLetra() As String 'Tamapun
    Property Interlineado() As String 'Intpun
    Property EnPuntos() As String 'enpuntos
    Property SelloEncabezado() As String 'selloencab
    Property SelloEnFirma() As String 'firmasello
    Property Tabulaciones() As String 'Tab001

    '2.0.1
    ReadOnly Property PA_MarcarEnviadoSiAvisos_Inicializado() As Boolean
    Property PartesActas_MarcarComoEnviadoSiAvisos() As Boolean

    '2.0.1
    Property TipoDireccionCompleto() As Boolean
    ReadOnly Property TipoDireccionCompleto_Inicializado() As Boolean

    '2.0.1
    Property TipoDireccionSufijoDe() As Boolean
    ReadOnly Property TipoDireccionSufijoDe_Inicializado() As Boolean

    Property ExpedientesFiltroEstadoDefecto() As String

    '2.0.0
    Property CartaAviso0_OpcTextoRetirada() As Boolean

    '2.0.0
    Property urlCodigosPostales() As String

    '2.0.0
    Property LetraIqzdaCIF_CaracterComprobacionDual() As String

    '2.0.0
    ReadOnly Property MostrarCasillaParticipesObligadosAlPago_Inicializado() As Boolean
    Property MostrarCasillaParticipesObligadosAlPago() As Boolean

    Property TransmitenteyRegimen() As String

    Property QuitarDomcilioConyugal() As Boolean

    Property QuitarRegimenLegal() As Boolean

    Property OficialPorDefecto() As String

    Property NumPeticionFax() As String

    Property AbrirExpedientesAlIniciar() As Boolean

    ReadOnly Property UltimoValorUsado() As ClsUltimoValorUsado
    ReadOnly Property Mensajes() As ClsMensajes
    ReadOnly Property FormatoFecha() As ClsFormatoFecha
    ReadOnly Property FormatoMoneda() As ClsFormatoMoneda

    Property PrimeraLinea() As String 'Tprimeralin
    Property BorrarDocPrepProtocolizar() As String 'Protocoliza
    Property PonerEnNombreYRepresentacion() As String 'comparecealproto
    Property LimpiarParrafosYEspaciosAutomatico() As String 'ponparrafosyespacios
    Property GuardarAutoPoder() As String 'Automatico 'Guarda automático el dni
    Property SelloGrande() As String 'stampbig
    Property SeccionesDiscontinuas() As String 'seccionesdiscontinuas
    Property TipoEuro() As String 'Convervalor
    ReadOnly Property ListaCausasComunicacion() As ClsListaStrings 'Defcausacomunica
    ReadOnly Property ListaMarcadores() As ClsListaStrings 'MarcadoresTexto
    ReadOnly Property ListaRegistros() As ClsListaStrings 'ListaRegistros
    Property NumeroPeticionFax() As String 'Npeticionfaxpeticion

    'Datos Serie
    Property Serie_Serie() As String  'Serie
    Property Serie_PrimeroSerie() As String 'Primero_serie
    Property Serie_UltimoNumero() As String 'ultimo_numero

    Property Tabulaciones_Formato() As String  'Para generar un string con las 20

    '    Propiedades nuevas en la versión 2.0
    Property ActLey10_2010() As EnumActLey10_2010

End Interface
