' Exposes, as one COM-visible object, the settings the program keeps in several ini stores held by
' the parent EnlaceNotarnet, plus a few helper objects built once for that same parent. Each
' property is a thin pass-through: the getter calls ReadEntry with a fixed section and key and a
' fallback, and the setter calls WriteEntry, with no caching. Boolean settings go through
' ClsIni.BoolFromStr and StrFromBool, and several have an "_Inicializado" companion that tells an
' absent key apart from a stored false. The parent's InisNotarnet must be set before construction,
' because the constructor already reads three ini objects from it.
Option Compare Text
Imports DalneRel

''' <summary>
''' The three GUID constants below are the COM identities of the class, its interface and its
''' events, so registered COM clients bind through them.
''' </summary>
<Microsoft.VisualBasic.ComClass(ClsOtros.ClassId, ClsOtros.InterfaceId, ClsOtros.EventsId)> _
Public Class ClsOtros

    Public Const ClassId As String = "2053F71E-F516-457D-965B-894F06A802D4"
    Public Const InterfaceId As String = "03856D63-AF44-4251-A541-A6989E45CEF4"
    Public Const EventsId As String = "8CF6B9F9-3A97-4B0A-961C-1FC0D7DD94D3"

#Region "Referencias automáticas ********************************************************"

    ''' <summary>
    ''' Owning link object; every ini access goes through its InisNotarnet at call time rather than
    ''' through a copy taken here.
    ''' </summary>
    Private _parent As EnlaceNotarnet = Nothing

    ''' <summary>
    ''' Helper objects created once in the constructor and handed out by the read-only properties
    ''' below, so callers always get the same instance.
    ''' </summary>
    Private _UltimoValorUsado As ClsUltimoValorUsado = Nothing
    Private _Mensajes As ClsMensajes = Nothing
    Private _FormatoFecha As ClsFormatoFecha = Nothing
    Private _FormatoMoneda As ClsFormatoMoneda = Nothing
    Private _ListaCausasComunicacion As ClsListaStrings = Nothing
    Private _ListaMarcadores As ClsListaStrings = Nothing
    Private _ListaRegistros As ClsListaStrings = Nothing

    ''' <summary>
    ''' Friend, so only code in this assembly can create the object. The three lists read different
    ''' ini objects (ListaCausasComunicacion, Listamar and Notarnet) under the section names
    ''' "lista", "listademarcadores" and "Registros".
    ''' </summary>
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
        _UltimoValorUsado = New ClsUltimoValorUsado(parent)
        _Mensajes = New ClsMensajes(parent)
        _FormatoFecha = New ClsFormatoFecha(parent)
        _FormatoMoneda = New ClsFormatoMoneda(parent)
        _ListaCausasComunicacion = New ClsListaStrings(parent, parent.InisNotarnet.ListaCausasComunicacion, "lista")
        _ListaMarcadores = New ClsListaStrings(parent, parent.InisNotarnet.Listamar, "listademarcadores")
        _ListaRegistros = New ClsListaStrings(parent, parent.InisNotarnet.Notarnet, "Registros")
    End Sub

#End Region

    ''' <summary>
    ''' Hidden from COM; it returns the parent's current ini container on each call, so a container
    ''' replaced on the parent is seen at once.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

#Region "Valores de la sección [Otros]"

    ''' <summary>
    ''' The [Otros] properties of Notarnet.ini are raw strings: a missing key reads as "", and
    ''' values are written back exactly as given, without validation.
    ''' </summary>
    Public Property Botonesgrandes() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "Botonesgrandes", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "Botonesgrandes", Value)
        End Set
    End Property
    Public Property Notarios() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "NOTARIOS", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "NOTARIOS", Value)
        End Set
    End Property
    Public Property Etiquetas() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "ETIQUETAS", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "ETIQUETAS", Value)
        End Set
    End Property
    Public Property TipoLetra() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "TipoLetra", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "TipoLetra", Value)
        End Set
    End Property
    Public Property TamañoLetra() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "TamañoLetra", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "TamañoLetra", Value)
        End Set
    End Property
    Public Property Interlineado() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "Interlineado", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "Interlineado", Value)
        End Set
    End Property
    Public Property EnPuntos() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "EnPuntos", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "EnPuntos", Value)
        End Set
    End Property
    Public Property SelloEncabezado() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "SelloEncabezado", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "SelloEncabezado", Value)
        End Set
    End Property
    Public Property SelloEnFirma() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "SelloEnFirma", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "SelloEnFirma", Value)
        End Set
    End Property
    Public Property Tabulaciones() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "Tabulaciones", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "Tabulaciones", Value)
        End Set
    End Property

