' Gives COM clients a single object for locating the program's folders by forwarding every
' property and method to a wrapped PelleVan.ClsCarpetasENotarnet kept in _obj. Plain folders come
' back as strings, some writable and some read-only. Grouped folders (AdministradorDirectorios,
' DocUni, Instalar, Modelos, Parrafos) come back as further COM wrappers produced through
' CastCacheHelper.CastCache. Nothing is cached here, so each read calls the wrapped object again
' and reflects its current state. Folder checking is offered both as VerificarCarpetas and as
' VerificarCarpetasNoIU, which hands its findings back in three arrays.
Option Strict On
Option Explicit On

''' <summary>
''' ComClass publishes the class, its interface and its event interface under the three GUID
''' constants below, so changing any of them changes the identity COM clients bind to.
''' </summary>
<ComClass(CarpetasENotarnet.ClassId, CarpetasENotarnet.InterfaceId, CarpetasENotarnet.EventsId)> _
Public Class CarpetasENotarnet
    Public Const ClassId As String = "1c0e4bc8-df34-4994-8c8b-4e7e6231cb6a"
    Public Const InterfaceId As String = "c60f049d-7a0a-42c8-893a-170360c138f9"
    Public Const EventsId As String = "8bf151b8-8912-48fd-957c-c7c79829ccf0"
    ''' <summary>
    ''' Sole source of every value this class returns, assigned only in the constructor.
    ''' </summary>
    Private _obj As PelleVan.ClsCarpetasENotarnet
    ''' <summary>
    ''' A Nothing argument is not rejected, and the first member used then throws
    ''' NullReferenceException.
    ''' </summary>
    Public Sub New(ByVal obj As PelleVan.ClsCarpetasENotarnet)
        _obj = obj
    End Sub
    Public ReadOnly Property AdministradorDirectorios As AdministradorDirectorios
        Get
            ' Each read makes a fresh call to CastCacheHelper.CastCache, which turns the inner
            ' administrator into the AdministradorDirectorios wrapper; Option Strict requires this
            ' explicit step because the two types differ.
            AdministradorDirectorios = CastCacheHelper.CastCache(_obj.AdministradorDirectorios)
        End Get
    End Property
    ''' <summary>
    ''' Assigning to the property name inside Get sets the return value, the older VB form used
    ''' throughout this class alongside Return.
    ''' </summary>
    Public Property Apoderados As String
        Get
            Apoderados = _obj.Apoderados
        End Get
        Set(ByVal value As String)
            _obj.Apoderados = value
        End Set
    End Property
    Public ReadOnly Property ArchivosAdicionales As String
        Get
            ArchivosAdicionales = _obj.ArchivosAdicionales
        End Get
    End Property
    ''' <summary>
    ''' Hands the station root path to the wrapped object and returns its Boolean outcome unchanged;
    ''' RaizPuesto has no setter, so this is the only member here that accepts that path.
    ''' </summary>
    Public Function AsignarRutaRaizPuesto(ByVal strPathRaizPuesto As String) As Boolean
        AsignarRutaRaizPuesto = _obj.AsignarRutaRaizPuesto(strPathRaizPuesto)
    End Function
    ''' <summary>
    ''' Same pattern for the server root, which is read back through RaizServidor.
    ''' </summary>
    Public Function AsignarRutaRaizServidor(ByVal strPathRaizServidor As String) As Boolean
        AsignarRutaRaizServidor = _obj.AsignarRutaRaizServidor(strPathRaizServidor)
    End Function
    Public Property Ayuda As String
        Get
            Ayuda = _obj.Ayuda
        End Get
        Set(ByVal value As String)
            _obj.Ayuda = value
        End Set
    End Property
    Public Property Bancos As String
        Get
            Bancos = _obj.Bancos
        End Get
        Set(ByVal value As String)
            _obj.Bancos = value
        End Set
    End Property
    ''' <summary>
    ''' Indexed by folder name, with both reading and writing passing strNombre unchanged to the
    ''' wrapped object's Carpeta indexer.
    ''' </summary>
    Public Property Carpeta(ByVal strNombre As String) As String
        Get
            Carpeta = _obj.Carpeta(strNombre)
        End Get
        Set(ByVal value As String)
            _obj.Carpeta(strNombre) = value
        End Set
    End Property
    Public ReadOnly Property Carpetas_ComoArray() As String()
        Get
            Carpetas_ComoArray = _obj.Carpetas_ComoArray
        End Get
    End Property
    ''' <summary>
    ''' The separator defaults to a semicolon, so a COM client that omits it triggers
    ''' Carpetas_ComoLista(";") on the wrapped object, while passing "," forwards "," instead.
    ''' </summary>
    Public ReadOnly Property Carpetas_ComoLista(Optional ByVal strSeparador As String = ";") As String
        Get
            Return _obj.Carpetas_ComoLista(strSeparador)
        End Get
    End Property
    Public ReadOnly Property ComunicacionesBlanqueo() As String
        Get
            ComunicacionesBlanqueo = _obj.ComunicacionesBlanqueo
        End Get
    End Property
    Public Property CopiasAutorizadas() As String
        Get
            CopiasAutorizadas = _obj.CopiasAutorizadas
        End Get
        Set(value As String)
            _obj.CopiasAutorizadas = value
        End Set
    End Property
    Public ReadOnly Property CopiaSeguridad() As String
        Get
            CopiaSeguridad = _obj.CopiaSeguridad
        End Get
    End Property
    Public Property Datos() As String
        Get
            Datos = _obj.Datos
        End Get
        Set(ByVal value As String)
            _obj.Datos = value
        End Set
    End Property
    Public Property DocumentosComun As String
        Get
            DocumentosComun = _obj.DocumentosComun
        End Get
        Set(ByVal value As String)
            _obj.DocumentosComun = value
        End Set
    End Property
    Public Property DocumentosPreparacion As String
        Get
            DocumentosPreparacion = _obj.DocumentosPreparacion
        End Get
        Set(ByVal value As String)
            _obj.DocumentosPreparacion = value
        End Set
    End Property
    ''' <summary>
    ''' DocUni, Instalar, Modelos and Parrafos follow the same route as AdministradorDirectorios:
    ''' the inner group object goes through CastCacheHelper.CastCache and comes back as the matching
    ''' wrapper class.
    ''' </summary>
    Public ReadOnly Property DocUni As CarpetasDocUni
        Get
            Return CastCacheHelper.CastCache(_obj.DocUni)
        End Get
    End Property
    Public Property Estatutos As String
        Get
            Estatutos = _obj.Estatutos
        End Get
        Set(ByVal value As String)
            _obj.Estatutos = value
        End Set
    End Property
    Public Property Fax As String
        Get
            Fax = _obj.Fax
        End Get
        Set(ByVal value As String)
            _obj.Fax = value
        End Set
    End Property
    Public Property Gestion() As String
        Get
            Gestion = _obj.Gestion
        End Get
        Set(ByVal value As String)
            _obj.Gestion = value
        End Set
    End Property
    Public Property InisWeb() As String
        Get
            InisWeb = _obj.InisWeb
        End Get
        Set(ByVal value As String)
            _obj.InisWeb = value
        End Set
    End Property
    Public ReadOnly Property Instalar As CarpetasInstalar
        Get
            Return CastCacheHelper.CastCache(_obj.Instalar)
        End Get
    End Property
    Public ReadOnly Property Log As String
        Get
            Log = _obj.Log
        End Get
    End Property
    Public ReadOnly Property M600 As String
        Get
            M600 = _obj.M600
        End Get
    End Property
    Public ReadOnly Property Modelos() As CarpetasModelos
        Get
            Modelos = CastCacheHelper.CastCache(_obj.Modelos)
        End Get
    End Property
    Public ReadOnly Property OVC As String
        Get
            OVC = _obj.OVC
        End Get
    End Property
    Public ReadOnly Property Parrafos As CarpetasParrafos
        Get
            Return CastCacheHelper.CastCache(_obj.Parrafos)
        End Get
    End Property
    Public ReadOnly Property Peticiones As String
        Get
            Peticiones = _obj.Peticiones
        End Get
    End Property
    Public Property Procuradores As String
        Get
            Procuradores = _obj.Procuradores
        End Get
        Set(ByVal value As String)
            _obj.Procuradores = value
        End Set
    End Property
    Public Property Protocolos As String
        Get
            Protocolos = _obj.Protocolos
        End Get
        Set(ByVal value As String)
            _obj.Protocolos = value
        End Set
    End Property
    ''' <summary>
    ''' The Raiz properties are read-only here; only the station and server roots can be supplied,
    ''' through the two Asignar methods.
    ''' </summary>
    Public ReadOnly Property RaizCopiaSeguridad() As String
        Get
            RaizCopiaSeguridad = _obj.RaizCopiaSeguridad
        End Get
    End Property
    Public ReadOnly Property RaizPuesto() As String
        Get
            RaizPuesto = _obj.RaizPuesto
        End Get
    End Property
    Public ReadOnly Property RaizServidor() As String
        Get
            RaizServidor = _obj.RaizServidor
        End Get
    End Property
    Public ReadOnly Property Remisiones() As String
        Get
            Remisiones = _obj.Remisiones
        End Get
    End Property
    Public ReadOnly Property Seguridad() As String
        Get
            Seguridad = _obj.Seguridad
        End Get
    End Property
    Public Property Sociedades As String
        Get
            Sociedades = _obj.Sociedades
        End Get
        Set(ByVal value As String)
            _obj.Sociedades = value
        End Set
    End Property
    Public Property Textos As String
        Get
            Textos = _obj.Textos
        End Get
        Set(ByVal value As String)
            _obj.Textos = value
        End Set
    End Property
    Public Property TextosInicioWord As String
        Get
            TextosInicioWord = _obj.TextosInicioWord
        End Get
        Set(ByVal value As String)
            _obj.TextosInicioWord = value
        End Set
    End Property
    Public Property Trabajo As String
        Get
            Trabajo = _obj.Trabajo
        End Get
        Set(ByVal value As String)
            _obj.Trabajo = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the wrapped object's verdict directly; unlike VerificarCarpetasNoIU, this signature
    ''' passes no detail back to the caller.
    ''' </summary>
    Public Function VerificarCarpetas() As Boolean
        VerificarCarpetas = _obj.VerificarCarpetas()
    End Function
    ''' <summary>
    ''' The three arrays are ByRef so the wrapped call can replace them and the caller's variables
    ''' receive the new arrays; the Boolean result is forwarded unchanged.
    ''' </summary>
    Public Function VerificarCarpetasNoIU(ByRef resultError() As String, ByRef resultAviso() As String, ByRef resultIgnorar() As String) As Boolean
        VerificarCarpetasNoIU = _obj.VerificarCarpetasNoIU(resultError, resultAviso, resultIgnorar)
    End Function
    Public ReadOnly Property Windows As String
        Get
            Windows = _obj.Windows
        End Get
    End Property
End Class
