' Exposes several PelleVan objects to COM clients through thin wrapper classes, each registered
' with ComClass under its own fixed class, interface and event identifiers. Every wrapper holds
' one inner object received in its constructor and forwards each property get and set to the
' same-named member of that object, so the wrappers keep no state of their own.
' IndiceUnico.Carpetas is the only property that returns another wrapper, obtained by passing the
' inner folder object through CastCacheHelper.CastCache. Nothing here validates or converts
' values: strings, flags and indexes reach the inner objects exactly as the caller supplied them.
Imports System.Runtime.InteropServices


'**************************************************************************************************************
<ComClass("1596b3f8-4cc8-4c1d-b9be-08c8202c3124", "69646d9c-986e-4a9d-8f53-27eec8637d66", "f273fb84-c66e-4872-9a27-a7ecd6ef7b2d")> _
Public Class CarpetasIndiceUnico

    ''' <summary>
    ''' These three constants must stay identical to the GUIDs in the ComClass attribute above. COM
    ''' clients bind to the class, its default interface and its event interface by these values, so
    ''' editing them breaks clients already built against the registered ones.
    ''' </summary>
    Public Const ClassId As String = "1596b3f8-4cc8-4c1d-b9be-08c8202c3124"
    Public Const InterfaceId As String = "69646d9c-986e-4a9d-8f53-27eec8637d66"
    Public Const EventsId As String = "f273fb84-c66e-4872-9a27-a7ecd6ef7b2d"

    ''' <summary>
    ''' This field is the wrapper's only state and is assigned once, by the constructor. If Nothing
    ''' is passed in, every property below throws NullReferenceException on first use.
    ''' </summary>
    Private _obj As PelleVan.ClsCarpetasIndiceUnico

    ''' <summary>
    ''' The only constructor takes the inner object and has no parameterless form, so COM activation
    ''' by ClassId has no constructor to call. Instances therefore have to be built by .NET code
    ''' that already holds the inner object.
    ''' </summary>
    Sub New(ByVal obj As PelleVan.ClsCarpetasIndiceUnico)
        _obj = obj
    End Sub

    Public ReadOnly Property Esquema2007Envio() As String
        Get
            Return _obj.Esquema2007Envio
        End Get
    End Property

    Public ReadOnly Property Esquema2007Recepcion() As String
        Get
            Return _obj.Esquema2007Recepcion
        End Get
    End Property

    Public ReadOnly Property Individualizado2006() As String
        Get
            Return _obj.Individualizado2006
        End Get
    End Property

    Public ReadOnly Property Instalacion() As String
        Get
            Return _obj.Instalacion
        End Get

    End Property

    Public ReadOnly Property NIU() As String
        Get
            Return _obj.NIU
        End Get

    End Property

    Public ReadOnly Property NiuEsquema() As String
        Get
            Return _obj.NiuEsquema
        End Get
    End Property

    Public ReadOnly Property NiuOutPut() As String
        Get
            Return _obj.NiuOutPut
        End Get
    End Property

    Public ReadOnly Property PlantillasPDFSigno() As String
        Get
            Return _obj.PlantillasPDFSigno
        End Get
    End Property

    ''' <summary>
    ''' Puesto is the only writable member of this class. An assignment goes straight to the inner
    ''' object, so any other wrapper around that same inner object sees the new value at once.
    ''' </summary>
    Public Property Puesto() As String
        Get
            Return _obj.Puesto
        End Get
        Set(value As String)
            _obj.Puesto = value
        End Set
    End Property

    Public ReadOnly Property Raiz() As String
        Get
            Return _obj.Raiz
        End Get
    End Property