#End Region

#Region "Ficheros ConfiguracionGeneral.inis y Notarnet.inis"

    ''' <summary>
    ''' True only when the key holds non-blank text after Trim; a value of "   " counts as not set.
    ''' Unlike the next property, this one does not check ConfGeneral for Nothing first.
    ''' </summary>
    Public ReadOnly Property PA_MarcarEnviadoSiAvisos_Inicializado() As Boolean
        Get
            Return ("" <> _parent.InisNotarnet.ConfGeneral.ReadEntry("Partes-Actas", "MarcarComoEnviadoSiAvisos", "").Trim)
        End Get
    End Property

    ''' <summary>
    ''' When the key is absent, the getter passes "1" to BoolFromStr as the default. If ConfGeneral
    ''' is Nothing, it returns False instead of failing, but the setter throws, so a value is never
    ''' silently dropped.
    ''' </summary>
    Public Property PartesActas_MarcarComoEnviadoSiAvisos() As Boolean
        Get
            If _parent.InisNotarnet.ConfGeneral Is Nothing Then
                Return False
            Else
                Return ClsIni.BoolFromStr(_parent.InisNotarnet.ConfGeneral.ReadEntry("Partes-Actas", "MarcarComoEnviadoSiAvisos", "1"))
            End If
        End Get
        Set(ByVal Value As Boolean)
            If _parent.InisNotarnet.ConfGeneral Is Nothing Then Throw New Exception("El archivo de configuración 'ConfiguracionGeneral' no se ha inicializado")
            InisNotarnet.ConfGeneral.WriteEntry("Partes-Actas", "MarcarComoEnviadoSiAvisos", ClsIni.StrFromBool(Value))
        End Set
    End Property

    ''' <summary>
    ''' Key absent gives BoolFromStr(""); check TipoDireccionCompleto_Inicializado to learn whether
    ''' that result came from a stored value.
    ''' </summary>
    Public Property TipoDireccionCompleto() As Boolean
        Get
            Return ClsIni.BoolFromStr(_parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "TipoDireccionCompleto", ""))
        End Get
        Set(ByVal Value As Boolean)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "TipoDireccionCompleto", ClsIni.StrFromBool(Value))
        End Set
    End Property
    ''' <summary>
    ''' Compares without trimming, so a whitespace-only value counts as initialised here, unlike the
    ''' Trim-based "_Inicializado" checks elsewhere in the class.
    ''' </summary>
    Public ReadOnly Property TipoDireccionCompleto_Inicializado() As Boolean
        Get
            If _parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "TipoDireccionCompleto", "") = "" Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    ''' <summary>
    ''' Stored in the same [Configuracion] section as TipoDireccionCompleto, with its own
    ''' "_Inicializado" companion that follows the same rule of not trimming.
    ''' </summary>
    Public Property TipoDireccionSufijoDe() As Boolean
        Get
            Return ClsIni.BoolFromStr(_parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "TipoDireccionSufijoDe", ""))
        End Get
        Set(ByVal Value As Boolean)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "TipoDireccionSufijoDe", ClsIni.StrFromBool(Value))
        End Set
    End Property
    Public ReadOnly Property TipoDireccionSufijoDe_Inicializado() As Boolean
        Get
            If _parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "TipoDireccionSufijoDe", "") = "" Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    ''' <summary>
    ''' The property name and the ini key differ; the key read and written is
    ''' "Exp_FiltroEstadoDefecto".
    ''' </summary>
    Public Property ExpedientesFiltroEstadoDefecto() As String
        Get
            Return InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "Exp_FiltroEstadoDefecto", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "Exp_FiltroEstadoDefecto", Value)
        End Set
    End Property

    ''' <summary>
    ''' The key uses a hyphen, "CartaAviso0-TextoRetirada"; rename the property freely, but keep the
    ''' key text, because existing files are looked up by it.
    ''' </summary>
    Public Property CartaAviso0_OpcTextoRetirada() As Boolean
        Get
            Return ClsIni.BoolFromStr(_parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "CartaAviso0-TextoRetirada", ""))
        End Get
        Set(ByVal Value As Boolean)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "CartaAviso0-TextoRetirada", ClsIni.StrFromBool(Value))
        End Set
    End Property

    ''' <summary>
    ''' Kept verbatim as text; nothing here checks that the value is a well-formed URL.
    ''' </summary>
    Public Property urlCodigosPostales() As String
        Get
            Return InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "url-codigos-postales", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "url-codigos-postales", Value)
        End Set
    End Property

    ''' <summary>
    ''' A free-text value; the getter returns "" when the key is missing.
    ''' </summary>
    Public Property LetraIqzdaCIF_CaracterComprobacionDual() As String
        Get
            Return InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "LetraIqzdaCIF-CaracterComprobacionDual", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "LetraIqzdaCIF-CaracterComprobacionDual", Value)
        End Set

    End Property


    ''' <summary>
    ''' Trimmed test, like PA_MarcarEnviadoSiAvisos_Inicializado: only non-blank text counts as
    ''' initialised.
    ''' </summary>
    Public ReadOnly Property MostrarCasillaParticipesObligadosAlPago_Inicializado() As Boolean
        Get
            Return ("" <> _parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "MostrarCasillaParticipesObligadosAlPago", "").Trim)
        End Get
    End Property

    Public Property MostrarCasillaParticipesObligadosAlPago() As Boolean
        Get
            Return ClsIni.BoolFromStr(_parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "MostrarCasillaParticipesObligadosAlPago", ""))
        End Get
        Set(ByVal Value As Boolean)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "MostrarCasillaParticipesObligadosAlPago", ClsIni.StrFromBool(Value))
        End Set
    End Property

    ''' <summary>
    ''' Shares its key with TransmitenteyRegimenStr, so a write through either one is seen by the
    ''' other. This view parses the value as a Boolean.
    ''' </summary>
    Public Property TransmitenteyRegimen() As Boolean
        Get
            Return ClsIni.BoolFromStr(_parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "TransmitenteyRegimen", ""))
        End Get
        Set(ByVal Value As Boolean)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "TransmitenteyRegimen", ClsIni.StrFromBool(Value))
        End Set
    End Property

    ''' <summary>
    ''' Existing ini files are matched on the exact key spelling "QuitarDomcilioConyugal", so keep
    ''' it as is.
    ''' </summary>
    Public Property QuitarDomcilioConyugal() As Boolean
        Get
            Return ClsIni.BoolFromStr(_parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "QuitarDomcilioConyugal", ""))
        End Get
        Set(ByVal Value As Boolean)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "QuitarDomcilioConyugal", ClsIni.StrFromBool(Value))
        End Set
    End Property

    Public Property QuitarRegimenLegal() As Boolean
        Get
            Return ClsIni.BoolFromStr(_parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "QuitarRegimenLegal", ""))
        End Get
        Set(ByVal Value As Boolean)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "QuitarRegimenLegal", ClsIni.StrFromBool(Value))
        End Set
    End Property

    ''' <summary>
    ''' Reads [DefectoGestion] IdOficial from Notarnet.ini, not from ConfGeneral, and returns it as
    ''' a string id.
    ''' </summary>
    Public Property OficialPorDefecto() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("DefectoGestion", "IdOficial", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("DefectoGestion", "IdOficial", Value)
        End Set
    End Property

    ''' <summary>
    ''' Goes through the shared Fax ini object, section "fax", key "fax". Compare NumeroPeticionFax
    ''' below, which opens Fax.ini itself.
    ''' </summary>
    Public Property NumPeticionFax() As String
        Get
            Return InisNotarnet.Fax.ReadEntry("fax", "fax", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Fax.WriteEntry("fax", "fax", Value)
        End Set
    End Property


    ''' <summary>
    ''' The getter has a side effect: when the key is empty it first writes StrFromBool(True) to
    ''' ConfLocal and returns True. For example, the first read on a new machine stores the default;
    ''' after the setter stores False, later reads return BoolFromStr of that stored text.
    ''' </summary>
    Public Property AbrirExpedientesAlIniciar() As Boolean
        Get
            Dim sValor As String = InisNotarnet.ConfLocal.ReadEntry("opciones-inicio", "AbrirExpedientes", "")
            If sValor = "" Then
                InisNotarnet.ConfLocal.WriteEntry("opciones-inicio", "AbrirExpedientes", ClsIni.StrFromBool(True))
                Return True
            Else
                Return ClsIni.BoolFromStr(sValor)
            End If
        End Get
        Set(ByVal Value As Boolean)
            InisNotarnet.ConfLocal.WriteEntry("opciones-inicio", "AbrirExpedientes", ClsIni.StrFromBool(Value))
        End Set
    End Property

