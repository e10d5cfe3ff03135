' Groups general application options, each read from or written to an entry in one of the ini
' objects held by the parent's InisNotarnet: Notarnet, ConfGeneral, ConfLocal, DocUni, Fax and
' Serie. Text options pass through unchanged. Flags are converted with the ini object's
' BoolFromStr and StrFromBool. The _Inicializado properties tell a stored value apart from an
' absent one. No option value is cached, so every get rereads the ini. The sub-objects (last value
' used, messages, formats and the three string lists) are created once in the constructor and
' returned as the same instances afterwards.
Option Compare Text
Option Explicit On

Imports IBelneTro
Imports IWelveMex
Imports System.IO
Imports System.Environment

<Microsoft.VisualBasic.ComClass()> Public Class ClsOtros
    Implements IWelveMex.ClsOtros

    ''' <summary>
    ''' The only link to the configuration. Every property dereferences it, so using the object is
    ''' only meaningful after the constructor has run.
    ''' </summary>
    Private _parent As ClsEnlaceNotarnet = Nothing

    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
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
    ''' objects that parent.InisNotarnet holds at this moment, so InisNotarnet must already be
    ''' loaded when this runs.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
        _UltimoValorUsado = New ClsUltimoValorUsado(parent)
        _Mensajes = New ClsMensajes(parent)
        _FormatoFecha = New ClsFormatoFecha(parent)
        _FormatoMoneda = New ClsFormatoMoneda(parent)
        _ListaCausasComunicacion = New ClsListaStrings(parent, parent.InisNotarnet.ListaCausasComunicacion, "lista")
        _ListaMarcadores = New ClsListaStrings(parent, parent.InisNotarnet.Listamar, "listademarcadores")
        ' The registry list reads from the main Lorvivex file, not from a list file of its own.
        _ListaRegistros = New ClsListaStrings(parent, parent.InisNotarnet.Notarnet, "Registros")
    End Sub

    ''' <summary>
    ''' Plain text settings in the Otros section of the Lorvivex file. Values are stored and
    ''' returned unparsed, and a missing key reads as "".
    ''' </summary>
    Public Property Botonesgrandes() As String Implements IWelveMex.ClsOtros.Botonesgrandes
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "Botonesgrandes", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "Botonesgrandes", value)
        End Set
    End Property

    Public Property Notarios() As String Implements IWelveMex.ClsOtros.Notarios
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "NOTARIOS", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "NOTARIOS", value)
        End Set
    End Property

    Public Property Etiquetas() As String Implements IWelveMex.ClsOtros.Etiquetas
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "ETIQUETAS", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "ETIQUETAS", value)
        End Set
    End Property

    Public Property TipoLetra() As String Implements IWelveMex.ClsOtros.TipoLetra
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "TipoLetra", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "TipoLetra", Value)
        End Set
    End Property

    Public Property TamañoLetra() As String Implements IWelveMex.ClsOtros.TamañoLetra
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "TamañoLetra", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "TamañoLetra", Value)
        End Set
    End Property

    Public Property Interlineado() As String Implements IWelveMex.ClsOtros.Interlineado
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "Interlineado", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "Interlineado", Value)
        End Set
    End Property

    Public Property EnPuntos() As String Implements IWelveMex.ClsOtros.EnPuntos
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "EnPuntos", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "EnPuntos", Value)
        End Set
    End Property

    Public Property SelloEncabezado() As String Implements IWelveMex.ClsOtros.SelloEncabezado
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "SelloEncabezado", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "SelloEncabezado", Value)
        End Set
    End Property

    Public Property SelloEnFirma() As String Implements IWelveMex.ClsOtros.SelloEnFirma
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "SelloEnFirma", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "SelloEnFirma", Value)
        End Set
    End Property

    Public Property Tabulaciones() As String Implements IWelveMex.ClsOtros.Tabulaciones
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "Tabulaciones", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "Tabulaciones", Value)
        End Set
    End Property

    Public ReadOnly Property PA_MarcarEnviadoSiAvisos_Inicializado() As Boolean Implements IWelveMex.ClsOtros.PA_MarcarEnviadoSiAvisos_Inicializado
        Get
            ' True when the entry holds any text other than whitespace. This lets callers tell
            ' "never set" from a stored false. The property expects ConfGeneral to be loaded.
            Return "" <> _parent.InisNotarnet.ConfGeneral.ReadEntry("Partes-Actas", "MarcarComoEnviadoSiAvisos", "").Trim
        End Get
    End Property

    Public Property PartesActas_MarcarComoEnviadoSiAvisos() As Boolean Implements IWelveMex.ClsOtros.PartesActas_MarcarComoEnviadoSiAvisos
        Get
            ' When ConfGeneral is not loaded the getter returns False. When ConfGeneral is loaded
            ' but the key is missing, the text "1" is handed to BoolFromStr, unlike the flags
            ' below, which default to "".
            Dim oini As ClsIni = _parent.InisNotarnet.ConfGeneral
            If oini Is Nothing Then
                Return False
            Else
                Return oini.BoolFromStr(_parent.InisNotarnet.ConfGeneral.ReadEntry("Partes-Actas", "MarcarComoEnviadoSiAvisos", "1"))
            End If
        End Get
        Set(value As Boolean)
            Dim oini As ClsIni = _parent.InisNotarnet.ConfGeneral
            If oini Is Nothing Then
                Throw New Exception("El archivo de configuración 'ConfiguracionGeneral' no se ha inicializado")
            End If
            ' The setter throws when ConfGeneral is not loaded, so a write is never lost silently.
            oini.WriteEntry("Partes-Actas", "MarcarComoEnviadoSiAvisos", oini.StrFromBool(value))
        End Set
    End Property

    Public Property TipoDireccionCompleto() As Boolean Implements IWelveMex.ClsOtros.TipoDireccionCompleto
        Get
            ' A missing key passes "" to BoolFromStr. Use TipoDireccionCompleto_Inicializado to
            ' know whether this value was actually stored.
            With _parent.InisNotarnet.ConfGeneral
                Return .BoolFromStr(.ReadEntry("Configuracion", "TipoDireccionCompleto", ""))
            End With
        End Get
        Set(ByVal value As Boolean)
            With _parent.InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "TipoDireccionCompleto", .StrFromBool(value))
            End With
        End Set
    End Property

    Public ReadOnly Property TipoDireccionCompleto_Inicializado() As Boolean Implements IWelveMex.ClsOtros.TipoDireccionCompleto_Inicializado
        Get
            ' Unlike the Partes-Actas check above, this compares without Trim, so an entry of only
            ' spaces counts as initialised.
            Return _parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "TipoDireccionCompleto", "") <> ""
        End Get
    End Property


    Public Property TipoDireccionSufijoDe() As Boolean Implements IWelveMex.ClsOtros.TipoDireccionSufijoDe
        Get
            With _parent.InisNotarnet.ConfGeneral
                ' Same scheme as TipoDireccionCompleto, with its own key and its own _Inicializado
                ' companion below.
                Return .BoolFromStr(.ReadEntry("Configuracion", "TipoDireccionSufijoDe", ""))
            End With
        End Get
        Set(ByVal value As Boolean)
            With _parent.InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "TipoDireccionSufijoDe", .StrFromBool(value))
            End With
        End Set
    End Property

    Public ReadOnly Property TipoDireccionSufijoDe_Inicializado() As Boolean Implements IWelveMex.ClsOtros.TipoDireccionSufijoDe_Inicializado
        Get
            Return _parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "TipoDireccionSufijoDe", "") <> ""
        End Get
    End Property

    Public Property ExpedientesFiltroEstadoDefecto() As String Implements IWelveMex.ClsOtros.ExpedientesFiltroEstadoDefecto
        Get
            ' Free text in ConfGeneral Configuracion, returned as stored, with "" for a missing
            ' key.
            Return InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "Exp_FiltroEstadoDefecto", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "Exp_FiltroEstadoDefecto", value)
        End Set
    End Property


    Public Property CartaAviso0_OpcTextoRetirada() As Boolean Implements IWelveMex.ClsOtros.CartaAviso0_OpcTextoRetirada
        Get
            With _parent.InisNotarnet.ConfGeneral
                ' A flag in ConfGeneral Configuracion with no _Inicializado companion, so a
                ' missing entry cannot be told apart from whatever BoolFromStr gives for "".
                Return .BoolFromStr(.ReadEntry("Configuracion", "CartaAviso0-TextoRetirada", ""))
            End With
        End Get
        Set(ByVal value As Boolean)
            With _parent.InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "CartaAviso0-TextoRetirada", .StrFromBool(value))
            End With
        End Set
    End Property

    Public Property urlCodigosPostales() As String Implements IWelveMex.ClsOtros.urlCodigosPostales
        Get
            ' Stored and returned as plain text. The value is not checked to be a well-formed
            ' address.
            Return InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "url-codigos-postales", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "url-codigos-postales", value)
        End Set
    End Property

    Public Property LetraIqzdaCIF_CaracterComprobacionDual() As String Implements IWelveMex.ClsOtros.LetraIqzdaCIF_CaracterComprobacionDual
        Get
            Return InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "LetraIqzdaCIF-CaracterComprobacionDual", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "LetraIqzdaCIF-CaracterComprobacionDual", value)
        End Set
    End Property

    Public ReadOnly Property MostrarCasillaParticipesObligadosAlPago_Inicializado() As Boolean Implements IWelveMex.ClsOtros.MostrarCasillaParticipesObligadosAlPago_Inicializado
        Get
            ' Trims before comparing, as the Partes-Actas check does, so whitespace alone reads as
            ' not initialised.
            Return "" <> _parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "MostrarCasillaParticipesObligadosAlPago", "").Trim
        End Get
    End Property

    Public Property MostrarCasillaParticipesObligadosAlPago() As Boolean Implements IWelveMex.ClsOtros.MostrarCasillaParticipesObligadosAlPago
        Get
            With _parent.InisNotarnet.ConfGeneral
                ' Pair with the _Inicializado property above when the caller needs to know whether
                ' the flag was ever stored.
                Return .BoolFromStr(.ReadEntry("Configuracion", "MostrarCasillaParticipesObligadosAlPago", ""))
            End With
        End Get
        Set(ByVal value As Boolean)
            With _parent.InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "MostrarCasillaParticipesObligadosAlPago", .StrFromBool(value))
            End With
        End Set
    End Property

    ''' <summary>
    ''' The getter goes through _parent.InisNotarnet and the setter through InisNotarnet. Both reach
    ''' the same ConfGeneral object.
    ''' </summary>
    Public Property TransmitenteyRegimen() As String Implements IWelveMex.ClsOtros.TransmitenteyRegimen
        Get
            Return _parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "TransmitenteyRegimen", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "TransmitenteyRegimen", value)
        End Set
    End Property

    Public Property QuitarDomcilioConyugal() As Boolean Implements IWelveMex.ClsOtros.QuitarDomcilioConyugal
        Get
            With _parent.InisNotarnet.ConfGeneral
                ' QuitarDomcilioConyugal and QuitarRegimenLegal are independent flags in
                ' ConfGeneral Configuracion, each defaulting to "" when absent.
                Return .BoolFromStr(.ReadEntry("Configuracion", "QuitarDomcilioConyugal", ""))
            End With
        End Get
        Set(ByVal value As Boolean)
            With _parent.InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "QuitarDomcilioConyugal", .StrFromBool(value))
            End With
        End Set
    End Property

    Public Property QuitarRegimenLegal() As Boolean Implements IWelveMex.ClsOtros.QuitarRegimenLegal
        Get
            With _parent.InisNotarnet.ConfGeneral
                Return .BoolFromStr(.ReadEntry("Configuracion", "QuitarRegimenLegal", ""))
            End With
        End Get
        Set(ByVal value As Boolean)
            With _parent.InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "QuitarRegimenLegal", .StrFromBool(value))
            End With
        End Set
    End Property

    Public Property OficialPorDefecto() As String Implements IWelveMex.ClsOtros.OficialPorDefecto
        Get
            ' Kept in the Notarnet ini under section DefectoGestion and key IdOficial, not in
            ' Otros.
            Return InisNotarnet.Notarnet.ReadEntry("DefectoGestion", "IdOficial", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("DefectoGestion", "IdOficial", value)
        End Set
    End Property

    ''' <summary>
    ''' Goes through the Fax ini held by InisNotarnet, with section and key both "fax".
    ''' NumeroPeticionFax below reads the file directly under section "Fax".
    ''' </summary>
    Public Property NumPeticionFax() As String Implements IWelveMex.ClsOtros.NumPeticionFax
        Get
            Return InisNotarnet.Fax.ReadEntry("fax", "fax", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Fax.WriteEntry("fax", "fax", value)
        End Set
    End Property

    Public Property AbrirExpedientesAlIniciar() As Boolean Implements IWelveMex.ClsOtros.AbrirExpedientesAlIniciar
        Get
            ' Reading this has a side effect. A missing or empty entry is written as true and true
            ' is returned, so the first read seeds the local ini. A stored value is passed to
            ' BoolFromStr.
            With InisNotarnet.ConfLocal
                Dim Valor As String = .ReadEntry("opciones-inicio", "AbrirExpedientes", "")
                If Valor = "" Then
                    ' Writes through InisNotarnet.ConfLocal, the same object as the With target,
                    ' so the next read finds the stored text.
                    InisNotarnet.ConfLocal.WriteEntry("opciones-inicio", "AbrirExpedientes", .StrFromBool(True))
                    Return True
                Else
                    Return .BoolFromStr(Valor)
                End If
            End With
        End Get
        Set(ByVal value As Boolean)
            With InisNotarnet.ConfLocal
                ' Stored per machine in ConfLocal under section opciones-inicio.
                .WriteEntry("opciones-inicio", "AbrirExpedientes", .StrFromBool(value))
            End With
        End Set
    End Property


    Public ReadOnly Property UltimoValorUsado() As IWelveMex.ClsUltimoValorUsado Implements IWelveMex.ClsOtros.UltimoValorUsado
        Get
            ' Returns the instance made in the constructor, so every caller shares it. The
            ' Mensajes, FormatoFecha and FormatoMoneda accessors below behave the same way.
            Return _UltimoValorUsado
        End Get
    End Property
    Private _UltimoValorUsado As IWelveMex.ClsUltimoValorUsado = Nothing

    Public ReadOnly Property Mensajes() As IWelveMex.ClsMensajes Implements IWelveMex.ClsOtros.Mensajes
        Get
            Return _Mensajes
        End Get
    End Property
    Private _Mensajes As ClsMensajes = Nothing

    Public ReadOnly Property FormatoFecha() As IWelveMex.ClsFormatoFecha Implements IWelveMex.ClsOtros.FormatoFecha
        Get
            Return _FormatoFecha
        End Get
    End Property
    Private _FormatoFecha As ClsFormatoFecha = Nothing

    Public ReadOnly Property FormatoMoneda() As IWelveMex.ClsFormatoMoneda Implements IWelveMex.ClsOtros.FormatoMoneda
        Get
            Return _FormatoMoneda
        End Get
    End Property
    Private _FormatoMoneda As ClsFormatoMoneda = Nothing



    Public Property PrimeraLinea() As String Implements IWelveMex.ClsOtros.PrimeraLinea
        Get
            ' PrimeraLinea is another plain text entry in the Notarnet Otros section.
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "PrimeraLinea", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "PrimeraLinea", Value)
        End Set
    End Property

    ''' <summary>
    ''' These defaults live in the PorDefecto section of the Lorvivex file, and their text is passed
    ''' through unparsed.
    ''' </summary>
    Public Property BorrarDocPrepProtocolizar() As String Implements IWelveMex.ClsOtros.BorrarDocPrepProtocolizar
        Get
            Return InisNotarnet.Notarnet.ReadEntry("PorDefecto", "BorrarDocPrepProtocolizar", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("PorDefecto", "BorrarDocPrepProtocolizar", Value)
        End Set
    End Property

    Public Property PonerEnNombreYRepresentacion() As String Implements IWelveMex.ClsOtros.PonerEnNombreYRepresentacion
        Get
            ' Unlike its PorDefecto neighbours, this default is in ConfGeneral Configuracion.
            Return InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "PonerEnNombreYRepresentacion", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "PonerEnNombreYRepresentacion", Value)
        End Set
    End Property

    Public Property LimpiarParrafosYEspaciosAutomatico() As String Implements IWelveMex.ClsOtros.LimpiarParrafosYEspaciosAutomatico
        Get
            Return InisNotarnet.Notarnet.ReadEntry("PorDefecto", "LimpiarParrafosYEspaciosAutomatico", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("PorDefecto", "LimpiarParrafosYEspaciosAutomatico", Value)
        End Set
    End Property

    Public Property GuardarAutoPoder() As String Implements IWelveMex.ClsOtros.GuardarAutoPoder
        Get
            Return InisNotarnet.Notarnet.ReadEntry("PorDefecto", "GuardarAutoPoder", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("PorDefecto", "GuardarAutoPoder", Value)
        End Set
    End Property

    Public Property SelloGrande() As String Implements IWelveMex.ClsOtros.SelloGrande
        Get
            Return InisNotarnet.Notarnet.ReadEntry("PorDefecto", "SelloGrande", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("PorDefecto", "SelloGrande", Value)
        End Set
    End Property

    Public Property SeccionesDiscontinuas() As String Implements IWelveMex.ClsOtros.SeccionesDiscontinuas
        Get
            ' The only option held in the DocUni ini, under section Programas.
            Return InisNotarnet.DocUni.ReadEntry("Programas", "SeccionesDiscontinuas", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.DocUni.WriteEntry("Programas", "SeccionesDiscontinuas", Value)
        End Set
    End Property

    Public Property TipoEuro() As String Implements IWelveMex.ClsOtros.TipoEuro
        Get
            ' Section and key share the name TipoEuro in the Notarnet ini.
            Return InisNotarnet.Notarnet.ReadEntry("TipoEuro", "TipoEuro", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("TipoEuro", "TipoEuro", Value)
        End Set
    End Property

    Public ReadOnly Property ListaCausasComunicacion() As IWelveMex.ClsListaStrings Implements IWelveMex.ClsOtros.ListaCausasComunicacion
        Get
            ' Returns the list created over the ListaCausasComunicacion ini with section "lista".
            ' The marker and registry lists below read sections "listademarcadores" and
            ' "Registros" of their own ini objects.
            Return _ListaCausasComunicacion
        End Get
    End Property
    Private _ListaCausasComunicacion As ClsListaStrings = Nothing

    Public ReadOnly Property ListaMarcadores() As IWelveMex.ClsListaStrings Implements IWelveMex.ClsOtros.ListaMarcadores
        Get
            Return _ListaMarcadores
        End Get
    End Property
    Private _ListaMarcadores As ClsListaStrings = Nothing

    Public ReadOnly Property ListaRegistros() As IWelveMex.ClsListaStrings Implements IWelveMex.ClsOtros.ListaRegistros
        Get
            Return _ListaRegistros
        End Get
    End Property
    Private _ListaRegistros As ClsListaStrings = Nothing

    ''' <summary>
    ''' Hidden from COM. Each call rebuilds the path from Carpetas.Fax and opens Fax.ini anew
    ''' instead of using InisNotarnet.Fax, so whatever the folder holds at that moment is what gets
    ''' read.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Public Property NumeroPeticionFax() As String Implements IWelveMex.ClsOtros.NumeroPeticionFax
        Get
            ' The With target is the combined path, and .ToString is used as the file name. A
            ' missing file makes the getter return "" without creating it.
            With NtnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.Fax, "Fax.ini")
                If Not File.Exists(.ToString) Then
                    Return ""
                Else
                    Return NtnLibFactory.NewClsIni(.ToString).ReadEntry("Fax", "Fax", "")
                End If
            End With
        End Get
        Set(value As String)
            With NtnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.Fax, "Fax.ini")
                If Not File.Exists(.ToString) Then
                    ' The setter never creates Fax.ini. It throws an IOException naming the folder
                    ' when the file is absent.
                    Throw New IOException("La carpeta " & _parent.Carpetas.Fax & " no existe o no es accesible")
                Else
                    NtnLibFactory.NewClsIni(.ToString).WriteEntry("Fax", "Fax", value)
                End If
            End With
        End Set
    End Property

    Public Property Serie_Serie As String Implements IWelveMex.ClsOtros.Serie_Serie
        Get
            ' The three Serie options share section "serie" in the Serie ini. Each value is
            ' returned as text, so callers must parse UltimoNumero themselves.
            Return InisNotarnet.Serie.ReadEntry("serie", "serie", "")
        End Get
        Set(value As String)
            InisNotarnet.Serie.WriteEntry("serie", "serie", value)
        End Set
    End Property

    Public Property Serie_PrimeroSerie As String Implements IWelveMex.ClsOtros.Serie_PrimeroSerie
        Get
            ' The key includes the trailing "$" literally, and renaming it would leave existing
            ' entries unread.
            Return InisNotarnet.Serie.ReadEntry("serie", "primeroserie$", "")
        End Get
        Set(value As String)
            InisNotarnet.Serie.WriteEntry("serie", "primeroserie$", value)
        End Set
    End Property

    Public Property Serie_UltimoNumero As String Implements IWelveMex.ClsOtros.Serie_UltimoNumero
        Get
            Return InisNotarnet.Serie.ReadEntry("serie", "UltimoNumero", "")
        End Get
        Set(value As String)
            InisNotarnet.Serie.WriteEntry("serie", "UltimoNumero", value)
        End Set
    End Property

    Public Property Tabulaciones_Formato As String Implements IWelveMex.ClsOtros.Tabulaciones_Formato
        Get
            ' The Tabulaciones option above uses the Otros section. This one is the Formato key in
            ' a separate Tabulaciones section.
            Return InisNotarnet.Notarnet.ReadEntry("Tabulaciones", "Formato", "")
        End Get
        Set(value As String)
            InisNotarnet.Notarnet.WriteEntry("Tabulaciones", "Formato", value)
        End Set
    End Property

    ''' <summary>
    ''' Reading this has a side effect. An empty or missing entry is written back as
    ''' Si, so the first read stores that value in the file. Any stored text that
    ''' matches neither No nor Si, including a number outside the enum, is
    ''' read as Personalizado.
    ''' </summary>
    Public Property ActLey10_2010 As EnumActLey10_2010 Implements IWelveMex.ClsOtros.ActLey10_2010
        Get
            ' The enum values are stored as their numeric text. The Case tests compare against
            ' CStr of each member, and the setter writes CStr(CInt(value)), so both sides produce
            ' the same text.
            Dim lcRetVal As String = InisNotarnet.ConfGeneral.ReadEntry("Sociedades", "ActLey10_2010", "")
            If lcRetVal = "" Then
                InisNotarnet.ConfGeneral.WriteEntry("Sociedades", "ActLey10_2010", CStr(EnumActLey10_2010.Si))
                Return EnumActLey10_2010.Si
            Else
                Select Case lcRetVal
                    Case Is = CStr(EnumActLey10_2010.No) : Return EnumActLey10_2010.No
                    Case Is = CStr(EnumActLey10_2010.Si) : Return EnumActLey10_2010.Si
                    Case Else : Return EnumActLey10_2010.Personalizado
                End Select
            End If
        End Get
        Set(value As EnumActLey10_2010)
            ' Any member, including Personalizado, is written as its number. A later read maps it
            ' back through the Select Case above.
            InisNotarnet.ConfGeneral.WriteEntry("Sociedades", "ActLey10_2010", CStr(CInt(value)))
        End Set
    End Property
End Class
