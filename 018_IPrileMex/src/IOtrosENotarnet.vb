' Declares the COM-visible contract for the Notarnet group of deed settings. Most members are
' String values, some are Boolean switches with read-only _Inicializado Booleans beside them, and
' four subordinate settings objects and three IListaStrings lists hang off it. The fixed Guid
' keeps the interface identity stable for registered COM clients. COM binds members by their
' position in declaration order, so new members belong at the end rather than between existing
' ones.
Imports System.Runtime.InteropServices
Imports ISollaRa
''' <summary>
''' Interface para organizar la tabla de Otros valores de configuración de Escrituras.
'''</summary>
<Guid("2B996FE2-5530-45DF-81CA-D61A099F7C5C")> _
Public Interface IOtrosENotarnet

#Region "Strings con métodos difíciles."

#Region "CartaAviso_Botonesgrandes"
    ''' <summary>
    ''' Each member in this region is a plain read/write String, so any parsing of its text happens
    ''' outside this interface.
    ''' </summary>
    Property Botonesgrandes() As String
#End Region

#Region "Solic_Notarios"
    Property Notarios() As String
#End Region

#Region "Textos_Etiquetas"
    Property Etiquetas() As String
#End Region


#Region "TipoLetra"

    Property TipoLetra() As String
#End Region

#Region "TamañoLetra"

    Property TamañoLetra() As String
#End Region

#Region "Interlineado"

    Property Interlineado() As String
#End Region

#Region "EnPuntos"

    Property EnPuntos() As String
#End Region

#Region "SelloEncabezado"

    Property SelloEncabezado() As String
#End Region

#Region "SelloEnFirma"

    Property SelloEnFirma() As String
#End Region

#Region "Tabulaciones"
    Property Tabulaciones() As String
#End Region

#End Region

#Region "Parámetros con métodos simples"
    ''' <summary>
    ''' The _Inicializado members have no setter, so callers can test them but cannot change them
    ''' through this contract.
    ''' </summary>
    ReadOnly Property PA_MarcarEnviadoSiAvisos_Inicializado() As Boolean
    Property PartesActas_MarcarComoEnviadoSiAvisos() As Boolean
    Property TipoDireccionCompleto() As Boolean
    ReadOnly Property TipoDireccionCompleto_Inicializado() As Boolean
    Property TipoDireccionSufijoDe() As Boolean
    ReadOnly Property TipoDireccionSufijoDe_Inicializado() As Boolean
    Property ExpedientesFiltroEstadoDefecto() As String
    Property CartaAviso0_OpcTextoRetirada() As Boolean
    Property urlCodigosPostales() As String
    Property LetraIqzdaCIF_CaracterComprobacionDual() As String
    ReadOnly Property MostrarCasillaParticipesObligadosAlPago_Inicializado() As Boolean
    Property MostrarCasillaParticipesObligadosAlPago() As Boolean
    Property TransmitenteyRegimen() As String
    Property QuitarDomcilioConyugal() As Boolean
    Property QuitarRegimenLegal() As Boolean
    Property OficialPorDefecto() As String
    Property NumPeticionFax() As String
    Property AbrirExpedientesAlIniciar() As Boolean
#End Region

#Region "Subordinados con su propia interface"
    ''' <summary>
    ''' These objects are exposed without setters, so a caller can change their contents through
    ''' their own interfaces but cannot replace the objects themselves.
    ''' </summary>
    ReadOnly Property UltimoValorUsado() As IUltimoValorUsado
    ReadOnly Property Mensajes() As IMensajes
    ReadOnly Property FormatoFecha() As IFormatoFecha
    ReadOnly Property FormatoMoneda() As IFormatoMoneda
#End Region

#Region "Subordinados de textos con su propia interface"
    Property PrimeraLinea() As String
    Property BorrarDocPrepProtocolizar() As String
    Property PonerEnNombreYRepresentacion() As String
    Property LimpiarParrafosYEspaciosAutomatico() As String
    Property GuardarAutoPoder() As String
    Property SelloGrande() As String
    Property SeccionesDiscontinuas() As String
    Property TipoEuro() As String
    ReadOnly Property ListaCausasComunicacion() As IListaStrings
    ReadOnly Property ListaMarcadores() As IListaStrings
    ReadOnly Property ListaRegistros() As IListaStrings

    ''' <summary>
    ''' NumeroPeticionFax is a member separate from NumPeticionFax above, and nothing in the
    ''' interface links the two values.
    ''' </summary>
    Property NumeroPeticionFax() As String
#End Region

#Region "Serie"
    Property Serie_Serie() As String
    Property Serie_PrimeroSerie() As String
    Property Serie_UltimoNumero() As String
#End Region

#Region "Otros_Tabulaciones"
    Property Tabulaciones_Formato() As String
#End Region

    ''' <summary>
    ''' Typed as EnumActLey10_2010 rather than String, so the value crosses the interface as that
    ''' enumeration.
    ''' </summary>
    Property ActLey10_2010() As EnumActLey10_2010

    Sub ActualizarUrlCodigosPostales()
End Interface
