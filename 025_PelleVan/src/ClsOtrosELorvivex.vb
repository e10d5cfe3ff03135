' Exposes program settings as properties that read and write INI entries through the
' ClsInisNotarnet object held by a ClsEnlaceNotarnet parent, looking that object up again on every
' access. ClsOtrosELorvivex is the entry point: its constructor builds the format, message,
' last-value and string-list helpers once and gives each the same parent, so they all share the
' parent's INI objects. ClsImpExp maps a document type to a key inside a per-CUV section of
' ConfGeneral. ActualizarUrlCodigosPostales also fetches a replacement URL from a remote
' version.ini, and after a successful download it skips further checks for the rest of that day.
' Option Compare Text makes every =, <> and string Select Case comparison in this file
' case-insensitive, though not StartsWith or EndsWith.
Option Compare Text
Imports IVelraNo_3_0_2
Imports System.Runtime.InteropServices

''' <summary>
''' Base for a text-format settings group. Each instance reads and writes one section of the
''' Lorvivex INI, chosen by the subclass, using the keys Configurado, Mayusculas, Negrita, Subrayado
''' and Cursiva.
''' </summary>
<ComVisible(False)> _
Public Class ClsFormato
    ''' <summary>
    ''' Parent link shared with the sibling helper classes; every property reaches its INI through
    ''' it at call time rather than holding an INI reference of its own.
    ''' </summary>
    Protected _parent As ClsEnlaceNotarnet = Nothing
    ''' <summary>
    ''' Section name fixed by the subclass constructor. It is Protected so subclasses can add their
    ''' own keys to the same section, as QuitarAño does.
    ''' </summary>
    Protected _Seccion As String = ""

    ''' <summary>
    ''' Friend, so code outside the assembly gets instances only through the public subclass
    ''' constructors, and those always supply the section name.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet, ByVal strNombreSeccion As String)
        _parent = parent
        _Seccion = strNombreSeccion
    End Sub

    <ComVisible(False)> _
    Friend ReadOnly Property InisLorvivex() As ClsInisNotarnet
        Get
            ' Not cached: each property call goes back through _parent.InisNotarnet, so a Nothing
            ' parent fails on the first property access rather than at construction.
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Every getter in this class passes "" as the default, so callers see a missing key and an
    ''' empty value the same way. Setters write the value through unchanged, with no validation.
    ''' </summary>
    Public Overridable Property Configurado() As String
        Get
            Return InisLorvivex.Notarnet.ReadEntry(_Seccion, "Configurado", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry(_Seccion, "Configurado", Value)
        End Set
    End Property
    Public Overridable Property Mayusculas() As String
        Get
            Return InisLorvivex.Notarnet.ReadEntry(_Seccion, "Mayusculas", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry(_Seccion, "Mayusculas", Value)
        End Set
    End Property
    Public Overridable Property Negrita() As String
        Get
            Return InisLorvivex.Notarnet.ReadEntry(_Seccion, "Negrita", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry(_Seccion, "Negrita", Value)
        End Set
    End Property
    Public Overridable Property Subrayado() As String
        Get
            Return InisLorvivex.Notarnet.ReadEntry(_Seccion, "Subrayado", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry(_Seccion, "Subrayado", Value)
        End Set
    End Property
    Public Overridable Property Cursiva() As String
        Get
            Return InisLorvivex.Notarnet.ReadEntry(_Seccion, "Cursiva", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry(_Seccion, "Cursiva", Value)
        End Set
    End Property

End Class


''' <summary>
''' Binds the five base keys to section FormatoFecha and adds QuitarAño to the same section.
''' </summary>
Public Class ClsFormatoFecha
    Inherits ClsFormato

    Public Sub New(ByVal parent As ClsEnlaceNotarnet)
        MyBase.New(parent, "FormatoFecha")
    End Sub

    ''' <summary>
    ''' These overrides only forward to ClsFormato. Reads and writes therefore behave exactly as in
    ''' the base class, against the FormatoFecha section given to the base constructor.
    ''' </summary>
    Public Overrides Property Configurado() As String
        Get
            Return MyBase.Configurado
        End Get
        Set(ByVal Value As String)
            MyBase.Configurado = Value
        End Set
    End Property
    Public Overrides Property Cursiva() As String
        Get
            Return MyBase.Cursiva
        End Get
        Set(ByVal Value As String)
            MyBase.Cursiva = Value
        End Set
    End Property
    Public Overrides Property Mayusculas() As String
        Get
            Return MyBase.Mayusculas
        End Get
        Set(ByVal Value As String)
            MyBase.Mayusculas = Value
        End Set
    End Property
    Public Overrides Property Negrita() As String
        Get
            Return MyBase.Negrita
        End Get
        Set(ByVal Value As String)
            MyBase.Negrita = Value
        End Set
    End Property
    Public Overrides Property Subrayado() As String
        Get
            Return MyBase.Subrayado
        End Get
        Set(ByVal Value As String)
            MyBase.Subrayado = Value
        End Set
    End Property

    Public Property QuitarAño() As String
        Get
            ' Uses _Seccion, so this key sits beside the inherited ones in FormatoFecha.
            Return InisLorvivex.Notarnet.ReadEntry(_Seccion, "QuitarAño", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry(_Seccion, "QuitarAño", Value)
        End Set
    End Property
End Class

''' <summary>
''' Binds the five base keys to section Formato and adds NoRepetirEuro.
''' </summary>
Public Class ClsFormatoMoneda
    Inherits ClsFormato

    Public Sub New(ByVal parent As ClsEnlaceNotarnet)
        MyBase.New(parent, "Formato")
    End Sub

    ''' <summary>
    ''' As in ClsFormatoFecha, these overrides only forward to the base, here against section
    ''' Formato.
    ''' </summary>
    Public Overrides Property Configurado() As String
        Get
            Return MyBase.Configurado
        End Get
        Set(ByVal Value As String)
            MyBase.Configurado = Value
        End Set
    End Property
    Public Overrides Property Cursiva() As String
        Get
            Return MyBase.Cursiva
        End Get
        Set(ByVal Value As String)
            MyBase.Cursiva = Value
        End Set
    End Property
    Public Overrides Property Mayusculas() As String
        Get
            Return MyBase.Mayusculas
        End Get
        Set(ByVal Value As String)
            MyBase.Mayusculas = Value
        End Set
    End Property
    Public Overrides Property Negrita() As String
        Get
            Return MyBase.Negrita
        End Get
        Set(ByVal Value As String)
            MyBase.Negrita = Value
        End Set
    End Property
    Public Overrides Property Subrayado() As String
        Get
            Return MyBase.Subrayado
        End Get
        Set(ByVal Value As String)
            MyBase.Subrayado = Value
        End Set
    End Property

    Public Property NoRepetirEuro() As String
        Get
            ' The section name "Formato" is written out here instead of using _Seccion. The
            ' constructor passes that same name, so the key still sits in the same section as the
            ' inherited keys; changing one name without the other would split them.
            Return InisLorvivex.Notarnet.ReadEntry("Formato", "NoRepetirEuro", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("Formato", "NoRepetirEuro", Value)
        End Set
    End Property
End Class

''' <summary>
''' Stores, per CUV, a mapping value for each document type. Each CUV is a section of ConfGeneral,
''' and each document type has its own key inside that section.
''' </summary>
Public Class ClsImpExp
    Private _parent As ClsEnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub

    Friend ReadOnly Property InisLorvivex() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Default property, so callers can write obj(cuv, tipo). The CUV is the section, and the
    ''' document type picks the key: Escritura reads key Escrituras, Expediente reads
    ''' MSysEscrituras, and Poliza reads Polizas.
    ''' </summary>
    Default Public Property CorrespondenciaIdNotario(ByVal strCUV As String, ByVal tipodoc As TipoDocImpExp) As String
        Get
            Dim seccion As String = ""
            ' The document type is validated before ConfGeneral is checked, so an unknown
            ' TipoDocImpExp throws even when the configuration object is missing.
            Select Case tipodoc
                Case TipoDocImpExp.Escritura : seccion = "Escrituras"
                Case TipoDocImpExp.Expediente : seccion = "MSysEscrituras"
                Case TipoDocImpExp.Poliza : seccion = "Polizas"
                Case Else : Throw New Exception("Tipo de documento no válido: " & tipodoc.ToString)
            End Select

            ' A missing ConfGeneral and a CUV with no section both return "". Callers cannot tell
            ' either case apart from a mapping that is stored empty.
            If _parent.InisNotarnet.ConfGeneral Is Nothing Then Return ""
            If Not _parent.InisNotarnet.ConfGeneral.ExisteSeccion(strCUV) Then Return ""

            Return InisLorvivex.ConfGeneral.ReadEntry(strCUV, seccion, "")
        End Get
        Set(ByVal value As String)
            Dim seccion As String = ""
            ' The setter repeats the getter's mapping. Editing one Select Case without the other
            ' would make reads and writes use different keys.
            Select Case tipodoc
                Case TipoDocImpExp.Escritura : seccion = "Escrituras"
                Case TipoDocImpExp.Expediente : seccion = "MSysEscrituras"
                Case TipoDocImpExp.Poliza : seccion = "Polizas"
                Case Else : Throw New Exception("Tipo de documento no válido: " & tipodoc.ToString)
            End Select

            ' Unlike the getter, the setter throws when ConfGeneral is missing. It makes no
            ' ExisteSeccion check before writing.
            If _parent.InisNotarnet.ConfGeneral Is Nothing Then Throw New Exception("El archivo de configuracion 'ConfiguracionGeneral' no ha sido inicializado")
            InisLorvivex.ConfGeneral.WriteEntry(strCUV, seccion, value)
        End Set
    End Property

End Class

''' <summary>
''' Message settings kept in the ConfLocal INI under section Mensajes, not in ConfGeneral or the
''' Notarnet INI.
''' </summary>
Public Class ClsMensajes
    Private _parent As ClsEnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub

    <ComVisible(False)> _
    Friend ReadOnly Property InisLorvivex() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    Public Property AlProtocolo() As String
        Get
            Return InisLorvivex.ConfLocal.ReadEntry("Mensajes", "AlProtocolo", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.ConfLocal.WriteEntry("Mensajes", "AlProtocolo", Value)
        End Set
    End Property

    Public Property AlaCopia() As String
        Get
            Return InisLorvivex.ConfLocal.ReadEntry("Mensajes", "AlaCopia", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.ConfLocal.WriteEntry("Mensajes", "AlaCopia", Value)
        End Set
    End Property
End Class


''' <summary>
''' Miscellaneous settings spread over several INI files: Lorvivex, ConfGeneral, ConfLocal, DocUni,
''' Fax and Serie. Each property reads or writes its file directly on every access, with no caching.
''' </summary>
Public Class ClsOtrosELorvivex
    ''' <summary>
    ''' Factory used by this class for the FTP client in ActualizarUrlCodigosPostales and for path
    ''' joining in NumeroPeticionFax.
    ''' </summary>
    Private _ntnLibFactory As New IVelraNo_3_0_2.ClsFactory()
    Private _parent As ClsEnlaceNotarnet = Nothing
    ''' <summary>
    ''' These helpers are created once in the constructor and are only ever returned by the
    ''' read-only properties below. Every caller therefore receives the same instances for the
    ''' lifetime of this object.
    ''' </summary>
    Private _UltimoValorUsado As ClsUltimoValorUsado = Nothing
    Private _Mensajes As ClsMensajes = Nothing
    Private _FormatoFecha As ClsFormatoFecha = Nothing
    Private _FormatoMoneda As ClsFormatoMoneda = Nothing
    Private _ListaCausasComunicacion As ClsListaStrings = Nothing
    Private _ListaMarcadores As ClsListaStrings = Nothing
    Private _ListaRegistros As ClsListaStrings = Nothing

    ''' <summary>
    ''' parent and parent.InisNotarnet must already be set, since the list objects are built from
    ''' its INI members here.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
        _UltimoValorUsado = New ClsUltimoValorUsado(parent)
        _Mensajes = New ClsMensajes(parent)
        _FormatoFecha = New ClsFormatoFecha(parent)
        _FormatoMoneda = New ClsFormatoMoneda(parent)
        ' Each list is bound to a different INI object of parent.InisNotarnet:
        ' ListaCausasComunicacion, Listamar and Notarnet respectively. They are read here, so
        ' those members must exist before construction.
        _ListaCausasComunicacion = New ClsListaStrings(parent, parent.InisNotarnet.ListaCausasComunicacion, "lista")
        _ListaMarcadores = New ClsListaStrings(parent, parent.InisNotarnet.Listamar, "listademarcadores")
        _ListaRegistros = New ClsListaStrings(parent, parent.InisNotarnet.Notarnet, "Registros")
    End Sub

    Friend ReadOnly Property InisLorvivex() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' This property and the others that use Notarnet.Otros only forward to that object. How those
    ''' values are stored is decided there, not here.
    ''' </summary>
    Public Property Botonesgrandes() As String
        Get
            Return InisLorvivex.Notarnet.Otros.Botonesgrandes
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.Otros.Botonesgrandes = Value
        End Set
    End Property

    Public Property Notarios() As String
        Get
            Return InisLorvivex.Notarnet.Otros.NOTARIOS
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.Otros.NOTARIOS = Value
        End Set
    End Property

    Public Property Etiquetas() As String
        Get
            Return InisLorvivex.Notarnet.Otros.ETIQUETAS
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.Otros.ETIQUETAS = Value
        End Set
    End Property

    Public Property TipoLetra() As String
        Get
            Return InisLorvivex.Notarnet.Otros.TipoLetra
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.Otros.TipoLetra = Value
        End Set
    End Property
    Public Property TamañoLetra() As String
        Get
            Return InisLorvivex.Notarnet.Otros.TamañoLetra
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.Otros.TamañoLetra = Value
        End Set
    End Property
    Public Property Interlineado() As String
        Get
            Return InisLorvivex.Notarnet.Otros.Interlineado
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.Otros.Interlineado = Value
        End Set
    End Property
    Public Property EnPuntos() As String
        Get
            Return InisLorvivex.Notarnet.Otros.EnPuntos
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.Otros.EnPuntos = Value
        End Set
    End Property
    Public Property SelloEncabezado() As String
        Get
            Return InisLorvivex.Notarnet.Otros.SelloEncabezado
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.Otros.SelloEncabezado = Value
        End Set
    End Property
    Public Property SelloEnFirma() As String
        Get
            Return InisLorvivex.Notarnet.Otros.SelloEnFirma
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.Otros.SelloEnFirma = Value
        End Set
    End Property
    Public Property Tabulaciones() As String
        Get
            Return InisLorvivex.Notarnet.Otros.Tabulaciones
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.Otros.Tabulaciones = Value
        End Set
    End Property

    Public ReadOnly Property PA_MarcarEnviadoSiAvisos_Inicializado() As Boolean
        Get
            ' Counts as initialised only if the value has non-whitespace content, so a key holding
            ' only spaces reads as not set. This lets callers tell a stored setting from the
            ' default the next property falls back on.
            Return _parent.InisNotarnet.ConfGeneral.ReadEntry("Partes-Actas", "MarcarComoEnviadoSiAvisos", "").Trim <> ""
        End Get
    End Property

    Public Property PartesActas_MarcarComoEnviadoSiAvisos() As Boolean
        Get
            With _parent.InisNotarnet.ConfGeneral
                If _parent.InisNotarnet.ConfGeneral Is Nothing Then Return False
                ' When the key is absent, the default passed to BoolFromStr is "1". That differs
                ' from the other boolean properties in this class, which default to "".
                Return .BoolFromStr(_parent.InisNotarnet.ConfGeneral.ReadEntry("Partes-Actas", "MarcarComoEnviadoSiAvisos", "1"))
            End With
        End Get
        Set(ByVal Value As Boolean)
            With _parent.InisNotarnet.ConfGeneral
                If _parent.InisNotarnet.ConfGeneral Is Nothing Then Throw New Exception("El archivo de configuración 'ConfiguracionGeneral' no se ha inicializado")
                .WriteEntry("Partes-Actas", "MarcarComoEnviadoSiAvisos", .StrFromBool(Value))
            End With
        End Set
    End Property

    Public Property TipoDireccionCompleto() As Boolean
        Get
            With _parent.InisNotarnet.ConfGeneral
                ' Missing keys reach BoolFromStr as "". The matching _Inicializado property tells
                ' callers whether that result came from a stored value.
                Return .BoolFromStr(.ReadEntry("Configuracion", "TipoDireccionCompleto", ""))
            End With
        End Get
        Set(ByVal Value As Boolean)
            With _parent.InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "TipoDireccionCompleto", .StrFromBool(Value))
            End With
        End Set
    End Property
    Public ReadOnly Property TipoDireccionCompleto_Inicializado() As Boolean
        Get
            ' No Trim here, unlike PA_MarcarEnviadoSiAvisos_Inicializado, so a whitespace-only
            ' value counts as initialised.
            If _parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "TipoDireccionCompleto", "") = "" Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    Public Property TipoDireccionSufijoDe() As Boolean
        Get
            With _parent.InisNotarnet.ConfGeneral
                Return .BoolFromStr(.ReadEntry("Configuracion", "TipoDireccionSufijoDe", ""))
            End With
        End Get
        Set(ByVal Value As Boolean)
            With _parent.InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "TipoDireccionSufijoDe", .StrFromBool(Value))
            End With
        End Set
    End Property
    Public ReadOnly Property TipoDireccionSufijoDe_Inicializado() As Boolean
        Get
            ' Same test as TipoDireccionCompleto_Inicializado: only an exactly empty value counts
            ' as not initialised.
            If _parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "TipoDireccionSufijoDe", "") = "" Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    Public Property ExpedientesFiltroEstadoDefecto() As String
        Get
            ' Stored under the key name Exp_FiltroEstadoDefecto, not the property name.
            Return _
                InisLorvivex.ConfGeneral.ReadEntry("Configuracion", "Exp_FiltroEstadoDefecto", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.ConfGeneral.WriteEntry("Configuracion", _
                "Exp_FiltroEstadoDefecto", Value)
        End Set
    End Property

    Public Property CartaAviso0_OpcTextoRetirada() As Boolean
        Get
            With _parent.InisNotarnet.ConfGeneral
                ' The key uses a hyphen, CartaAviso0-TextoRetirada, where the property name uses
                ' an underscore.
                Return .BoolFromStr(.ReadEntry("Configuracion", _
                        "CartaAviso0-TextoRetirada", ""))
            End With
        End Get
        Set(ByVal Value As Boolean)
            With _parent.InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "CartaAviso0-TextoRetirada", _
                    .StrFromBool(Value))
            End With
        End Set
    End Property


    ''' <summary>
    ''' Refreshes url-codigos-postales in ConfGeneral from a remote version.ini, at most once per
    ''' day after a successful download. Every error is swallowed, so a failure leaves the current
    ''' URL unchanged and the date stamp unwritten, and the next call tries again.
    ''' </summary>
    Public Sub ActualizarUrlCodigosPostales()
        Dim vActual As String = InisLorvivex.ConfGeneral.ReadEntry("Configuracion", "url-codigos-postales", "")
        ' With no valid stored date, this fallback of 100 days ago is before today, so the check
        ' goes ahead.
        Dim Fecha As Date = Today.AddDays(-100)
        Dim FechaStr As String = _parent.Verificaciones.FechaUrlCodigosPostales

        ' IsDate and CDate use the current culture, matching the ToShortDateString used when the
        ' stamp is written. A stamp written under one culture may not parse under another.
        If IsDate(FechaStr) Then Fecha = CDate(FechaStr)
        ' A stamp equal to today, or a later date, ends the method. For example, a stamp of
        ' yesterday is earlier than Today, so the download is tried.
        If Fecha >= Today Then Exit Sub

        Try
            ' These FTP settings are the defaults. The Opciones table in CvMdb replaces them only
            ' when its first row has all four columns filled.
            Dim ntnFtp As IVelraNo_3_0_2.IFtp = _ntnLibFactory.NewClsFtp
            Dim FtpUser As String = "<usuario-ftp>"
            Dim FtpPass As String = "<contraseña-ftp>"
            Dim FtpUri As String = "ftp://ftp.updates.example/version.ini"
            ' GetTempFileName creates an empty file immediately; the Finally block below deletes
            ' it whether or not the download succeeds.
            Dim temp As String = My.Computer.FileSystem.GetTempFileName
            Dim strError As String = ""

            ' This inner Try only changes the FTP settings. Any failure here, or an Exit Try,
            ' falls through to the download with whatever settings are current at that point.
            Try
                Dim m_strCvMdb As String = _parent.Archivos.CvMdb

                If IO.File.Exists(m_strCvMdb) Then
                    'Abrimos la BBDD Access y el recordset de opciones
                    Dim ConexionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_strCvMdb
                    Using Connection As New System.Data.OleDb.OleDbConnection(ConexionString)
                        Connection.Open()
                        Dim Command As New System.Data.OleDb.OleDbCommand("Select Opciones.* from Opciones", Connection)
                        Using DataReader As System.Data.OleDb.OleDbDataReader = Command.ExecuteReader()

                            ' Only the first row of Opciones is used; any further rows are
                            ' ignored.
                            If DataReader.HasRows Then
                                DataReader.Read()
                                Dim strServidorFTP As String = ""
                                ' A null in any of the four columns leaves the Try before FtpUri,
                                ' FtpUser or FtpPass is assigned. A partly filled row therefore
                                ' never mixes database values with the defaults, and the Using
                                ' blocks still dispose the reader and connection.
                                If Not DataReader.IsDBNull(DataReader.GetOrdinal("ServidorFTP")) Then
                                    strServidorFTP = DataReader.GetString(DataReader.GetOrdinal("ServidorFTP"))
                                Else
                                    Exit Try
                                End If
                                Dim strCarpetaActualizacionesFtp As String = ""
                                If Not DataReader.IsDBNull(DataReader.GetOrdinal("CarpetaActualizacionesFtp")) Then
                                    strCarpetaActualizacionesFtp = DataReader.GetString(DataReader.GetOrdinal("CarpetaActualizacionesFtp"))
                                Else
                                    Exit Try
                                End If
                                Dim strUsuarioFTP As String = ""
                                If Not DataReader.IsDBNull(DataReader.GetOrdinal("UsuarioFTP")) Then
                                    strUsuarioFTP = DataReader.GetString(DataReader.GetOrdinal("UsuarioFTP"))
                                Else
                                    Exit Try
                                End If
                                Dim strContraseñaFTP As String = ""
                                If Not DataReader.IsDBNull(DataReader.GetOrdinal("ContraseñaFTP")) Then
                                    strContraseñaFTP = DataReader.GetString(DataReader.GetOrdinal("ContraseñaFTP"))
                                Else
                                    Exit Try
                                End If

                                If Not strServidorFTP.ToLower.StartsWith("ftp://") Then strServidorFTP = "ftp://" & strServidorFTP
                                FtpUri = strServidorFTP & strCarpetaActualizacionesFtp
                                If Not FtpUri.EndsWith("/") Then FtpUri &= "/"
                                FtpUri &= "version.ini"
                                FtpUser = strUsuarioFTP
                                FtpPass = strContraseñaFTP
                            End If
                            DataReader.Close()
                        End Using
                    End Using
                End If
            Catch ex As Exception
            End Try

            Try
                ' When the download fails, DownloadFromFtp returns False. The date stamp stays
                ' unwritten, and the temporary file is still deleted.
                If ntnFtp.DownloadFromFtp(FtpUri, temp, strError, FtpUser, FtpPass) Then
                    Dim ConfFtp As New ClsIni(temp)
                    Dim nuevo As String = ConfFtp.ReadEntry("Opciones", "url-codigos-postales", "")
                    ' An empty or missing remote value never overwrites the stored URL.
                    If nuevo <> "" Then
                        ' Under Option Compare Text this comparison ignores case, so a remote
                        ' value that differs only in letter case is not written.
                        If vActual <> nuevo Then
                            InisLorvivex.ConfGeneral.WriteEntry("Configuracion", "url-codigos-postales", nuevo)
                        End If
                    End If
                    ' The stamp is written after any successful download, even when the URL was
                    ' unchanged or empty. This stops further checks for the rest of the day.
                    _parent.Verificaciones.FechaUrlCodigosPostales = Today.ToShortDateString()
                End If
            Finally
                ' Runs after a successful, failed or throwing download. Any error from the delete
                ' itself is caught by the outer Catch.
                IO.File.Delete(temp)
            End Try
        Catch ex As Exception

        End Try
    End Sub
    Public Property urlCodigosPostales() As String
        Get
            ' Same key that ActualizarUrlCodigosPostales updates, so this returns the refreshed
            ' value after a successful run.
            Return InisLorvivex.ConfGeneral.ReadEntry("Configuracion", "url-codigos-postales", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.ConfGeneral.WriteEntry("Configuracion", "url-codigos-postales", Value)
        End Set
    End Property

    Public Property LetraIqzdaCIF_CaracterComprobacionDual() As String
        Get
            Return _
                InisLorvivex.ConfGeneral.ReadEntry("Configuracion", _
                    "LetraIqzdaCIF-CaracterComprobacionDual", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.ConfGeneral.WriteEntry("Configuracion", _
                "LetraIqzdaCIF-CaracterComprobacionDual", Value)
        End Set
    End Property

    Public ReadOnly Property MostrarCasillaParticipesObligadosAlPago_Inicializado() As Boolean
        Get
            ' Whitespace-only values count as not initialised, as in
            ' PA_MarcarEnviadoSiAvisos_Inicializado.
            Return _parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", "MostrarCasillaParticipesObligadosAlPago", "").Trim <> ""
        End Get
    End Property
    Public Property MostrarCasillaParticipesObligadosAlPago() As Boolean
        Get
            With _parent.InisNotarnet.ConfGeneral
                Return .BoolFromStr(.ReadEntry("Configuracion", "MostrarCasillaParticipesObligadosAlPago", ""))
            End With
        End Get
        Set(ByVal Value As Boolean)
            With _parent.InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "MostrarCasillaParticipesObligadosAlPago", .StrFromBool(Value))
            End With
        End Set
    End Property

    Public Property TransmitenteyRegimen() As String
        Get
            ' This reads through _parent.InisNotarnet while the setter goes through InisLorvivex;
            ' both resolve to the same object.
            Return _
                _parent.InisNotarnet.ConfGeneral.ReadEntry("Configuracion", _
                    "TransmitenteyRegimen", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.ConfGeneral.WriteEntry("Configuracion", _
                "TransmitenteyRegimen", Value)
        End Set
    End Property

    Public Property QuitarDomcilioConyugal() As Boolean
        Get
            With _parent.InisNotarnet.ConfGeneral
                ' The key is spelled QuitarDomcilioConyugal, as in the property name. Changing the
                ' spelling here would make existing stored values unreachable.
                Return .BoolFromStr(.ReadEntry("Configuracion", "QuitarDomcilioConyugal", ""))
            End With
        End Get
        Set(ByVal Value As Boolean)
            With _parent.InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "QuitarDomcilioConyugal", _
                    .StrFromBool(Value))
            End With
        End Set
    End Property

    Public Property QuitarRegimenLegal() As Boolean
        Get
            With _parent.InisNotarnet.ConfGeneral
                Return .BoolFromStr(.ReadEntry("Configuracion", _
                        "QuitarRegimenLegal", ""))
            End With
        End Get
        Set(ByVal Value As Boolean)
            With _parent.InisNotarnet.ConfGeneral
                .WriteEntry("Configuracion", "QuitarRegimenLegal", .StrFromBool(Value))
            End With
        End Set
    End Property

    ''' <summary>
    ''' Stored in the Lorvivex INI, section DefectoGestion, key IdOficial.
    ''' </summary>
    Public Property OficialPorDefecto() As String
        Get
            Return InisLorvivex.Notarnet.ReadEntry("DefectoGestion", "IdOficial", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("DefectoGestion", "IdOficial", Value)
        End Set
    End Property

    ''' <summary>
    ''' Section and key are both lower-case "fax" in the InisLorvivex.Fax file.
    ''' </summary>
    Public Property NumPeticionFax() As String
        Get
            Return InisLorvivex.Fax.ReadEntry("fax", "fax", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Fax.WriteEntry("fax", "fax", Value)
        End Set
    End Property

    Public Property AbrirExpedientesAlIniciar() As Boolean
        Get
            ' The first read that finds the key empty writes True to ConfLocal and returns True.
            ' Reading therefore has a side effect, and later reads see the stored value.
            With InisLorvivex.ConfLocal
                Dim val As String = .ReadEntry("opciones-inicio", "AbrirExpedientes", "")
                If val = "" Then
                    InisLorvivex.ConfLocal.WriteEntry("opciones-inicio", "AbrirExpedientes", .StrFromBool(True))
                    Return True
                End If
                Return .BoolFromStr(val)
            End With
        End Get
        Set(ByVal Value As Boolean)
            With InisLorvivex.ConfLocal
                .WriteEntry("opciones-inicio", "AbrirExpedientes", .StrFromBool(Value))
            End With
        End Set
    End Property

    Public ReadOnly Property UltimoValorUsado() As ClsUltimoValorUsado
        Get
            ' The accessors below return the helpers built in the constructor and never create new
            ' ones.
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

    Public Property PrimeraLinea() As String
        Get
            Return InisLorvivex.Notarnet.Otros.PrimeraLinea
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.Otros.PrimeraLinea = Value
        End Set
    End Property

    Public Property BorrarDocPrepProtocolizar() As String
        Get
            ' The PorDefecto keys below live in the Notarnet INI, while
            ' PonerEnNombreYRepresentacion lives in ConfGeneral.
            Return _
                InisLorvivex.Notarnet.ReadEntry("PorDefecto", _
                    "BorrarDocPrepProtocolizar", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("PorDefecto", _
                "BorrarDocPrepProtocolizar", Value)
        End Set
    End Property

    Public Property PonerEnNombreYRepresentacion() As String
        Get
            Return _
                InisLorvivex.ConfGeneral.ReadEntry("Configuracion", _
                    "PonerEnNombreYRepresentacion", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.ConfGeneral.WriteEntry("Configuracion", _
                "PonerEnNombreYRepresentacion", Value)
        End Set
    End Property

    Public Property LimpiarParrafosYEspaciosAutomatico() As String
        Get
            Return _
                InisLorvivex.Notarnet.ReadEntry("PorDefecto", _
                    "LimpiarParrafosYEspaciosAutomatico", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("PorDefecto", _
                "LimpiarParrafosYEspaciosAutomatico", Value)
        End Set
    End Property
    Public Property GuardarAutoPoder() As String
        Get
            Return InisLorvivex.Notarnet.ReadEntry("PorDefecto", "GuardarAutoPoder", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("PorDefecto", "GuardarAutoPoder", Value)
        End Set
    End Property
    Public Property SelloGrande() As String
        Get
            Return InisLorvivex.Notarnet.ReadEntry("PorDefecto", "SelloGrande", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("PorDefecto", "SelloGrande", Value)
        End Set
    End Property
    ''' <summary>
    ''' Stored in the DocUni INI, section Programas, not in Lorvivex.
    ''' </summary>
    Public Property SeccionesDiscontinuas() As String
        Get
            Return _
                InisLorvivex.DocUni.ReadEntry("Programas", _
                    "SeccionesDiscontinuas", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.DocUni.WriteEntry("Programas", _
                "SeccionesDiscontinuas", Value)
        End Set
    End Property

    Public Property TipoEuro() As String
        Get
            ' Section and key share the name TipoEuro.
            Return InisLorvivex.Notarnet.ReadEntry("TipoEuro", "TipoEuro", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("TipoEuro", "TipoEuro", Value)
        End Set
    End Property
    Public ReadOnly Property ListaCausasComunicacion() As ClsListaStrings
        Get
            ' Lists bound in the constructor; see there for which INI object each one uses.
            Return _ListaCausasComunicacion
        End Get
    End Property
    Public ReadOnly Property ListaMarcadores() As ClsListaStrings
        Get
            Return _ListaMarcadores
        End Get
    End Property
    Public ReadOnly Property ListaRegistros() As ClsListaStrings
        Get
            Return _ListaRegistros
        End Get
    End Property

    ''' <summary>
    ''' Reads Fax.ini in the Carpetas.Fax folder directly, section "Fax", key "Fax". NumPeticionFax
    ''' reads the InisLorvivex.Fax object instead, and the two are separate properties.
    ''' </summary>
    Public Property NumeroPeticionFax() As String
        Get
            ' A new ClsIni is built for each access, and none is held. A missing Fax.ini reads as
            ' "" rather than throwing.
            Dim pathIniFax As String = _ntnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.Fax, "Fax.ini")
            If Not IO.File.Exists(pathIniFax) Then Return ""
            Return New ClsIni(pathIniFax).ReadEntry("Fax", "Fax", "")
        End Get
        Set(ByVal Value As String)
            Dim pathIniFax As String = _ntnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.Fax, "Fax.ini")
            ' The setter does not create Fax.ini: if the file is absent it throws IOException, and
            ' the message names the folder.
            If Not IO.File.Exists(pathIniFax) Then
                Throw New IO.IOException("La carpeta " & _parent.Carpetas.Fax & " no existe o no es accesible")
            End If
            Call New ClsIni(pathIniFax).WriteEntry("Fax", "Fax", Value)
        End Set
    End Property

    Public Property Serie_Serie() As String
        Get
            ' All three Serie keys are in section serie of the Serie INI.
            Return InisLorvivex.Serie.ReadEntry("serie", "serie", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Serie.WriteEntry("serie", "serie", Value)
        End Set
    End Property
    Public Property Serie_PrimeroSerie() As String
        Get
            ' The key name includes the trailing "$"; reads and writes must use it exactly.
            Return InisLorvivex.Serie.ReadEntry("serie", "primeroserie$", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Serie.WriteEntry("serie", "primeroserie$", Value)
        End Set
    End Property
    Public Property Serie_UltimoNumero() As String
        Get
            Return InisLorvivex.Serie.ReadEntry("serie", "UltimoNumero", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Serie.WriteEntry("serie", "UltimoNumero", Value)
        End Set
    End Property
    Public Property Tabulaciones_Formato() As String
        Get
            ' Section Tabulaciones of the Notarnet INI. This is separate from the Tabulaciones
            ' property, which forwards to Notarnet.Otros.
            Return InisLorvivex.Notarnet.ReadEntry("Tabulaciones", "Formato", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("Tabulaciones", "Formato", Value)
        End Set
    End Property

    Public Property ActLey10_2010() As EnumActLey10_2010
        Get
            ' An empty value on first read writes Si back to ConfGeneral and returns Si, so
            ' reading has a side effect the first time.
            Dim strValue As String = InisLorvivex.ConfGeneral.ReadEntry("Sociedades", "ActLey10_2010", "")
            If strValue = "" Then
                InisLorvivex.ConfGeneral.WriteEntry("Sociedades", "ActLey10_2010", CStr(EnumActLey10_2010.Si))
                Return EnumActLey10_2010.Si
            Else
                ' Stored values are compared with the numeric text of each enum member,
                ' case-insensitively. Any other non-empty text, numeric or not, maps to
                ' Personalizado.
                Select Case strValue
                    Case CStr(EnumActLey10_2010.No) : Return EnumActLey10_2010.No
                    Case CStr(EnumActLey10_2010.Si) : Return EnumActLey10_2010.Si
                    Case Else : Return EnumActLey10_2010.Personalizado
                End Select
            End If
        End Get
        Set(ByVal value As EnumActLey10_2010)
            ' Writes the member's number. A stored Personalizado reads back as Personalizado as
            ' long as its number differs from those of No and Si.
            InisLorvivex.ConfGeneral.WriteEntry("Sociedades", "ActLey10_2010", CInt(value))
        End Set
    End Property
End Class
