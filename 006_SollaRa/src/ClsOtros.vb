' Exposes program settings kept in several ini files to COM clients as typed properties, plus a
' few helper objects and string lists. Most properties map one fixed section and key of an ini
' object reached through the parent link (Notarnet, ConfGeneral, ConfLocal, Fax, Serie, DocUni),
' reading with "" as the default and writing straight back, so nothing is cached in this class.
' Boolean settings go through the ini object's BoolFromStr and StrFromBool, and the _Inicializado
' companions report whether the key holds any text, so callers can tell an unset flag from a
' stored one. The constructor must run after the parent's ini objects exist: it builds the helpers
' and lists once, while the plain properties look up the parent's ini objects again on every
' access. Two getters write to the file when their entry is empty, and NumeroPeticionFax skips the
' held ini objects and opens Fax.ini from the fax folder on each call.
Option Compare Text
Option Explicit On

Imports IBelneTro
Imports ISollaRa
Imports System.IO
Imports System.Environment

''' <summary>
''' The three GUIDs given to ComClass fix the class, interface and event identities that COM clients
''' bind to, so changing any of them cuts off clients registered against the current values.
''' </summary>
<Microsoft.VisualBasic.ComClass("E16A6970-3A9B-4982-8740-F298A28B36C4", "2B5203C6-050D-4E83-8918-E12267CF16A2", "E5398618-4334-4A7C-ABC2-D0AB0BFF7391")> Public Class ClsOtros
    Implements ISollaRa.ClsOtros

    ''' <summary>
    ''' Set once by the constructor and never replaced; the forwarding properties and nearly every
    ''' setting accessor dereference it, so no member works before construction has run.
    ''' </summary>
    Private _parent As ClsEnlaceLorvivex = Nothing

    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisLorvivex() As ClsInisNotarnet
        Get
            Return _parent.InisLorvivex
        End Get
    End Property

    <System.Runtime.InteropServices.ComVisible(False)> _
    Public ReadOnly Property NtnLibFactory As ClsVelraNoFactory
        Get
            Return _parent.NtnLibFactory
        End Get
    End Property

    ''' <summary>
    ''' Builds every sub-object once, and all of them share this parent. The three lists get the ini
    ''' objects that parent.InisLorvivex holds at this moment, so InisLorvivex must already be
    ''' loaded when this runs.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceLorvivex)
        _parent = parent
        ' Each helper receives the parent itself rather than this object, and the instances made
        ' here are the ones the read-only properties below hand out for this object's whole life.
        _UltimoValorUsado = New ClsUltimoValorUsado(parent)
        _Mensajes = New ClsMensajes(parent)
        _FormatoFecha = New ClsFormatoFecha(parent)
        _FormatoMoneda = New ClsFormatoMoneda(parent)
        _ListaCausasComunicacion = New ClsListaStrings(parent, parent.InisLorvivex.ListaCausasComunicacion, "lista")
        _ListaMarcadores = New ClsListaStrings(parent, parent.InisLorvivex.Listamar, "listademarcadores")
        ' The registry list reads from the main Lorvivex file, not from a list file of its own.
        _ListaRegistros = New ClsListaStrings(parent, parent.InisLorvivex.Notarnet, "Registros")
    End Sub

    ''' <summary>
    ''' Plain text settings in the Otros section of the Lorvivex file. Values are stored and
    ''' returned unparsed, and a missing key reads as "".
    ''' </summary>
    Public Property Botonesgrandes() As String Implements ISollaRa.ClsOtros.Botonesgrandes
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Otros", "Botonesgrandes", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("Otros", "Botonesgrandes", value)
        End Set
    End Property

    Public Property Notarios() As String Implements ISollaRa.ClsOtros.Notarios
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Otros", "NOTARIOS", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("Otros", "NOTARIOS", value)
        End Set
    End Property

    Public Property Etiquetas() As String Implements ISollaRa.ClsOtros.Etiquetas
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Otros", "ETIQUETAS", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("Otros", "ETIQUETAS", value)
        End Set
    End Property

    ''' <summary>
    ''' TipoLetra, TamañoLetra, Interlineado and EnPuntos are independent keys; nothing here checks
    ''' that a size or spacing is numeric or ties either to EnPuntos, so any consistency among them
    ''' is left to callers.
    ''' </summary>
    Public Property TipoLetra() As String Implements ISollaRa.ClsOtros.TipoLetra
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Otros", "TipoLetra", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("Otros", "TipoLetra", Value)
        End Set
    End Property

    Public Property TamañoLetra() As String Implements ISollaRa.ClsOtros.TamañoLetra
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Otros", "TamañoLetra", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("Otros", "TamañoLetra", Value)
        End Set
    End Property

    Public Property Interlineado() As String Implements ISollaRa.ClsOtros.Interlineado
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Otros", "Interlineado", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("Otros", "Interlineado", Value)
        End Set
    End Property

    Public Property EnPuntos() As String Implements ISollaRa.ClsOtros.EnPuntos
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Otros", "EnPuntos", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("Otros", "EnPuntos", Value)
        End Set
    End Property

    ''' <summary>
    ''' SelloEncabezado and SelloEnFirma are separate keys in Otros, whereas SelloGrande further
    ''' down lives in the PorDefecto section of the same file.
    ''' </summary>
    Public Property SelloEncabezado() As String Implements ISollaRa.ClsOtros.SelloEncabezado
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Otros", "SelloEncabezado", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("Otros", "SelloEncabezado", Value)
        End Set
    End Property

    Public Property SelloEnFirma() As String Implements ISollaRa.ClsOtros.SelloEnFirma
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Otros", "SelloEnFirma", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("Otros", "SelloEnFirma", Value)
        End Set
    End Property

    ''' <summary>
    ''' This entry is in the Otros section; Tabulaciones_Formato uses section Tabulaciones with key
    ''' Formato, so the two never share a value.
    ''' </summary>
    Public Property Tabulaciones() As String Implements ISollaRa.ClsOtros.Tabulaciones
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Otros", "Tabulaciones", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("Otros", "Tabulaciones", Value)
        End Set
    End Property

    Public ReadOnly Property PA_MarcarEnviadoSiAvisos_Inicializado() As Boolean Implements ISollaRa.ClsOtros.PA_MarcarEnviadoSiAvisos_Inicializado
        Get
            ' The Trim makes a value of spaces count as not set. There is no Nothing check on
            ' ConfGeneral here, unlike the property below.
            Return "" <> _parent.InisLorvivex.ConfGeneral.ReadEntry("Partes-Actas", "MarcarComoEnviadoSiAvisos", "").Trim
        End Get
    End Property

    ''' <summary>
    ''' The only ConfGeneral member that checks for a missing ConfGeneral: the getter then returns
    ''' False, and the setter throws instead of losing the value quietly.
    ''' </summary>
    Public Property PartesActas_MarcarComoEnviadoSiAvisos() As Boolean Implements ISollaRa.ClsOtros.PartesActas_MarcarComoEnviadoSiAvisos
        Get
            Dim oini As ClsIni = _parent.InisLorvivex.ConfGeneral
            If oini Is Nothing Then
                Return False
            Else
                ' A missing key reaches BoolFromStr as the text "1" rather than "" as with the
                ' other flags, so the default is whatever BoolFromStr makes of "1".
                Return oini.BoolFromStr(_parent.InisLorvivex.ConfGeneral.ReadEntry("Partes-Actas", "MarcarComoEnviadoSiAvisos", "1"))
            End If
        End Get
        Set(value As Boolean)
            Dim oini As ClsIni = _parent.InisLorvivex.ConfGeneral
            If oini Is Nothing Then
                ' Throwing tells the caller the write did not happen; the Spanish message text is
                ' passed up unchanged.
                Throw New Exception("El archivo de configuración 'ConfiguracionGeneral' no se ha inicializado")
            End If
            oini.WriteEntry("Partes-Actas", "MarcarComoEnviadoSiAvisos", oini.StrFromBool(value))
        End Set
    End Property

    ''' <summary>
    ''' A missing key hands "" to BoolFromStr, so an unset flag reads as whatever BoolFromStr makes
    ''' of empty text; TipoDireccionCompleto_Inicializado is how callers tell that case apart. The
    ''' flags below follow the same pattern.
    ''' </summary>
    Public Property TipoDireccionCompleto() As Boolean Implements ISollaRa.ClsOtros.TipoDireccionCompleto
        Get
            With _parent.InisLorvivex.ConfGeneral
                Return .BoolFromStr(.ReadEntry("Configuracion", "TipoDireccionCompleto", ""))
            End With
        End Get
        Set(ByVal value As Boolean)
            With _parent.InisLorvivex.ConfGeneral
                .WriteEntry("Configuracion", "TipoDireccionCompleto", .StrFromBool(value))
            End With
        End Set
    End Property

    Public ReadOnly Property TipoDireccionCompleto_Inicializado() As Boolean Implements ISollaRa.ClsOtros.TipoDireccionCompleto_Inicializado
        Get
            ' No Trim here, unlike PA_MarcarEnviadoSiAvisos_Inicializado and
            ' MostrarCasillaParticipesObligadosAlPago_Inicializado, so the test sees the text
            ' exactly as ReadEntry returns it.
            Return _parent.InisLorvivex.ConfGeneral.ReadEntry("Configuracion", "TipoDireccionCompleto", "") <> ""
        End Get
    End Property


    ''' <summary>
    ''' Pairs with TipoDireccionCompleto: same section and read/write scheme, with its own
    ''' _Inicializado companion just below.
    ''' </summary>
    Public Property TipoDireccionSufijoDe() As Boolean Implements ISollaRa.ClsOtros.TipoDireccionSufijoDe
        Get
            With _parent.InisLorvivex.ConfGeneral
                Return .BoolFromStr(.ReadEntry("Configuracion", "TipoDireccionSufijoDe", ""))
            End With
        End Get
        Set(ByVal value As Boolean)
            With _parent.InisLorvivex.ConfGeneral
                .WriteEntry("Configuracion", "TipoDireccionSufijoDe", .StrFromBool(value))
            End With
        End Set
    End Property

    Public ReadOnly Property TipoDireccionSufijoDe_Inicializado() As Boolean Implements ISollaRa.ClsOtros.TipoDireccionSufijoDe_Inicializado
        Get
            Return _parent.InisLorvivex.ConfGeneral.ReadEntry("Configuracion", "TipoDireccionSufijoDe", "") <> ""
        End Get
    End Property

    ''' <summary>
    ''' The key name differs from the property name; values already stored under
    ''' Exp_FiltroEstadoDefecto are found only while that key stays as written.
    ''' </summary>
    Public Property ExpedientesFiltroEstadoDefecto() As String Implements ISollaRa.ClsOtros.ExpedientesFiltroEstadoDefecto
        Get
            Return InisLorvivex.ConfGeneral.ReadEntry("Configuracion", "Exp_FiltroEstadoDefecto", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.ConfGeneral.WriteEntry("Configuracion", "Exp_FiltroEstadoDefecto", value)
        End Set
    End Property


    ''' <summary>
    ''' The file key is CartaAviso0-TextoRetirada, with a hyphen and no Opc. There is no
    ''' _Inicializado companion, so through this class an unset entry cannot be told from whatever
    ''' BoolFromStr makes of empty text.
    ''' </summary>
    Public Property CartaAviso0_OpcTextoRetirada() As Boolean Implements ISollaRa.ClsOtros.CartaAviso0_OpcTextoRetirada
        Get
            With _parent.InisLorvivex.ConfGeneral
                Return .BoolFromStr(.ReadEntry("Configuracion", "CartaAviso0-TextoRetirada", ""))
            End With
        End Get
        Set(ByVal value As Boolean)
            With _parent.InisLorvivex.ConfGeneral
                .WriteEntry("Configuracion", "CartaAviso0-TextoRetirada", .StrFromBool(value))
            End With
        End Set
    End Property

    ''' <summary>
    ''' The address is stored and returned as plain text; nothing here checks its form.
    ''' </summary>
    Public Property urlCodigosPostales() As String Implements ISollaRa.ClsOtros.urlCodigosPostales
        Get
            Return InisLorvivex.ConfGeneral.ReadEntry("Configuracion", "url-codigos-postales", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.ConfGeneral.WriteEntry("Configuracion", "url-codigos-postales", value)
        End Set
    End Property

    ''' <summary>
    ''' Passed through unchecked; any length or character is stored as given.
    ''' </summary>
    Public Property LetraIqzdaCIF_CaracterComprobacionDual() As String Implements ISollaRa.ClsOtros.LetraIqzdaCIF_CaracterComprobacionDual
        Get
            Return InisLorvivex.ConfGeneral.ReadEntry("Configuracion", "LetraIqzdaCIF-CaracterComprobacionDual", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.ConfGeneral.WriteEntry("Configuracion", "LetraIqzdaCIF-CaracterComprobacionDual", value)
        End Set
    End Property

    Public ReadOnly Property MostrarCasillaParticipesObligadosAlPago_Inicializado() As Boolean Implements ISollaRa.ClsOtros.MostrarCasillaParticipesObligadosAlPago_Inicializado
        Get
            ' Trims before testing, so a value of spaces counts as not set.
            Return "" <> _parent.InisLorvivex.ConfGeneral.ReadEntry("Configuracion", "MostrarCasillaParticipesObligadosAlPago", "").Trim
        End Get
    End Property

    Public Property MostrarCasillaParticipesObligadosAlPago() As Boolean Implements ISollaRa.ClsOtros.MostrarCasillaParticipesObligadosAlPago
        Get
            With _parent.InisLorvivex.ConfGeneral
                Return .BoolFromStr(.ReadEntry("Configuracion", "MostrarCasillaParticipesObligadosAlPago", ""))
            End With
        End Get
        Set(ByVal value As Boolean)
            With _parent.InisLorvivex.ConfGeneral
                .WriteEntry("Configuracion", "MostrarCasillaParticipesObligadosAlPago", .StrFromBool(value))
            End With
        End Set
    End Property

    ''' <summary>
    ''' The getter goes through _parent.InisLorvivex and the setter through InisLorvivex. Both reach
    ''' the same ConfGeneral object.
    ''' </summary>
    Public Property TransmitenteyRegimen() As String Implements ISollaRa.ClsOtros.TransmitenteyRegimen
        Get
            Return _parent.InisLorvivex.ConfGeneral.ReadEntry("Configuracion", "TransmitenteyRegimen", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.ConfGeneral.WriteEntry("Configuracion", "TransmitenteyRegimen", value)
        End Set
    End Property

    ''' <summary>
    ''' The property and the key share the same spelling; changing either one breaks interface
    ''' callers or the match with values already in the file.
    ''' </summary>
    Public Property QuitarDomcilioConyugal() As Boolean Implements ISollaRa.ClsOtros.QuitarDomcilioConyugal
        Get
            With _parent.InisLorvivex.ConfGeneral
                Return .BoolFromStr(.ReadEntry("Configuracion", "QuitarDomcilioConyugal", ""))
            End With
        End Get
        Set(ByVal value As Boolean)
            With _parent.InisLorvivex.ConfGeneral
                .WriteEntry("Configuracion", "QuitarDomcilioConyugal", .StrFromBool(value))
            End With
        End Set
    End Property

    Public Property QuitarRegimenLegal() As Boolean Implements ISollaRa.ClsOtros.QuitarRegimenLegal
        Get
            With _parent.InisLorvivex.ConfGeneral
                Return .BoolFromStr(.ReadEntry("Configuracion", "QuitarRegimenLegal", ""))
            End With
        End Get
        Set(ByVal value As Boolean)
            With _parent.InisLorvivex.ConfGeneral
                .WriteEntry("Configuracion", "QuitarRegimenLegal", .StrFromBool(value))
            End With
        End Set
    End Property

    ''' <summary>
    ''' Kept in the DefectoGestion section under IdOficial; the id is handled as text, with no
    ''' numeric check.
    ''' </summary>
    Public Property OficialPorDefecto() As String Implements ISollaRa.ClsOtros.OficialPorDefecto
        Get
            Return InisLorvivex.Notarnet.ReadEntry("DefectoGestion", "IdOficial", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("DefectoGestion", "IdOficial", value)
        End Set
    End Property

    ''' <summary>
    ''' Goes through the Fax ini held by InisLorvivex, with section and key both "fax".
    ''' NumeroPeticionFax below reads the file directly under section "Fax".
    ''' </summary>
    Public Property NumPeticionFax() As String Implements ISollaRa.ClsOtros.NumPeticionFax
        Get
            Return InisLorvivex.Fax.ReadEntry("fax", "fax", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Fax.WriteEntry("fax", "fax", value)
        End Set
    End Property

    ''' <summary>
    ''' Reads ConfLocal, the only use of that ini object in this class.
    ''' </summary>
    Public Property AbrirExpedientesAlIniciar() As Boolean Implements ISollaRa.ClsOtros.AbrirExpedientesAlIniciar
        Get
            With InisLorvivex.ConfLocal
                Dim Valor As String = .ReadEntry("opciones-inicio", "AbrirExpedientes", "")
                ' An empty entry is written back as True and True is returned, so the first read
                ' on a fresh file stores the value; later reads go through BoolFromStr. The check
                ' has no Trim, so a value of spaces goes to BoolFromStr.
                If Valor = "" Then
                    InisLorvivex.ConfLocal.WriteEntry("opciones-inicio", "AbrirExpedientes", .StrFromBool(True))
                    Return True
                Else
                    Return .BoolFromStr(Valor)
                End If
            End With
        End Get
        Set(ByVal value As Boolean)
            With InisLorvivex.ConfLocal
                .WriteEntry("opciones-inicio", "AbrirExpedientes", .StrFromBool(value))
            End With
        End Set
    End Property


    Public ReadOnly Property UltimoValorUsado() As ISollaRa.ClsUltimoValorUsado Implements ISollaRa.ClsOtros.UltimoValorUsado
        Get
            ' Always returns the instance built in the constructor; the same holds for Mensajes,
            ' FormatoFecha, FormatoMoneda and the three lists.
            Return _UltimoValorUsado
        End Get
    End Property
    ''' <summary>
    ''' Typed as the interface, while the other helper fields use the concrete classes; all are
    ''' filled in the constructor.
    ''' </summary>
    Private _UltimoValorUsado As ISollaRa.ClsUltimoValorUsado = Nothing

    Public ReadOnly Property Mensajes() As ISollaRa.ClsMensajes Implements ISollaRa.ClsOtros.Mensajes
        Get
            Return _Mensajes
        End Get
    End Property
    Private _Mensajes As ClsMensajes = Nothing

    Public ReadOnly Property FormatoFecha() As ISollaRa.ClsFormatoFecha Implements ISollaRa.ClsOtros.FormatoFecha
        Get
            Return _FormatoFecha
        End Get
    End Property
    Private _FormatoFecha As ClsFormatoFecha = Nothing

    Public ReadOnly Property FormatoMoneda() As ISollaRa.ClsFormatoMoneda Implements ISollaRa.ClsOtros.FormatoMoneda
        Get
            Return _FormatoMoneda
        End Get
    End Property
    Private _FormatoMoneda As ClsFormatoMoneda = Nothing



    Public Property PrimeraLinea() As String Implements ISollaRa.ClsOtros.PrimeraLinea
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Otros", "PrimeraLinea", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("Otros", "PrimeraLinea", Value)
        End Set
    End Property

    ''' <summary>
    ''' These defaults live in the PorDefecto section of the Lorvivex file, and their text is passed
    ''' through unparsed.
    ''' </summary>
    Public Property BorrarDocPrepProtocolizar() As String Implements ISollaRa.ClsOtros.BorrarDocPrepProtocolizar
        Get
            Return InisLorvivex.Notarnet.ReadEntry("PorDefecto", "BorrarDocPrepProtocolizar", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("PorDefecto", "BorrarDocPrepProtocolizar", Value)
        End Set
    End Property

    ''' <summary>
    ''' Sits among the PorDefecto defaults but reads ConfGeneral, section Configuracion, not the
    ''' PorDefecto section of the Lorvivex file.
    ''' </summary>
    Public Property PonerEnNombreYRepresentacion() As String Implements ISollaRa.ClsOtros.PonerEnNombreYRepresentacion
        Get
            Return InisLorvivex.ConfGeneral.ReadEntry("Configuracion", "PonerEnNombreYRepresentacion", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.ConfGeneral.WriteEntry("Configuracion", "PonerEnNombreYRepresentacion", Value)
        End Set
    End Property

    Public Property LimpiarParrafosYEspaciosAutomatico() As String Implements ISollaRa.ClsOtros.LimpiarParrafosYEspaciosAutomatico
        Get
            Return InisLorvivex.Notarnet.ReadEntry("PorDefecto", "LimpiarParrafosYEspaciosAutomatico", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("PorDefecto", "LimpiarParrafosYEspaciosAutomatico", Value)
        End Set
    End Property

    Public Property GuardarAutoPoder() As String Implements ISollaRa.ClsOtros.GuardarAutoPoder
        Get
            Return InisLorvivex.Notarnet.ReadEntry("PorDefecto", "GuardarAutoPoder", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("PorDefecto", "GuardarAutoPoder", Value)
        End Set
    End Property

    Public Property SelloGrande() As String Implements ISollaRa.ClsOtros.SelloGrande
        Get
            Return InisLorvivex.Notarnet.ReadEntry("PorDefecto", "SelloGrande", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("PorDefecto", "SelloGrande", Value)
        End Set
    End Property

    ''' <summary>
    ''' Uses the DocUni ini object, section Programas.
    ''' </summary>
    Public Property SeccionesDiscontinuas() As String Implements ISollaRa.ClsOtros.SeccionesDiscontinuas
        Get
            Return InisLorvivex.DocUni.ReadEntry("Programas", "SeccionesDiscontinuas", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.DocUni.WriteEntry("Programas", "SeccionesDiscontinuas", Value)
        End Set
    End Property

    Public Property TipoEuro() As String Implements ISollaRa.ClsOtros.TipoEuro
        Get
            ' Section and key share the name TipoEuro.
            Return InisLorvivex.Notarnet.ReadEntry("TipoEuro", "TipoEuro", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("TipoEuro", "TipoEuro", Value)
        End Set
    End Property

    Public ReadOnly Property ListaCausasComunicacion() As ISollaRa.ClsListaStrings Implements ISollaRa.ClsOtros.ListaCausasComunicacion
        Get
            Return _ListaCausasComunicacion
        End Get
    End Property
    Private _ListaCausasComunicacion As ClsListaStrings = Nothing

    Public ReadOnly Property ListaMarcadores() As ISollaRa.ClsListaStrings Implements ISollaRa.ClsOtros.ListaMarcadores
        Get
            Return _ListaMarcadores
        End Get
    End Property
    Private _ListaMarcadores As ClsListaStrings = Nothing

    ''' <summary>
    ''' Backed by the main Lorvivex ini, not by a list file of its own.
    ''' </summary>
    Public ReadOnly Property ListaRegistros() As ISollaRa.ClsListaStrings Implements ISollaRa.ClsOtros.ListaRegistros
        Get
            Return _ListaRegistros
        End Get
    End Property
    Private _ListaRegistros As ClsListaStrings = Nothing

    ''' <summary>
    ''' Hidden from COM. Each call rebuilds the path from Carpetas.Fax and opens Fax.ini anew
    ''' instead of using InisLorvivex.Fax, so whatever the folder holds at that moment is what gets
    ''' read.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Public Property NumeroPeticionFax() As String Implements ISollaRa.ClsOtros.NumeroPeticionFax
        Get
            ' The With evaluates Combinar2 once, and its ToString text serves as the path for both
            ' the existence check and opening the ini.
            With NtnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.Fax, "Fax.ini")
                If Not File.Exists(.ToString) Then
                    ' A missing file and an empty entry both read as "", so callers cannot tell
                    ' them apart.
                    Return ""
                Else
                    ' A new ini object is made on every call, so nothing read here is kept between
                    ' calls.
                    Return NtnLibFactory.NewClsIni(.ToString).ReadEntry("Fax", "Fax", "")
                End If
            End With
        End Get
        Set(value As String)
            With NtnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.Fax, "Fax.ini")
                If Not File.Exists(.ToString) Then
                    ' The setter never creates Fax.ini: it writes only when the file already
                    ' exists and otherwise throws an IOException that names the folder.
                    Throw New IOException("La carpeta " & _parent.Carpetas.Fax & " no existe o no es accesible")
                Else
                    NtnLibFactory.NewClsIni(.ToString).WriteEntry("Fax", "Fax", value)
                End If
            End With
        End Set
    End Property

    Public Property Serie_Serie As String Implements ISollaRa.ClsOtros.Serie_Serie
        Get
            ' Uses the Serie ini object, with section and key both serie.
            Return InisLorvivex.Serie.ReadEntry("serie", "serie", "")
        End Get
        Set(value As String)
            InisLorvivex.Serie.WriteEntry("serie", "serie", value)
        End Set
    End Property

    Public Property Serie_PrimeroSerie As String Implements ISollaRa.ClsOtros.Serie_PrimeroSerie
        Get
            ' The key includes the trailing $ and only an exact match finds the stored value.
            Return InisLorvivex.Serie.ReadEntry("serie", "primeroserie$", "")
        End Get
        Set(value As String)
            InisLorvivex.Serie.WriteEntry("serie", "primeroserie$", value)
        End Set
    End Property

    Public Property Serie_UltimoNumero As String Implements ISollaRa.ClsOtros.Serie_UltimoNumero
        Get
            ' Held as text; read and write are separate calls, so any read, increment and write
            ' sequence happens in the caller.
            Return InisLorvivex.Serie.ReadEntry("serie", "UltimoNumero", "")
        End Get
        Set(value As String)
            InisLorvivex.Serie.WriteEntry("serie", "UltimoNumero", value)
        End Set
    End Property

    Public Property Tabulaciones_Formato As String Implements ISollaRa.ClsOtros.Tabulaciones_Formato
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Tabulaciones", "Formato", "")
        End Get
        Set(value As String)
            InisLorvivex.Notarnet.WriteEntry("Tabulaciones", "Formato", value)
        End Set
    End Property

    ''' <summary>
    ''' Reading this has a side effect. An empty or missing entry is written back as
    ''' Si, so the first read stores that value in the file. Any stored text that
    ''' matches neither No nor Si, including a number outside the enum, is
    ''' read as Personalizado.
    ''' </summary>
    Public Property ActLey10_2010 As EnumActLey10_2010 Implements ISollaRa.ClsOtros.ActLey10_2010
        Get
            ' Kept in the Sociedades section of ConfGeneral.
            Dim lcRetVal As String = InisLorvivex.ConfGeneral.ReadEntry("Sociedades", "ActLey10_2010", "")
            If lcRetVal = "" Then
                ' CStr on an enum value gives its number as text, the same form the setter stores.
                InisLorvivex.ConfGeneral.WriteEntry("Sociedades", "ActLey10_2010", CStr(EnumActLey10_2010.Si))
                Return EnumActLey10_2010.Si
            Else
                ' The cases compare text under Option Compare Text, with no numeric parsing, so a
                ' stored copy of the No or Si number with a leading zero or a space falls to
                ' Personalizado.
                Select Case lcRetVal
                    Case Is = CStr(EnumActLey10_2010.No) : Return EnumActLey10_2010.No
                    Case Is = CStr(EnumActLey10_2010.Si) : Return EnumActLey10_2010.Si
                    Case Else : Return EnumActLey10_2010.Personalizado
                End Select
            End If
        End Get
        Set(value As EnumActLey10_2010)
            ' No and Si read back as written, and any other value reads back as Personalizado: the
            ' number stays in the file, but the getter does not return it.
            InisLorvivex.ConfGeneral.WriteEntry("Sociedades", "ActLey10_2010", CStr(CInt(value)))
        End Set
    End Property
End Class
