''' <summary>
''' Exposes the settings of a PelleVan.ClsOtrosELorvivex instance to COM clients, under the class,
''' interface and event GUIDs declared below. The instance is passed in once, at construction, and
''' kept in _obj. Every getter reads from it and every setter writes into it at call time, so the
''' wrapper holds no values of its own. Strings, booleans and one enumeration pass through
''' unchanged. Nested objects, such as formats, string lists, messages and last-used values, are
''' routed through CastCacheHelper.CastCache and exposed read-only. ActualizarUrlCodigosPostales is
''' the only method and is forwarded directly.
''' </summary>
<ComClass(OtrosENotarnet.ClassId, OtrosENotarnet.InterfaceId, OtrosENotarnet.EventsId)> _
Public Class OtrosENotarnet

    ''' <summary>
    ''' These GUIDs fix the COM identity of the class, its interface and its events. Changing them
    ''' means COM clients registered against the old values no longer match this class.
    ''' </summary>
    Public Const ClassId As String = "b9d68eb6-b132-46ef-ad5f-7096d563ade2"
    Public Const InterfaceId As String = "100b526b-ffe4-470c-ae62-2efd3d911d90"
    Public Const EventsId As String = "1021ed0a-31b2-4f96-990f-c7334c3f4d66"

    ''' <summary>
    ''' This is the only state the wrapper has. The constructor sets it, and every member below
    ''' dereferences it.
    ''' </summary>
    Dim _obj As PelleVan.ClsOtrosELorvivex

    ''' <summary>
    ''' Nothing checks obj, so Nothing is accepted here and then fails with a NullReferenceException
    ''' on the first member call. With no parameterless constructor, COM clients cannot create this
    ''' class themselves; instances come from .NET code that already holds the inner object.
    ''' </summary>
    Sub New(ByVal obj As PelleVan.ClsOtrosELorvivex)
        Me._obj = obj
    End Sub


    ''' <summary>
    ''' Boolean passthrough. The setter stores Value without checks, so any default or validation
    ''' belongs to the inner object.
    ''' </summary>
    Public Property AbrirExpedientesAlIniciar() As Boolean
        Get
            Return Me._obj.AbrirExpedientesAlIniciar
        End Get
        Set(ByVal Value As Boolean)
            Me._obj.AbrirExpedientesAlIniciar = Value
        End Set
    End Property

    ''' <summary>
    ''' Typed as EnumActLey10_2010, so COM clients exchange the enumeration's underlying numbers.
    ''' The setter forwards Value without checking that it is a defined member.
    ''' </summary>
    Public Property ActLey10_2010() As EnumActLey10_2010
        Get
            Return Me._obj.ActLey10_2010
        End Get
        Set(ByVal Value As EnumActLey10_2010)
            Me._obj.ActLey10_2010 = Value
        End Set
    End Property

    ''' <summary>
    ''' This method does no work of its own. The effect, and any error raised, come from the inner
    ''' object's ActualizarUrlCodigosPostales.
    ''' </summary>
    Public Sub ActualizarUrlCodigosPostales()
        Me._obj.ActualizarUrlCodigosPostales()
    End Sub

    ''' <summary>
    ''' String-typed option whose text is forwarded as-is. The inner object alone decides how that
    ''' text is interpreted.
    ''' </summary>
    Public Property BorrarDocPrepProtocolizar() As String
        Get
            Return Me._obj.BorrarDocPrepProtocolizar
        End Get
        Set(ByVal Value As String)
            Me._obj.BorrarDocPrepProtocolizar = Value
        End Set
    End Property

    Public Property Botonesgrandes() As String
        Get
            Return Me._obj.Botonesgrandes
        End Get
        Set(ByVal Value As String)
            Me._obj.Botonesgrandes = Value
        End Set
    End Property

    Public Property CartaAviso0_OpcTextoRetirada() As Boolean
        Get
            Return Me._obj.CartaAviso0_OpcTextoRetirada
        End Get
        Set(ByVal Value As Boolean)
            Me._obj.CartaAviso0_OpcTextoRetirada = Value
        End Set
    End Property

    Public Property EnPuntos() As String
        Get
            Return Me._obj.EnPuntos
        End Get
        Set(ByVal Value As String)
            Me._obj.EnPuntos = Value
        End Set
    End Property

    Public Property Etiquetas() As String
        Get
            Return Me._obj.Etiquetas
        End Get
        Set(ByVal Value As String)
            Me._obj.Etiquetas = Value
        End Set
    End Property

    Public Property ExpedientesFiltroEstadoDefecto() As String
        Get
            Return Me._obj.ExpedientesFiltroEstadoDefecto
        End Get
        Set(ByVal Value As String)
            Me._obj.ExpedientesFiltroEstadoDefecto = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only because it returns a nested object rather than a value. The inner FormatoFecha is
    ''' passed to CastCacheHelper.CastCache, and the result is returned as this property's
    ''' FormatoFecha type. With no setter, COM clients cannot replace it through this class.
    ''' </summary>
    Public ReadOnly Property FormatoFecha() As FormatoFecha
        Get
            Return CastCacheHelper.CastCache(Me._obj.FormatoFecha)
        End Get
    End Property

    ''' <summary>
    ''' Same pattern as FormatoFecha: the inner FormatoMoneda is converted by
    ''' CastCacheHelper.CastCache and returned read-only.
    ''' </summary>
    Public ReadOnly Property FormatoMoneda() As FormatoMoneda
        Get
            Return CastCacheHelper.CastCache(Me._obj.FormatoMoneda)
        End Get
    End Property

    Public Property GuardarAutoPoder() As String
        Get
            Return Me._obj.GuardarAutoPoder
        End Get
        Set(ByVal Value As String)
            Me._obj.GuardarAutoPoder = Value
        End Set
    End Property

    Public Property Interlineado() As String
        Get
            Return Me._obj.Interlineado
        End Get
        Set(ByVal Value As String)
            Me._obj.Interlineado = Value
        End Set
    End Property

    ''' <summary>
    ''' Forwarded unchanged. The wrapper applies no length or character rules to this string, so any
    ''' check on it happens in the inner object or in callers.
    ''' </summary>
    Public Property LetraIqzdaCIF_CaracterComprobacionDual() As String
        Get
            Return Me._obj.LetraIqzdaCIF_CaracterComprobacionDual
        End Get
        Set(ByVal Value As String)
            Me._obj.LetraIqzdaCIF_CaracterComprobacionDual = Value
        End Set
    End Property

    Public Property LimpiarParrafosYEspaciosAutomatico() As String
        Get
            Return Me._obj.LimpiarParrafosYEspaciosAutomatico
        End Get
        Set(ByVal Value As String)
            Me._obj.LimpiarParrafosYEspaciosAutomatico = Value
        End Set
    End Property

    ''' <summary>
    ''' ListaCausasComunicacion, ListaMarcadores and ListaRegistros each return a ListaStrings
    ''' through CastCache. None has a setter, so the list object itself cannot be swapped through
    ''' this wrapper.
    ''' </summary>
    Public ReadOnly Property ListaCausasComunicacion() As ListaStrings
        Get
            Return CastCacheHelper.CastCache(Me._obj.ListaCausasComunicacion)
        End Get
    End Property

    Public ReadOnly Property ListaMarcadores() As ListaStrings
        Get
            Return CastCacheHelper.CastCache(Me._obj.ListaMarcadores)
        End Get
    End Property

    Public ReadOnly Property ListaRegistros() As ListaStrings
        Get
            Return CastCacheHelper.CastCache(Me._obj.ListaRegistros)
        End Get
    End Property

    ''' <summary>
    ''' Mensajes follows the same read-only CastCache path as the list properties above.
    ''' </summary>
    Public ReadOnly Property Mensajes() As Mensajes
        Get
            Return CastCacheHelper.CastCache(Me._obj.Mensajes)
        End Get
    End Property

    Public Property MostrarCasillaParticipesObligadosAlPago() As Boolean
        Get
            Return Me._obj.MostrarCasillaParticipesObligadosAlPago
        End Get
        Set(ByVal Value As Boolean)
            Me._obj.MostrarCasillaParticipesObligadosAlPago = Value
        End Set
    End Property


    ''' <summary>
    ''' Read-only companion of MostrarCasillaParticipesObligadosAlPago. This wrapper never writes
    ''' it, so its value comes only from the inner object and is not updated here when the property
    ''' above is set.
    ''' </summary>
    Public ReadOnly Property MostrarCasillaParticipesObligadosAlPago_Inicializado() As Boolean
        Get
            Return Me._obj.MostrarCasillaParticipesObligadosAlPago_Inicializado
        End Get
    End Property
    ''' <summary>
    ''' Plain string passthrough. The wrapper does not parse or split Notarios, so any structure in
    ''' the text is handled elsewhere.
    ''' </summary>
    Public Property Notarios() As String
        Get
            Return Me._obj.Notarios
        End Get
        Set(ByVal Value As String)
            Me._obj.Notarios = Value
        End Set
    End Property

    ''' <summary>
    ''' NumeroPeticionFax and NumPeticionFax forward to two different inner members. Nothing in this
    ''' wrapper links them; whether they share a value depends on ClsOtrosELorvivex.
    ''' </summary>
    Public Property NumeroPeticionFax() As String
        Get
            Return Me._obj.NumeroPeticionFax
        End Get
        Set(ByVal Value As String)
            Me._obj.NumeroPeticionFax = Value
        End Set
    End Property

    Public Property NumPeticionFax() As String
        Get
            Return Me._obj.NumPeticionFax
        End Get
        Set(ByVal Value As String)
            Me._obj.NumPeticionFax = Value
        End Set
    End Property

    Public Property OficialPorDefecto() As String
        Get
            Return Me._obj.OficialPorDefecto
        End Get
        Set(ByVal Value As String)
            Me._obj.OficialPorDefecto = Value
        End Set
    End Property

    ''' <summary>
    ''' The name differs from PartesActas_MarcarComoEnviadoSiAvisos below. This property reads its
    ''' own inner member and is not derived from that property here.
    ''' </summary>
    Public ReadOnly Property PA_MarcarEnviadoSiAvisos_Inicializado() As Boolean
        Get
            Return Me._obj.PA_MarcarEnviadoSiAvisos_Inicializado
        End Get
    End Property

    Public Property PartesActas_MarcarComoEnviadoSiAvisos() As Boolean
        Get
            Return Me._obj.PartesActas_MarcarComoEnviadoSiAvisos
        End Get
        Set(ByVal Value As Boolean)
            Me._obj.PartesActas_MarcarComoEnviadoSiAvisos = Value
        End Set
    End Property

    Public Property PonerEnNombreYRepresentacion() As String
        Get
            Return Me._obj.PonerEnNombreYRepresentacion
        End Get
        Set(ByVal Value As String)
            Me._obj.PonerEnNombreYRepresentacion = Value
        End Set
    End Property

    Public Property PrimeraLinea() As String
        Get
            Return Me._obj.PrimeraLinea
        End Get
        Set(ByVal Value As String)
            Me._obj.PrimeraLinea = Value
        End Set
    End Property

    ''' <summary>
    ''' The public name matches the inner member's spelling. COM callers bind to this name, so
    ''' renaming it here would break them even though the inner member stays the same.
    ''' </summary>
    Public Property QuitarDomcilioConyugal() As Boolean
        Get
            Return Me._obj.QuitarDomcilioConyugal
        End Get
        Set(ByVal Value As Boolean)
            Me._obj.QuitarDomcilioConyugal = Value
        End Set
    End Property

    Public Property QuitarRegimenLegal() As Boolean
        Get
            Return Me._obj.QuitarRegimenLegal
        End Get
        Set(ByVal Value As Boolean)
            Me._obj.QuitarRegimenLegal = Value
        End Set
    End Property

    Public Property SeccionesDiscontinuas() As String
        Get
            Return Me._obj.SeccionesDiscontinuas
        End Get
        Set(ByVal Value As String)
            Me._obj.SeccionesDiscontinuas = Value
        End Set
    End Property

    Public Property SelloEncabezado() As String
        Get
            Return Me._obj.SelloEncabezado
        End Get
        Set(ByVal Value As String)
            Me._obj.SelloEncabezado = Value
        End Set
    End Property

    Public Property SelloEnFirma() As String
        Get
            Return Me._obj.SelloEnFirma
        End Get
        Set(ByVal Value As String)
            Me._obj.SelloEnFirma = Value
        End Set
    End Property

    Public Property SelloGrande() As String
        Get
            Return Me._obj.SelloGrande
        End Get
        Set(ByVal Value As String)
            Me._obj.SelloGrande = Value
        End Set
    End Property

    ''' <summary>
    ''' Serie_PrimeroSerie, Serie_Serie and Serie_UltimoNumero are all strings. Any numbering or
    ''' increment on them is done by callers or the inner object, never by this wrapper.
    ''' </summary>
    Public Property Serie_PrimeroSerie() As String
        Get
            Return Me._obj.Serie_PrimeroSerie
        End Get
        Set(ByVal Value As String)
            Me._obj.Serie_PrimeroSerie = Value
        End Set
    End Property

    Public Property Serie_Serie() As String
        Get
            Return Me._obj.Serie_Serie
        End Get
        Set(ByVal Value As String)
            Me._obj.Serie_Serie = Value
        End Set
    End Property

    Public Property Serie_UltimoNumero() As String
        Get
            Return Me._obj.Serie_UltimoNumero
        End Get
        Set(ByVal Value As String)
            Me._obj.Serie_UltimoNumero = Value
        End Set
    End Property

    Public Property Tabulaciones() As String
        Get
            Return Me._obj.Tabulaciones
        End Get
        Set(ByVal Value As String)
            Me._obj.Tabulaciones = Value
        End Set
    End Property

    Public Property Tabulaciones_Formato() As String
        Get
            Return Me._obj.Tabulaciones_Formato
        End Get
        Set(ByVal Value As String)
            Me._obj.Tabulaciones_Formato = Value
        End Set
    End Property

    ''' <summary>
    ''' The ñ is part of the COM-visible member name, so callers must use that exact name. The value
    ''' travels as text with no numeric check.
    ''' </summary>
    Public Property TamañoLetra() As String
        Get
            Return Me._obj.TamañoLetra
        End Get
        Set(ByVal Value As String)
            Me._obj.TamañoLetra = Value
        End Set
    End Property

    ''' <summary>
    ''' Boolean forwarded directly. Its _Inicializado companion below is read-only and is not set by
    ''' this setter.
    ''' </summary>
    Public Property TipoDireccionCompleto() As Boolean
        Get
            Return Me._obj.TipoDireccionCompleto
        End Get
        Set(ByVal Value As Boolean)
            Me._obj.TipoDireccionCompleto = Value
        End Set
    End Property


    ''' <summary>
    ''' This wrapper never writes this flag. It reports only what the inner object holds.
    ''' </summary>
    Public ReadOnly Property TipoDireccionCompleto_Inicializado() As Boolean
        Get
            Return Me._obj.TipoDireccionCompleto_Inicializado
        End Get
    End Property
    Public Property TipoDireccionSufijoDe() As Boolean
        Get
            Return Me._obj.TipoDireccionSufijoDe
        End Get
        Set(ByVal Value As Boolean)
            Me._obj.TipoDireccionSufijoDe = Value
        End Set
    End Property


    ''' <summary>
    ''' Same read-only companion pattern as TipoDireccionCompleto_Inicializado, here for
    ''' TipoDireccionSufijoDe.
    ''' </summary>
    Public ReadOnly Property TipoDireccionSufijoDe_Inicializado() As Boolean
        Get
            Return Me._obj.TipoDireccionSufijoDe_Inicializado
        End Get
    End Property
    ''' <summary>
    ''' Forwarded as free text. The wrapper imposes no fixed set of values.
    ''' </summary>
    Public Property TipoEuro() As String
        Get
            Return Me._obj.TipoEuro
        End Get
        Set(ByVal Value As String)
            Me._obj.TipoEuro = Value
        End Set
    End Property

    Public Property TipoLetra() As String
        Get
            Return Me._obj.TipoLetra
        End Get
        Set(ByVal Value As String)
            Me._obj.TipoLetra = Value
        End Set
    End Property

    Public Property TransmitenteyRegimen() As String
        Get
            Return Me._obj.TransmitenteyRegimen
        End Get
        Set(ByVal Value As String)
            Me._obj.TransmitenteyRegimen = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the inner last-used values through CastCache as the UltimoValorUsado wrapper type.
    ''' That wrapper forwards its own two strings to a ClsUltimoValorUsado.
    ''' </summary>
    Public ReadOnly Property UltimoValorUsado() As UltimoValorUsado
        Get
            Return CastCacheHelper.CastCache(Me._obj.UltimoValorUsado)
        End Get
    End Property

    ''' <summary>
    ''' Plain read/write of the inner string. Setting it here does not call
    ''' ActualizarUrlCodigosPostales.
    ''' </summary>
    Public Property urlCodigosPostales() As String
        Get
            Return Me._obj.urlCodigosPostales
        End Get
        Set(ByVal Value As String)
            Me._obj.urlCodigosPostales = Value
        End Set
    End Property

End Class
