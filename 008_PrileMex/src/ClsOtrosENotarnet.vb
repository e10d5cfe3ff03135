Option Compare Text

Imports System.Runtime.InteropServices
Imports IPrileMex
Imports ISollaRa

''' <summary>
''' Other settings of the office (Notarnet.ini and its Otros section, Configuraciongeneral.ini,
''' ConfiguracionLocal.ini, Fax.ini, Serie.ini, DOCUNI.ini), each read and written at once, and the
''' objects of the last used values, messages, date and currency formats and the string lists.
''' </summary>
<ComClass(ClsOtrosENotarnet.ClassId, ClsOtrosENotarnet.InterfaceId, ClsOtrosENotarnet.EventsId)> _
Public Class ClsOtrosENotarnet
    Implements IOtrosENotarnet

    ''' <summary>
    ''' Every property goes to its INI file through the parent's InisNotarnet on each access, so
    ''' nothing is cached here and a write is visible to the very next read. String properties pass
    ''' text straight through, while Boolean ones convert with the INI object's BoolFromStr and
    ''' StrFromBool. A few getters write a default into the file the first time they find it empty.
    ''' The sub-objects and string lists are built once in the constructor from the same parent and
    ''' handed out unchanged. The three constants give the ComClass attribute its fixed class,
    ''' interface and events identities.
    ''' </summary>
    Public Const ClassId As String = "3F6A9C2E-7B41-4D85-A0E3-5C8B1D4F7A92"
    Public Const InterfaceId As String = "B74E1A3C-9D52-4F06-8E2B-6A1C3D5E7F80"
    Public Const EventsId As String = "0D2F4B6A-8C1E-4A3B-9D5F-7E9A1B3C5D6E"

    ''' <summary>
    ''' One factory per instance. It is used to open Fax.ini by path, to read the downloaded
    ''' version.ini and to get the FTP client.
    ''' </summary>
    Private _ntnLibFactory As New ClsVelraNoFactory
    ''' <summary>
    ''' Source of the INI files, the Fax folder, the check date in Verificaciones and the CV update
    ''' URL. The constructor dereferences it at once, so it cannot be Nothing.
    ''' </summary>
    Private _parent As ClsEnlaceNotarnet = Nothing
    Private _UltimoValorUsado As ClsUltimoValorUsado = Nothing
    Private _Mensajes As ClsMensajes = Nothing
    Private _FormatoFecha As ClsFormatoFecha = Nothing
    Private _FormatoMoneda As ClsFormatoMoneda = Nothing
    Private _ListaCausasComunicacion As ClsListaStrings = Nothing
    Private _ListaMarcadores As ClsListaStrings = Nothing
    Private _ListaRegistros As ClsListaStrings = Nothing

    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
        ' Each sub-object is handed the same parent as this class.
        _UltimoValorUsado = New ClsUltimoValorUsado(parent)
        _Mensajes = New ClsMensajes(parent)
        _FormatoFecha = New ClsFormatoFecha(parent)
        _FormatoMoneda = New ClsFormatoMoneda(parent)
        ' Each list gets an INI object from InisNotarnet and a string name. The third list reuses
        ' the Notarnet INI object that many properties below also use, under the name Registros.
        _ListaCausasComunicacion = New ClsListaStrings(parent, parent.InisNotarnet.ListaCausasComunicacion, "lista")
        _ListaMarcadores = New ClsListaStrings(parent, parent.InisNotarnet.Listamar, "listademarcadores")
        _ListaRegistros = New ClsListaStrings(parent, parent.InisNotarnet.Notarnet, "Registros")
    End Sub

    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            ' Fetched from the parent on every call, while the lists keep the INI object they were
            ' given at construction.
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' The properties from here through PrimeraLinea use the typed Otros object of the Notarnet INI
    ''' rather than ReadEntry, so their section and key names live in that object.
    ''' </summary>
    Public Property Botonesgrandes() As String Implements IOtrosENotarnet.Botonesgrandes
        Get
            Return InisNotarnet.Notarnet.Otros.Botonesgrandes
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.Otros.Botonesgrandes = Value
        End Set
    End Property

    Public Property Notarios() As String Implements IOtrosENotarnet.Notarios
        Get
            ' The member is spelled NOTARIOS on the Otros object, and the property name differs
            ' only in case, which VB identifiers ignore.
            Return InisNotarnet.Notarnet.Otros.NOTARIOS
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.Otros.NOTARIOS = Value
        End Set
    End Property

    Public Property Etiquetas() As String Implements IOtrosENotarnet.Etiquetas
        Get
            Return InisNotarnet.Notarnet.Otros.ETIQUETAS
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.Otros.ETIQUETAS = Value
        End Set
    End Property

    Public Property TipoLetra() As String Implements IOtrosENotarnet.TipoLetra
        Get
            ' Passed through as text; no check of the font name is made here.
            Return InisNotarnet.Notarnet.Otros.TipoLetra
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.Otros.TipoLetra = Value
        End Set
    End Property

    Public Property TamañoLetra() As String Implements IOtrosENotarnet.TamañoLetra
        Get
            ' Stored and returned as text with no range or number check, so callers parse it
            ' themselves.
            Return InisNotarnet.Notarnet.Otros.TamañoLetra
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.Otros.TamañoLetra = Value
        End Set
    End Property

    Public Property Interlineado() As String Implements IOtrosENotarnet.Interlineado
        Get
            ' Same as the font size: plain text, parsed by the caller if needed.
            Return InisNotarnet.Notarnet.Otros.Interlineado
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.Otros.Interlineado = Value
        End Set
    End Property

    Public Property EnPuntos() As String Implements IOtrosENotarnet.EnPuntos
        Get
            Return InisNotarnet.Notarnet.Otros.EnPuntos
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.Otros.EnPuntos = Value
        End Set
    End Property

    Public Property SelloEncabezado() As String Implements IOtrosENotarnet.SelloEncabezado
        Get
            ' Each stamp option is a separate Otros member; SelloGrande further down is stored in
            ' a different section.
            Return InisNotarnet.Notarnet.Otros.SelloEncabezado
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.Otros.SelloEncabezado = Value
        End Set
    End Property

    Public Property SelloEnFirma() As String Implements IOtrosENotarnet.SelloEnFirma
        Get
            Return InisNotarnet.Notarnet.Otros.SelloEnFirma
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.Otros.SelloEnFirma = Value
        End Set
    End Property

    Public Property Tabulaciones() As String Implements IOtrosENotarnet.Tabulaciones
        Get
            ' Goes through the Otros object, unlike Tabulaciones_Formato below, which uses its own
            ' section.
            Return InisNotarnet.Notarnet.Otros.Tabulaciones
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.Otros.Tabulaciones = Value
        End Set
    End Property

    Public Property PrimeraLinea() As String Implements IOtrosENotarnet.PrimeraLinea
        Get
            ' Last of the Otros-backed properties; the ones after it name their section and key
            ' explicitly.
            Return InisNotarnet.Notarnet.Otros.PrimeraLinea
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.Otros.PrimeraLinea = Value
        End Set
    End Property

    Public Property ExpedientesFiltroEstadoDefecto() As String Implements IOtrosENotarnet.ExpedientesFiltroEstadoDefecto
        Get
            ' From here the getters pass "" as their default, so a missing key reads as empty text
            ' unless a comment says otherwise.
            Return InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "Exp_FiltroEstadoDefecto", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "Exp_FiltroEstadoDefecto", Value)
        End Set
    End Property

    Public Property urlCodigosPostales() As String Implements IOtrosENotarnet.urlCodigosPostales
        Get
            ' ActualizarUrlCodigosPostales also writes through this setter when the downloaded
            ' value differs.
            Return InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "url-codigos-postales", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "url-codigos-postales", Value)
        End Set
    End Property

    Public Property LetraIqzdaCIF_CaracterComprobacionDual() As String Implements IOtrosENotarnet.LetraIqzdaCIF_CaracterComprobacionDual
        Get
            ' The key uses hyphens where the property name has underscores. Both spellings must
            ' stay as they are, or existing files stop matching.
            Return InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "LetraIqzdaCIF-CaracterComprobacionDual", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "LetraIqzdaCIF-CaracterComprobacionDual", Value)
        End Set
    End Property

    Public Property TransmitenteyRegimen() As String Implements IOtrosENotarnet.TransmitenteyRegimen
        Get
            ' Plain text in the Configuracion section; no Boolean conversion is applied even
            ' though other switches there use one.
            Return InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "TransmitenteyRegimen", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "TransmitenteyRegimen", Value)
        End Set
    End Property

    Public Property OficialPorDefecto() As String Implements IOtrosENotarnet.OficialPorDefecto
        Get
            ' Kept in section DefectoGestion of the Notarnet INI, not in its Otros section like
            ' the typed properties above.
            Return InisNotarnet.Notarnet.ReadEntry("DefectoGestion", "IdOficial", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("DefectoGestion", "IdOficial", Value)
        End Set
    End Property

    Public Property NumPeticionFax() As String Implements IOtrosENotarnet.NumPeticionFax
        Get
            ' Uses the Fax INI object held by InisNotarnet, with section and key both "fax".
            ' NumeroPeticionFax below builds the path to Fax.ini from the Fax folder instead, so
            ' the two resolve their file differently.
            Return InisNotarnet.Fax.ReadEntry("fax", "fax", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Fax.WriteEntry("fax", "fax", Value)
        End Set
    End Property

    Public Property BorrarDocPrepProtocolizar() As String Implements IOtrosENotarnet.BorrarDocPrepProtocolizar
        Get
            ' Raw text in section PorDefecto; unlike the Boolean properties, no BoolFromStr
            ' conversion is applied.
            Return InisNotarnet.Notarnet.ReadEntry("PorDefecto", "BorrarDocPrepProtocolizar", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("PorDefecto", "BorrarDocPrepProtocolizar", Value)
        End Set
    End Property

    Public Property PonerEnNombreYRepresentacion() As String Implements IOtrosENotarnet.PonerEnNombreYRepresentacion
        Get
            Return InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "PonerEnNombreYRepresentacion", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Configuracion", "PonerEnNombreYRepresentacion", Value)
        End Set
    End Property

    Public Property LimpiarParrafosYEspaciosAutomatico() As String Implements IOtrosENotarnet.LimpiarParrafosYEspaciosAutomatico
        Get
            ' Same PorDefecto section and the same raw-text handling as the neighbouring
            ' PorDefecto keys.
            Return InisNotarnet.Notarnet.ReadEntry("PorDefecto", "LimpiarParrafosYEspaciosAutomatico", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("PorDefecto", "LimpiarParrafosYEspaciosAutomatico", Value)
        End Set
    End Property

    Public Property GuardarAutoPoder() As String Implements IOtrosENotarnet.GuardarAutoPoder
        Get
            Return InisNotarnet.Notarnet.ReadEntry("PorDefecto", "GuardarAutoPoder", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("PorDefecto", "GuardarAutoPoder", Value)
        End Set
    End Property

    Public Property SelloGrande() As String Implements IOtrosENotarnet.SelloGrande
        Get
            ' Stored in PorDefecto, apart from the stamp options held in the Otros section.
            Return InisNotarnet.Notarnet.ReadEntry("PorDefecto", "SelloGrande", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("PorDefecto", "SelloGrande", Value)
        End Set
    End Property

    Public Property SeccionesDiscontinuas() As String Implements IOtrosENotarnet.SeccionesDiscontinuas
        Get
            ' The only setting here kept in the DocUni INI, in section Programas.
            Return InisNotarnet.DocUni.ReadEntry("Programas", "SeccionesDiscontinuas", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.DocUni.WriteEntry("Programas", "SeccionesDiscontinuas", Value)
        End Set
    End Property

    Public Property TipoEuro() As String Implements IOtrosENotarnet.TipoEuro
        Get
            ' Section and key share the name TipoEuro; the value is free text.
            Return InisNotarnet.Notarnet.ReadEntry("TipoEuro", "TipoEuro", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("TipoEuro", "TipoEuro", Value)
        End Set
    End Property

    Public Property Serie_Serie() As String Implements IOtrosENotarnet.Serie_Serie
        Get
            ' The three series keys share the serie section of the Serie INI.
            Return InisNotarnet.Serie.ReadEntry("serie", "serie", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Serie.WriteEntry("serie", "serie", Value)
        End Set
    End Property

    Public Property Serie_PrimeroSerie() As String Implements IOtrosENotarnet.Serie_PrimeroSerie
        Get
            ' The key name includes a literal trailing $; drop it and the existing value is no
            ' longer found.
            Return InisNotarnet.Serie.ReadEntry("serie", "primeroserie$", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Serie.WriteEntry("serie", "primeroserie$", Value)
        End Set
    End Property

    Public Property Serie_UltimoNumero() As String Implements IOtrosENotarnet.Serie_UltimoNumero
        Get
            ' The last number is held as text; nothing here increments it or checks that it is
            ' numeric.
            Return InisNotarnet.Serie.ReadEntry("serie", "UltimoNumero", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Serie.WriteEntry("serie", "UltimoNumero", Value)
        End Set
    End Property

    Public Property Tabulaciones_Formato() As String Implements IOtrosENotarnet.Tabulaciones_Formato
        Get
            ' Section Tabulaciones, key Formato, which is separate from the Tabulaciones property
            ' backed by Otros.
            Return InisNotarnet.Notarnet.ReadEntry("Tabulaciones", "Formato", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Tabulaciones", "Formato", Value)
        End Set
    End Property

    Public Property TipoDireccionCompleto() As Boolean Implements IOtrosENotarnet.TipoDireccionCompleto
        Get
            With InisNotarnet.ConfGeneral
                ' ConfGeneral is fetched once for both ReadEntry and BoolFromStr. A missing key is
                ' passed to BoolFromStr as "", which is the case the matching _Inicializado
                ' property tells apart.
                Return .BoolFromStr(.ReadEntry("Configuracion", "TipoDireccionCompleto", ""))
            End With
        End Get
        Set(ByVal Value As Boolean)
            With InisNotarnet.ConfGeneral
                ' StrFromBool writes the form BoolFromStr reads back, so values set here
                ' round-trip.
                .WriteEntry("Configuracion", "TipoDireccionCompleto", .StrFromBool(Value))
            End With
        End Set
    End Property

    Public Property TipoDireccionSufijoDe() As Boolean Implements IOtrosENotarnet.TipoDireccionSufijoDe
        Get
            With InisNotarnet.ConfGeneral
                Return .BoolFromStr(.ReadEntry("Configuracion", "TipoDireccionSufijoDe", ""))
            End With
        End Get
        Set(ByVal Value As Boolean)
            With InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "TipoDireccionSufijoDe", .StrFromBool(Value))
            End With
        End Set
    End Property

    Public Property CartaAviso0_OpcTextoRetirada() As Boolean Implements IOtrosENotarnet.CartaAviso0_OpcTextoRetirada
        Get
            With InisNotarnet.ConfGeneral
                ' The key CartaAviso0-TextoRetirada differs from the property name: it has no Opc
                ' and a hyphen in place of the underscore.
                Return .BoolFromStr(.ReadEntry("Configuracion", "CartaAviso0-TextoRetirada", ""))
            End With
        End Get
        Set(ByVal Value As Boolean)
            With InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "CartaAviso0-TextoRetirada", .StrFromBool(Value))
            End With
        End Set
    End Property

    Public Property MostrarCasillaParticipesObligadosAlPago() As Boolean Implements IOtrosENotarnet.MostrarCasillaParticipesObligadosAlPago
        Get
            With InisNotarnet.ConfGeneral
                ' Shares the missing-key behaviour of the other Configuracion switches; see its
                ' _Inicializado companion.
                Return .BoolFromStr(.ReadEntry("Configuracion", "MostrarCasillaParticipesObligadosAlPago", ""))
            End With
        End Get
        Set(ByVal Value As Boolean)
            With InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "MostrarCasillaParticipesObligadosAlPago", .StrFromBool(Value))
            End With
        End Set
    End Property

    Public Property QuitarDomcilioConyugal() As Boolean Implements IOtrosENotarnet.QuitarDomcilioConyugal
        Get
            With InisNotarnet.ConfGeneral
                ' The key keeps the spelling Domcilio, the same as the property. Correcting only
                ' one side would lose the stored values.
                Return .BoolFromStr(.ReadEntry("Configuracion", "QuitarDomcilioConyugal", ""))
            End With
        End Get
        Set(ByVal Value As Boolean)
            With InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "QuitarDomcilioConyugal", .StrFromBool(Value))
            End With
        End Set
    End Property

    Public Property QuitarRegimenLegal() As Boolean Implements IOtrosENotarnet.QuitarRegimenLegal
        Get
            With InisNotarnet.ConfGeneral
                ' A missing key falls to BoolFromStr("") and has no _Inicializado companion, so
                ' absent and False cannot be told apart.
                Return .BoolFromStr(.ReadEntry("Configuracion", "QuitarRegimenLegal", ""))
            End With
        End Get
        Set(ByVal Value As Boolean)
            With InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "QuitarRegimenLegal", .StrFromBool(Value))
            End With
        End Set
    End Property

    ''' <summary>True once the key holds a value, which the Boolean property can't tell apart from False.</summary>
    Public ReadOnly Property TipoDireccionCompleto_Inicializado() As Boolean Implements IOtrosENotarnet.TipoDireccionCompleto_Inicializado
        Get
            ' Trim makes a key that holds only spaces count as not set.
            Return InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "TipoDireccionCompleto", "").Trim <> ""
        End Get
    End Property

    ''' <summary>True once the key holds a value, which the Boolean property can't tell apart from False.</summary>
    Public ReadOnly Property TipoDireccionSufijoDe_Inicializado() As Boolean Implements IOtrosENotarnet.TipoDireccionSufijoDe_Inicializado
        Get
            ' Same test as the one above, applied to the TipoDireccionSufijoDe key.
            Return InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "TipoDireccionSufijoDe", "").Trim <> ""
        End Get
    End Property

    ''' <summary>True once the key holds a value, which the Boolean property can't tell apart from False.</summary>
    Public ReadOnly Property MostrarCasillaParticipesObligadosAlPago_Inicializado() As Boolean Implements IOtrosENotarnet.MostrarCasillaParticipesObligadosAlPago_Inicializado
        Get
            ' Reads the raw text of the key, so any non-blank value, even one BoolFromStr reads as
            ' False, counts as set.
            Return InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "MostrarCasillaParticipesObligadosAlPago", "").Trim <> ""
        End Get
    End Property

    ''' <summary>True once the key holds a value, which the Boolean property can't tell apart from False.</summary>
    Public ReadOnly Property PA_MarcarEnviadoSiAvisos_Inicializado() As Boolean Implements IOtrosENotarnet.PA_MarcarEnviadoSiAvisos_Inicializado
        Get
            ' Looks at section Partes-Actas and the same key as
            ' PartesActas_MarcarComoEnviadoSiAvisos, although the two property names differ.
            Return InisNotarnet.ConfGeneral.ReadEntry("Partes-Actas", "MarcarComoEnviadoSiAvisos", "").Trim <> ""
        End Get
    End Property

    ''' <summary>
    ''' A missing key reads as True ("1").
    ''' </summary>
    Public Property PartesActas_MarcarComoEnviadoSiAvisos() As Boolean Implements IOtrosENotarnet.PartesActas_MarcarComoEnviadoSiAvisos
        Get
            With InisNotarnet.ConfGeneral
                ' This is the one Boolean getter with a non-empty default. It cannot tell an
                ' absent key from a stored true value, which is why the check above exists.
                Return .BoolFromStr(.ReadEntry("Partes-Actas", "MarcarComoEnviadoSiAvisos", "1"))
            End With
        End Get
        Set(ByVal Value As Boolean)
            With InisNotarnet.ConfGeneral
                .WriteEntry("Partes-Actas", "MarcarComoEnviadoSiAvisos", .StrFromBool(Value))
            End With
        End Set
    End Property

    ''' <summary>
    ''' A missing key is written as True on the first read.
    ''' </summary>
    Public Property AbrirExpedientesAlIniciar() As Boolean Implements IOtrosENotarnet.AbrirExpedientesAlIniciar
        Get
            With InisNotarnet.ConfLocal
                ' Only an exactly empty value triggers the write. A value made only of spaces goes
                ' straight to BoolFromStr.
                Dim val As String = .ReadEntry("opciones-inicio", "AbrirExpedientes", "")
                If val = "" Then
                    ' The value is written before returning, so the file and later reads agree.
                    ' Any exception from WriteEntry surfaces from this getter.
                    .WriteEntry("opciones-inicio", "AbrirExpedientes", .StrFromBool(True))
                    Return True
                End If
                Return .BoolFromStr(val)
            End With
        End Get
        Set(ByVal Value As Boolean)
            With InisNotarnet.ConfLocal
                ' The local INI is per-PC, unlike the ConfGeneral switches above.
                .WriteEntry("opciones-inicio", "AbrirExpedientes", .StrFromBool(Value))
            End With
        End Set
    End Property

    ''' <summary>
    ''' A missing value is written as Si on the first read; any stored value other than Si or No
    ''' reads as Personalizado.
    ''' </summary>
    Public Property ActLey10_2010() As EnumActLey10_2010 Implements IOtrosENotarnet.ActLey10_2010
        Get
            ' The value is stored as the enum's integer in text form and compared as text. For
            ' example, a stored "01" or " 1" matches neither case and reads as Personalizado, even
            ' if it is the same number.
            Dim strValue As String = InisNotarnet.ConfGeneral.ReadEntry("Sociedades", "ActLey10_2010", "")
            Select Case strValue
                Case ""
                    ' The write happens only in the empty case; stored values that read as
                    ' Personalizado are never rewritten.
                    InisNotarnet.ConfGeneral.WriteEntry("Sociedades", "ActLey10_2010", CStr(CInt(EnumActLey10_2010.Si)))
                    Return EnumActLey10_2010.Si
                Case CStr(CInt(EnumActLey10_2010.No)) : Return EnumActLey10_2010.No
                Case CStr(CInt(EnumActLey10_2010.Si)) : Return EnumActLey10_2010.Si
                Case Else : Return EnumActLey10_2010.Personalizado
            End Select
        End Get
        Set(ByVal value As EnumActLey10_2010)
            ' Any integer matching neither No's nor Si's stored text, Personalizado's included,
            ' reads back as Personalizado.
            InisNotarnet.ConfGeneral.WriteEntry("Sociedades", "ActLey10_2010", CStr(CInt(value)))
        End Set
    End Property

    ''' <summary>
    ''' Fax.ini in the Fax folder: "" when it does not exist; it is never created here.
    ''' </summary>
    Public Property NumeroPeticionFax() As String Implements IOtrosENotarnet.NumeroPeticionFax
        Get
            ' The path is rebuilt from the Fax folder on each call, so changing that folder
            ' redirects both getter and setter. For example, a folder C:\F gives C:\F\Fax.ini.
            Dim pathIniFax As String = IO.Path.Combine(_parent.Carpetas.Fax, "Fax.ini")
            ' A missing folder also returns "", because File.Exists is then False.
            If Not IO.File.Exists(pathIniFax) Then Return ""
            Return _ntnLibFactory.NewClsIni(pathIniFax).ReadEntry("Fax", "Fax", "")
        End Get
        Set(ByVal Value As String)
            Dim pathIniFax As String = IO.Path.Combine(_parent.Carpetas.Fax, "Fax.ini")
            If Not IO.File.Exists(pathIniFax) Then
                ' The message names the folder even when the folder exists and only Fax.ini is
                ' missing inside it.
                Throw New IO.IOException("La carpeta " & _parent.Carpetas.Fax & " no existe o no es accesible")
            End If
            _ntnLibFactory.NewClsIni(pathIniFax).WriteEntry("Fax", "Fax", Value)
        End Set
    End Property

    ''' <summary>
    ''' Once a day at most: downloads version.ini from the updates' FTP folder (CV) and keeps its
    ''' [Opciones] url-codigos-postales. The check date is saved only after a download. Any failure
    ''' is silent.
    ''' </summary>
    Public Sub ActualizarUrlCodigosPostales() Implements IOtrosENotarnet.ActualizarUrlCodigosPostales
        ' Starting 100 days back makes an absent or unparsable saved date count as older than
        ' today, so the check runs.
        Dim Fecha As Date = Today.AddDays(-100)
        Dim FechaStr As String = _parent.Verificaciones.FechaUrlCodigosPostales
        ' IsDate and CDate parse with the current culture, the same one ToShortDateString writes
        ' with below.
        If IsDate(FechaStr) Then Fecha = CDate(FechaStr)
        ' Leaves when the saved date is today or later. For example, a date saved yesterday lets
        ' the check proceed, while a future date blocks it until that day.
        If Fecha >= Today Then Exit Sub
        ' Failures past this point, such as a malformed URL in New Uri, are swallowed and leave
        ' the saved date unchanged, so the next call tries again.
        Try
            Dim strUrl As String = ""
            Dim strError As String = ""
            ' When no URL is obtained, the sub leaves without saving the date, so the next call
            ' retries.
            If Not _parent.CV.ObtenerUrlActualizaciones(strUrl, strError) Then Exit Sub
            If Not strUrl.EndsWith("/") Then strUrl &= "/"
            Dim temp As String = My.Computer.FileSystem.GetTempFileName
            ' strError is reused as the download's error output but is not reported anywhere; the
            ' two "" arguments are passed through as they are.
            If _ntnLibFactory.NewClsFtp.DownloadFromFtp(New Uri(strUrl & "version.ini"), temp, strError, "", "") Then
                Dim nuevo As String = _ntnLibFactory.NewClsIni(temp).ReadEntry("Opciones", "url-codigos-postales", "")
                ' An empty value in the downloaded file never clears the stored URL, and an equal
                ' value skips the write.
                If nuevo <> "" AndAlso nuevo <> urlCodigosPostales Then urlCodigosPostales = nuevo
                ' Saved after any successful download, even when the URL is unchanged, so the next
                ' check waits until another day.
                _parent.Verificaciones.FechaUrlCodigosPostales = Today.ToShortDateString()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The accessors below return the instances built in the constructor, typed by their IPrileMex
    ''' interfaces, so callers always get the same object.
    ''' </summary>
    Public ReadOnly Property UltimoValorUsado() As IUltimoValorUsado Implements IOtrosENotarnet.UltimoValorUsado
        Get
            Return _UltimoValorUsado
        End Get
    End Property

    Public ReadOnly Property Mensajes() As IMensajes Implements IOtrosENotarnet.Mensajes
        Get
            ' Same instance on every call; nothing here replaces it.
            Return _Mensajes
        End Get
    End Property

    Public ReadOnly Property FormatoFecha() As IFormatoFecha Implements IOtrosENotarnet.FormatoFecha
        Get
            Return _FormatoFecha
        End Get
    End Property

    Public ReadOnly Property FormatoMoneda() As IFormatoMoneda Implements IOtrosENotarnet.FormatoMoneda
        Get
            Return _FormatoMoneda
        End Get
    End Property

    Public ReadOnly Property ListaCausasComunicacion() As IListaStrings Implements IOtrosENotarnet.ListaCausasComunicacion
        Get
            ' The list keeps the INI object it got at construction, while this class's own
            ' properties fetch InisNotarnet on each access.
            Return _ListaCausasComunicacion
        End Get
    End Property

    Public ReadOnly Property ListaMarcadores() As IListaStrings Implements IOtrosENotarnet.ListaMarcadores
        Get
            Return _ListaMarcadores
        End Get
    End Property

    Public ReadOnly Property ListaRegistros() As IListaStrings Implements IOtrosENotarnet.ListaRegistros
        Get
            ' Backed by the Notarnet INI object under the name Registros, the same object many
            ' properties here write to.
            Return _ListaRegistros
        End Get
    End Property
End Class