#End Region

    ''' <summary>
    ''' These four return the instances built in the constructor; the class never replaces them.
    ''' </summary>
    Public ReadOnly Property UltimoValorUsado() As ClsUltimoValorUsado
        Get
            Return _UltimoValorUsado
        End Get
    End Property

    Public ReadOnly Property Mensajes() As ClsMensajes
        Get
            Return _Mensajes
        End Get
    End Property

    Public ReadOnly Property FormatoFecha() As ClsFormatoFecha
        Get
            Return _FormatoFecha
        End Get
    End Property

    Public ReadOnly Property FormatoMoneda() As ClsFormatoMoneda
        Get
            Return _FormatoMoneda
        End Get
    End Property

    ''' <summary>
    ''' Also lives in the [Otros] section of Notarnet.ini, with the same raw-string, empty-default
    ''' behaviour as the region above.
    ''' </summary>
    Public Property PrimeraLinea() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "PrimeraLinea", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "PrimeraLinea", Value)
        End Set
    End Property
    ''' <summary>
    ''' The [PorDefecto] properties keep their flags as raw strings, so callers must interpret the
    ''' text themselves.
    ''' </summary>
    Public Property BorrarDocPrepProtocolizar() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("PorDefecto", "BorrarDocPrepProtocolizar", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("PorDefecto", "BorrarDocPrepProtocolizar", Value)
        End Set
    End Property

    ''' <summary>
    ''' String setting in ConfGeneral [Configuracion]; the value is passed through unchanged in both
    ''' directions.
    ''' </summary>
    Public Property PonerEnNombreYRepresentacion() As String
        Get
            'No usa Notarnet.ini
            Return InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "PonerEnNombreYRepresentacion", "")
        End Get
        Set(ByVal Value As String)
            'No usa Notarnet.ini
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "PonerEnNombreYRepresentacion", Value)
        End Set
    End Property
    Public Property LimpiarParrafosYEspaciosAutomatico() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("PorDefecto", "LimpiarParrafosYEspaciosAutomatico", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("PorDefecto", "LimpiarParrafosYEspaciosAutomatico", Value)
        End Set
    End Property
    Public Property GuardarAutoPoder() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("PorDefecto", "GuardarAutoPoder", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("PorDefecto", "GuardarAutoPoder", Value)
        End Set
    End Property
    Public Property SelloGrande() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("PorDefecto", "SelloGrande", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("PorDefecto", "SelloGrande", Value)
        End Set
    End Property
    ''' <summary>
    ''' Uses the DocUni ini object, section [Programas], the only property here that touches that
    ''' store.
    ''' </summary>
    Public Property SeccionesDiscontinuas() As String
        Get
            Return InisNotarnet.DocUni.ReadEntry("Programas", "SeccionesDiscontinuas", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.DocUni.WriteEntry("Programas", "SeccionesDiscontinuas", Value)
        End Set
    End Property
    ''' <summary>
    ''' The section and the key share the same name, "TipoEuro".
    ''' </summary>
    Public Property TipoEuro() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("TipoEuro", "TipoEuro", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("TipoEuro", "TipoEuro", Value)
        End Set
    End Property
    ''' <summary>
    ''' Created in the constructor over ListaCausasComunicacion with section name "lista".
    ''' </summary>
    Public ReadOnly Property ListaCausasComunicacion() As ClsListaStrings
        Get
            Return _ListaCausasComunicacion
        End Get
    End Property
    ''' <summary>
    ''' Created in the constructor over Listamar with section name "listademarcadores".
    ''' </summary>
    Public ReadOnly Property ListaMarcadores() As ClsListaStrings
        Get
            Return _ListaMarcadores
        End Get
    End Property
    ''' <summary>
    ''' Created in the constructor over the Notarnet ini with section name "Registros".
    ''' </summary>
    Public ReadOnly Property ListaRegistros() As ClsListaStrings
        Get
            Return _ListaRegistros
        End Get
    End Property
    ''' <summary>
    ''' Builds the path from the parent's Fax folder on each call and opens a new ClsIni over it.
    ''' The getter returns "" when Fax.ini is absent; the setter throws IOException in that case, so
    ''' it never creates the file.
    ''' </summary>
    Public Property NumeroPeticionFax() As String
        Get
            Dim sArchivo As String = ClsPath.Combinar2(_parent.Carpetas.Fax, "Fax.ini")
            If Not IO.File.Exists(sArchivo) Then Return ""
            Dim ini As New ClsIni(sArchivo)
            Return ini.ReadEntry("Fax", "Fax", "")
        End Get
        Set(ByVal Value As String)
            Dim sArchivo As String = ClsPath.Combinar2(_parent.Carpetas.Fax, "Fax.ini")
            If Not IO.File.Exists(sArchivo) Then Throw New IO.IOException("La carpeta " & _parent.Carpetas.Fax & " no existe o no es accesible")
            Dim ini As New ClsIni(sArchivo)
            ini.WriteEntry("Fax", "Fax", Value)
        End Set
    End Property

    ''' <summary>
    ''' The Serie properties all use section "serie" of the Serie ini object. Values are strings,
    ''' and nothing here parses or increments them.
    ''' </summary>
    Public Property Serie_Serie() As String
        Get
            Return InisNotarnet.Serie.ReadEntry("serie", "serie", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Serie.WriteEntry("serie", "serie", Value)
        End Set
    End Property

    ''' <summary>
    ''' The key includes a trailing "$" as part of its literal name.
    ''' </summary>
    Public Property Serie_PrimeroSerie() As String
        Get
            Return InisNotarnet.Serie.ReadEntry("serie", "primeroserie$", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Serie.WriteEntry("serie", "primeroserie$", Value)
        End Set
    End Property

    ''' <summary>
    ''' Read and written as text. Any arithmetic on the last number, and keeping it consistent
    ''' between a read and a later write, is left to callers.
    ''' </summary>
    Public Property Serie_UltimoNumero() As String
        Get
            Return InisNotarnet.Serie.ReadEntry("serie", "UltimoNumero", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Serie.WriteEntry("serie", "UltimoNumero", Value)
        End Set
    End Property

    ''' <summary>
    ''' Separate from the Tabulaciones property: this one is section [Tabulaciones], key Formato,
    ''' while the other is [Otros] Tabulaciones.
    ''' </summary>
    Public Property Tabulaciones_Formato() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Tabulaciones", "Formato", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Tabulaciones", "Formato", Value)
        End Set
    End Property

    ''' <summary>
    ''' The raw-text view of the key that TransmitenteyRegimen parses as a Boolean. It returns
    ''' exactly what is stored, including "" when the key is missing.
    ''' </summary>
    Public Property TransmitenteyRegimenStr() As String
        Get
            Return _parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "TransmitenteyRegimen", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "TransmitenteyRegimen", Value)
        End Set
    End Property

End Class