End Class
'**************************************************************************************************************
<ComClass("dd7177ce-3b2a-4d17-bb8f-687ce86d97eb", "583afb54-4d8f-4117-bb7c-29d8651f4cac", "d37fa465-4093-4930-ab36-4ede927232d8")> _
Public Class IndiceUnico

    ''' <summary>
    ''' The same pairing rule applies here: these constants must equal the GUIDs in this class's own
    ''' ComClass attribute, which differ from those of every other class in the file.
    ''' </summary>
    Public Const ClassId As String = "dd7177ce-3b2a-4d17-bb8f-687ce86d97eb"
    Public Const InterfaceId As String = "583afb54-4d8f-4117-bb7c-29d8651f4cac"
    Public Const EventsId As String = "d37fa465-4093-4930-ab36-4ede927232d8"

    Private _obj As PelleVan.ClsIndiceUnico

    Sub New(ByVal obj As PelleVan.ClsIndiceUnico)
        _obj = obj
    End Sub

    ''' <summary>
    ''' Each read fetches the inner Carpetas member anew and hands it to CastCacheHelper.CastCache.
    ''' Whatever that call returns is given to the caller typed as CarpetasIndiceUnico.
    ''' </summary>
    Public ReadOnly Property Carpetas() As CarpetasIndiceUnico
        Get
            Return CastCacheHelper.CastCache(_obj.Carpetas)
        End Get
    End Property

    ''' <summary>
    ''' Dates and times travel as plain strings here and in the two IntentoActualizar properties.
    ''' The wrapper does no parsing or format check, so the inner object receives exactly the text
    ''' the client wrote, an empty string included.
    ''' </summary>
    Public Property FechaActualizarNIU() As String
        Get
            Return _obj.FechaActualizarNIU
        End Get
        Set(value As String)
            _obj.FechaActualizarNIU = value
        End Set
    End Property

    ''' <summary>
    ''' Across the COM boundary this Boolean is marshaled as a VARIANT_BOOL and converted to a .NET
    ''' Boolean before it is stored on the inner object.
    ''' </summary>
    Public Property IgnorarActualizacionServidor() As Boolean
        Get
            Return _obj.IgnorarActualizacionServidor
        End Get
        Set(value As Boolean)
            _obj.IgnorarActualizacionServidor = value
        End Set
    End Property

    Public Property IntentoActualizar_FechaHora() As String
        Get
            Return _obj.IntentoActualizar_FechaHora
        End Get
        Set(value As String)
            _obj.IntentoActualizar_FechaHora = value
        End Set
    End Property

    Public Property IntentoActualizar_Version() As String
        Get
            Return _obj.IntentoActualizar_Version
        End Get
        Set(value As String)
            _obj.IntentoActualizar_Version = value
        End Set
    End Property

    ''' <summary>
    ''' The property is read-only, so clients can see this path but only the inner object can change
    ''' it.
    ''' </summary>
    Public ReadOnly Property PathUtlRegistroNIU() As String
        Get
            Return _obj.PathUtlRegistroNIU
        End Get
    End Property

    '**************************************************************************************************************
End Class
'**************************************************************************************************************
<ComClass("5dd220c8-e072-443b-ac78-e145174a85dd", "b296f2d7-945a-4786-b7ee-21099a477b56", "ba7c2ac4-3030-4be0-a595-16bf55410a8d")> _
Public Class FormatoFecha

    ''' <summary>
    ''' Every member of this class is a String get/set pair forwarded to the inner object. Any text
    ''' a client stores, including an empty string, is kept as it is, and this class adds no
    ''' defaults or checks.
    ''' </summary>
    Public Const ClassId As String = "5dd220c8-e072-443b-ac78-e145174a85dd"
    Public Const InterfaceId As String = "b296f2d7-945a-4786-b7ee-21099a477b56"
    Public Const EventsId As String = "ba7c2ac4-3030-4be0-a595-16bf55410a8d"

    Private _obj As PelleVan.ClsFormatoFecha

    Sub New(ByVal obj As PelleVan.ClsFormatoFecha)
        _obj = obj
    End Sub

    Public Property Configurado() As String
        Get
            Return _obj.Configurado
        End Get
        Set(value As String)
            _obj.Configurado = value
        End Set
    End Property

    Public Property Cursiva() As String
        Get
            Return _obj.Cursiva
        End Get
        Set(value As String)
            _obj.Cursiva = value
        End Set
    End Property

    Public Property Mayusculas() As String
        Get
            Return _obj.Mayusculas
        End Get
        Set(value As String)
            _obj.Mayusculas = value
        End Set
    End Property

    Public Property Negrita() As String
        Get
            Return _obj.Negrita
        End Get
        Set(value As String)
            _obj.Negrita = value
        End Set
    End Property

    Public Property QuitarAño() As String
        Get
            Return _obj.QuitarAño
        End Get
        Set(value As String)
            _obj.QuitarAño = value
        End Set
    End Property

    Public Property Subrayado() As String
        Get
            Return _obj.Subrayado
        End Get
        Set(value As String)
            _obj.Subrayado = value
        End Set
    End Property


End Class
'**************************************************************************************************************
<ComClass("fe34afa4-b306-4e8c-8bab-eb4aac08e32d", "fa72fafb-0f0a-4169-8ba2-b83f74cd2e53", "5da22a8b-2de9-41d0-ae7f-a017d6ab9dd7")> _
Public Class FormatoMoneda
    ''' <summary>
    ''' FormatoMoneda repeats the FormatoFecha members, except that NoRepetirEuro takes the place of
    ''' QuitarAño. The two classes share no base type, so a change to a member they have in common
    ''' has to be made in both.
    ''' </summary>
    Public Const ClassId As String = "fe34afa4-b306-4e8c-8bab-eb4aac08e32d"
    Public Const InterfaceId As String = "fa72fafb-0f0a-4169-8ba2-b83f74cd2e53"
    Public Const EventsId As String = "5da22a8b-2de9-41d0-ae7f-a017d6ab9dd7"

    Private _obj As PelleVan.ClsFormatoMoneda

    Sub New(ByVal obj As PelleVan.ClsFormatoMoneda)
        _obj = obj
    End Sub

    Public Property Configurado() As String
        Get
            Return _obj.Configurado
        End Get
        Set(value As String)
            _obj.Configurado = value
        End Set
    End Property

    Public Property Cursiva() As String
        Get
            Return _obj.Cursiva
        End Get
        Set(value As String)
            _obj.Cursiva = value
        End Set
    End Property

    Public Property Mayusculas() As String
        Get
            Return _obj.Mayusculas
        End Get
        Set(value As String)
            _obj.Mayusculas = value
        End Set
    End Property

    Public Property Negrita() As String
        Get
            Return _obj.Negrita
        End Get
        Set(value As String)
            _obj.Negrita = value
        End Set
    End Property

    Public Property NoRepetirEuro() As String
        Get
            Return _obj.NoRepetirEuro
        End Get
        Set(value As String)
            _obj.NoRepetirEuro = value
        End Set
    End Property

    Public Property Subrayado() As String
        Get
            Return _obj.Subrayado
        End Get
        Set(value As String)
            _obj.Subrayado = value
        End Set
    End Property


End Class
'**************************************************************************************************************
<ComClass("8aa054a6-0ce9-4d49-92dc-6eb1cfa10832", "379d8b8e-5d6b-44b8-b44a-2644d8fb084b", "5cde8200-324d-4104-a95b-389b173a9854")> _
Public Class ImpExp
    Public Const ClassId As String = "8aa054a6-0ce9-4d49-92dc-6eb1cfa10832"
    Public Const InterfaceId As String = "379d8b8e-5d6b-44b8-b44a-2644d8fb084b"
    Public Const EventsId As String = "5cde8200-324d-4104-a95b-389b173a9854"

    Private _obj As PelleVan.ClsImpExp

    Sub New(ByVal obj As PelleVan.ClsImpExp)
        _obj = obj
    End Sub

    ''' <summary>
    ''' In this parameterized property, the pair strCUV and tipodoc selects the entry on both get
    ''' and set. Both arguments are forwarded unchanged, so what happens for a key that is not found
    ''' is decided by the inner CorrespondenciaIdNotario. For example, a set with ("A", t) followed
    ''' by a get with ("A", t) reaches the same inner entry.
    ''' </summary>
    Public Property CorrespondenciaIdNotario(ByVal strCUV As String, ByVal tipodoc As TipoDocImpExp) As String
        Get
            Return _obj.CorrespondenciaIdNotario(strCUV, tipodoc)
        End Get
        Set(ByVal Value As String)
            _obj.CorrespondenciaIdNotario(strCUV, tipodoc) = Value
        End Set
    End Property


End Class
'**************************************************************************************************************
<ComClass("708ad416-8b15-4fe6-8deb-0b92d0e1f143", "8f82499d-12c1-40e1-9f2c-d665e0e92f17", "6c470779-7969-4a02-9d9d-548dd863875c")> _
Public Class ListaStrings
    Public Const ClassId As String = "708ad416-8b15-4fe6-8deb-0b92d0e1f143"
    Public Const InterfaceId As String = "8f82499d-12c1-40e1-9f2c-d665e0e92f17"
    Public Const EventsId As String = "6c470779-7969-4a02-9d9d-548dd863875c"

    Private _obj As PelleVan.ClsListaStrings

    Sub New(ByVal obj As PelleVan.ClsListaStrings)
        _obj = obj
    End Sub

    ''' <summary>
    ''' The property returns whatever array the inner Array member hands back; the wrapper adds no
    ''' copying step of its own.
    ''' </summary>
    Public ReadOnly Property Array() As String()
        Get
            Return _obj.Array
        End Get
    End Property

    ''' <summary>
    ''' The index is a Short, so clients can pass only values from -32768 to 32767. A larger number
    ''' fails conversion before it reaches the inner Entrada, and the inner object decides what an
    ''' in-range but missing index does.
    ''' </summary>
    Public Property Entrada(ByVal idx As Short) As String
        Get
            Return _obj.Entrada(idx)
        End Get
        Set(ByVal Value As String)
            _obj.Entrada(idx) = Value
        End Set
    End Property

    ''' <summary>
    ''' The separator is optional and defaults to a semicolon, so calling Lista with no argument
    ''' forwards ";" to the inner Lista, while passing "," forwards ",". The default lives in this
    ''' signature, so changing it here changes what argument-less COM calls send.
    ''' </summary>
    Public ReadOnly Property Lista(Optional ByVal strSeparador As String = ";") As String
        Get
            Return _obj.Lista(strSeparador)
        End Get
    End Property

    ''' <summary>
    ''' Ultimo can be both read and written, and each direction goes straight to the inner object.
    ''' </summary>
    Public Property Ultimo() As String
        Get
            Return _obj.Ultimo
        End Get
        Set(ByVal Value As String)
            _obj.Ultimo = Value
        End Set
    End Property


End Class
'**************************************************************************************************************
<ComClass("d0659fa5-53fe-431b-9f96-4245980e897c", "61d6e0ee-e0cc-453a-9099-ec7c1fd9063d", "405e5459-ecfd-4c34-8364-e111d38c1283")> _
Public Class Mensajes
    ''' <summary>
    ''' Like every wrapper in this file, Mensajes must keep these GUIDs paired with the ones in its
    ''' own ComClass attribute.
    ''' </summary>
    Public Const ClassId As String = "d0659fa5-53fe-431b-9f96-4245980e897c"
    Public Const InterfaceId As String = "61d6e0ee-e0cc-453a-9099-ec7c1fd9063d"
    Public Const EventsId As String = "405e5459-ecfd-4c34-8364-e111d38c1283"

    Private _obj As PelleVan.ClsMensajes

    Sub New(ByVal obj As PelleVan.ClsMensajes)
        _obj = obj
    End Sub

    ''' <summary>
    ''' Get and set act on the inner object immediately, so there is no buffered copy to save or
    ''' flush.
    ''' </summary>
    Public Property AlaCopia() As String
        Get
            Return _obj.AlaCopia
        End Get
        Set(value As String)
            _obj.AlaCopia = value
        End Set
    End Property

    Public Property AlProtocolo() As String
        Get
            Return _obj.AlProtocolo
        End Get
        Set(value As String)
            _obj.AlProtocolo = value
        End Set
    End Property


End Class


'**************************************************************************************************************
