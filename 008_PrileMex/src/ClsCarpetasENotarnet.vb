' Exposes the application's folder paths to .NET and COM callers. Most path properties read and
' write fields of the Otros section of the ini object passed to the constructor, and the rest are
' built by joining a stored path to a fixed subfolder name. The constructor creates five helper
' objects for DocUni, Parrafos, Modelos, directory administration and Instalar, and
' VerificarCarpetasNoIU runs the check over this object and each helper. AsignarRutaRaizServidor
' and AsignarRutaRaizPuesto rewrite groups of stored paths from a new root, and the server variant
' then refills the directory administrator's fixed entries from the updated paths. Option Compare
' Text makes =, <> and similar string operators in this file case-insensitive.
Option Compare Text

Imports System.IO

''' <summary>
''' The three GUIDs are the class, interface and events identifiers that COM clients bind to, so
''' changing any of them breaks clients registered against the old values.
''' </summary>
<ComClass("D58C4496-57FB-47FC-9791-273C20D9A095", "E0DC09A4-6273-4498-9F9A-6A94BF4E686B", "D2E67FB6-1582-41BC-8FA7-1B1B29805DC0")> _
Public Class ClsCarpetasENotarnet
    Inherits ClsCarpetas
    Implements IPrileMex.ICarpetasELorvivex

#Region " Creador "
    ''' <summary>
    ''' Crea una nueva clase de carpetas
    ''' </summary>
    Friend Sub New(ByVal inisNotarnet As ClsInisNotarnet)

        ' The base class receives the same ini object, so inherited paths such as Textos and the
        ' paths defined here come from one shared source.
        MyBase.New(inisNotarnet)

        ' The field is set before any helper is built, so a helper that reaches InisNotarnet
        ' through the instance passed to it finds it already assigned.
        _inisNotarnet = inisNotarnet
        ' Only the DocUni helper receives the ini object directly; the other four helpers receive
        ' this instance.
        _CarpetasDocUni = New ClsCarpetasDocUni(_inisNotarnet)
        _CarpetasParrafos = New ClsCarpetasParrafos(Me)
        _CarpetasModelos = New ClsCarpetasModelos(Me)
        _AdmDir = New ClsAdministradorDirectorios(Me)
        _CarpetasInstalar = New ClsCarpetasInstalar(Me)

    End Sub
#End Region

#Region " InisNotarnet "
    ''' <summary>
    ''' Objeto InisNotarnet de la carpeta
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _inisNotarnet
        End Get
    End Property
    ''' <summary>
    ''' Stays Nothing until the constructor runs; every ini-backed path property below dereferences
    ''' it.
    ''' </summary>
    Private _inisNotarnet As ClsInisNotarnet = Nothing
#End Region

#Region " DocUni "
    ''' <summary>
    ''' Rutas de documentos unidos
    ''' </summary>
    Public ReadOnly Property DocUni() As IPrileMex.ICarpetasDocUni Implements IPrileMex.ICarpetasELorvivex.DocUni
        Get
            Return _CarpetasDocUni
        End Get
    End Property
    ''' <summary>
    ''' Each helper field is assigned once in the constructor and never replaced, so its property
    ''' returns the same instance on every call.
    ''' </summary>
    Private _CarpetasDocUni As ClsCarpetasDocUni = Nothing
#End Region

#Region " Parrafos "
    ''' <summary>
    ''' Rutas de parrafos
    ''' </summary>
    Public ReadOnly Property Parrafos() As IPrileMex.ICarpetasELorvivex.ICarpetasParrafos Implements IPrileMex.ICarpetasELorvivex.Parrafos
        Get
            Return _CarpetasParrafos
        End Get
    End Property
    Private _CarpetasParrafos As ClsCarpetasParrafos = Nothing
#End Region

#Region " Modelos "
    ''' <summary>
    ''' Rutas de modelos
    ''' </summary>
    Public ReadOnly Property Modelos() As IPrileMex.ICarpetasELorvivex.ICarpetasModelos Implements IPrileMex.ICarpetasELorvivex.Modelos
        Get
            Return _CarpetasModelos
        End Get
    End Property
    Private _CarpetasModelos As ClsCarpetasModelos = Nothing
#End Region

#Region " AdmDir "
    ''' <summary>
    ''' Gestión de directorios
    ''' </summary>
    Public ReadOnly Property AdministradorDirectorios() As IPrileMex.IAdministradorDirectorios Implements IPrileMex.ICarpetasELorvivex.AdministradorDirectorios
        Get
            Return _AdmDir
        End Get
    End Property
    Private _AdmDir As ClsAdministradorDirectorios = Nothing
#End Region

#Region " CarpetasInstalar "
    ''' <summary>
    ''' Rutas específicas de instalaciones
    ''' </summary>
    Public ReadOnly Property Instalar() As IPrileMex.ICarpetasELorvivex.ICarpetasInstalar Implements IPrileMex.ICarpetasELorvivex.Instalar
        Get
            Return _CarpetasInstalar
        End Get
    End Property
    Private _CarpetasInstalar As ClsCarpetasInstalar = Nothing
#End Region

#Region " RaizServidor "
    ''' <summary>
    ''' Ruta raiz del servidor
    ''' </summary>
    Public ReadOnly Property RaizServidor() As String Implements IPrileMex.ICarpetasELorvivex.RaizServidor
        Get
            ' Guards GetParent, which does not accept an empty path; an empty or Nothing Datos
            ' gives an empty root.
            If String.IsNullOrEmpty(Datos) Then
                Return String.Empty
            End If
            ' The root is the parent of Datos, so "C:\Srv\Datos" gives "C:\Srv". With a trailing
            ' separator, as in "C:\Srv\Datos\", GetParent returns "C:\Srv\Datos" instead.
            Return Directory.GetParent(Datos).FullName
        End Get
    End Property
#End Region

#Region " Datos "
    ''' <summary>
    ''' Ruta "Datos"
    ''' </summary>
    Public Property Datos() As String Implements IPrileMex.ICarpetasELorvivex.Datos
        Get
            ' Reads and writes go straight to the ini object. A new Datos value therefore also
            ' moves RaizServidor and every path built from it, such as M600, Log, Seguridad and
            ' CopiaSeguridad.
            Return Me.InisNotarnet.Notarnet.Otros.RutaDatos
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.Otros.RutaDatos = value
        End Set
    End Property
#End Region

#Region " Fax "
    ''' <summary>
    ''' Ruta "Fax"
    ''' </summary>
    Public Property Fax() As String Implements IPrileMex.ICarpetasELorvivex.Fax
        Get
            Return Me.InisNotarnet.Notarnet.Otros.RutaFax
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.Otros.RutaFax = value
        End Set
    End Property
#End Region

#Region " Peticiones "
    ''' <summary>
    ''' Ruta "Peticiones"
    ''' </summary>
    Public ReadOnly Property Peticiones() As String Implements IPrileMex.ICarpetasELorvivex.Peticiones
        Get
            ' Built from the current Fax on every read, so "C:\Srv\Fax" gives
            ' "C:\Srv\Fax\Peticion". With an empty Fax the result is the relative "Peticion",
            ' which is checked against the current directory.
            Dim strPathPeticiones As String = System.IO.Path.Combine(Me.Fax, "Peticion")
            ' Existence is tested on every read: callers get "" rather than a path that is not on
            ' disk, and the answer changes as soon as the folder is created or removed.
            If System.IO.Directory.Exists(strPathPeticiones) Then
                Return strPathPeticiones
            End If
            Return ""
        End Get
    End Property
#End Region

#Region " Remisiones "
    ''' <summary>
    ''' Ruta "Remisiones"
    ''' </summary>
    Public ReadOnly Property Remisiones() As String Implements IPrileMex.ICarpetasELorvivex.Remisiones
        Get
            ' Same rule as Peticiones, using the "Remision" subfolder of Fax: an existing folder
            ' gives its path, anything else gives "".
            Dim strRemisiones As String = System.IO.Path.Combine(Me.Fax, "Remision")
            If System.IO.Directory.Exists(strRemisiones) Then
                Return strRemisiones
            End If
            Return ""
        End Get
    End Property
#End Region

#Region " Protocolos "
    ''' <summary>
    ''' Ruta "Protocolos"
    ''' </summary>
    Public Property Protocolos() As String Implements IPrileMex.ICarpetasELorvivex.Protocolos
        Get
            Return Me.InisNotarnet.Notarnet.Otros.RutaProtocolos
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.Otros.RutaProtocolos = value
        End Set
    End Property
#End Region

#Region " Windows "
    Public Overrides ReadOnly Property Windows() As String Implements IPrileMex.ICarpetasELorvivex.Windows
        Get
            ' Comes from the process environment rather than the ini object, and is Nothing when
            ' the variable is not defined.
            Return System.Environment.GetEnvironmentVariable("windir")
        End Get
    End Property
#End Region

#Region " Gestion "
    ''' <summary>
    ''' Ruta "Gestión"
    ''' </summary>
    Public Property Gestion() As String Implements IPrileMex.ICarpetasELorvivex.Gestion
        Get
            Return Me.InisNotarnet.Notarnet.Otros.RutaGestion
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.Otros.RutaGestion = value
        End Set
    End Property
#End Region

#Region " DocumentosPreparacion "
    ''' <summary>
    ''' Ruta "DocumentosPreparacion"
    ''' </summary>
    Public Property DocumentosPreparacion() As String Implements IPrileMex.ICarpetasELorvivex.DocumentosPreparacion
        Get
            Return Me.InisNotarnet.Notarnet.Otros.RutaDocumentosPreparacion
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.Otros.RutaDocumentosPreparacion = value
        End Set
    End Property
#End Region

#Region " Procuradores "
    ''' <summary>
    ''' Ruta "Procuradores"
    ''' </summary>
    Public Property Procuradores() As String Implements IPrileMex.ICarpetasELorvivex.Procuradores
        Get
            Return Me.InisNotarnet.Notarnet.Otros.RutaProcuradores
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.Otros.RutaProcuradores = value
        End Set
    End Property
#End Region

#Region " Bancos "
    ''' <summary>
    ''' Ruta "Bancos"
    ''' </summary>
    Public Property Bancos() As String Implements IPrileMex.ICarpetasELorvivex.Bancos
        Get
            Return Me.InisNotarnet.Notarnet.Otros.RutaBancos
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.Otros.RutaBancos = value
        End Set
    End Property
#End Region

#Region " Sociedades "
    ''' <summary>
    ''' Ruta "Sociedades"
    ''' </summary>
    Public Property Sociedades() As String Implements IPrileMex.ICarpetasELorvivex.Sociedades
        Get
            Return Me.InisNotarnet.Notarnet.Otros.RutaSociedades
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.Otros.RutaSociedades = value
        End Set
    End Property
#End Region

#Region " Apoderados "
    ''' <summary>
    ''' Ruta "Apoderados"
    ''' </summary>
    Public Property Apoderados() As String Implements IPrileMex.ICarpetasELorvivex.Apoderados
        Get
            Return Me.InisNotarnet.Notarnet.Otros.RutaApoderados
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.Otros.RutaApoderados = value
        End Set
    End Property
#End Region

#Region " DocumentosComun "
    ''' <summary>
    ''' Ruta "DocumentosComun"
    ''' </summary>
    Public Property DocumentosComun() As String Implements IPrileMex.ICarpetasELorvivex.DocumentosComun
        Get
            Return Me.InisNotarnet.Notarnet.Otros.RutaDocumentosComun
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.Otros.RutaDocumentosComun = value
        End Set
    End Property
#End Region

#Region " Trabajo "
    ''' <summary>
    ''' Ruta "Trabajo"
    ''' </summary>
    Public Property Trabajo() As String Implements IPrileMex.ICarpetasELorvivex.Trabajo
        Get
            Return Me.InisNotarnet.Notarnet.Otros.RutaTrabajo
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.Otros.RutaTrabajo = value
        End Set
    End Property
#End Region

#Region " InisWeb "
    ''' <summary>
    ''' Ruta "InisWeb"
    ''' </summary>
    Public Property InisWeb() As String Implements IPrileMex.ICarpetasELorvivex.InisWeb
        Get
            Return Me.InisNotarnet.Notarnet.Otros.RutaInisWeb
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.Otros.RutaInisWeb = value
        End Set
    End Property
#End Region

#Region " Estatutos "
    ''' <summary>
    ''' Ruta "Estatutos"
    ''' </summary>
    Public Property Estatutos() As String Implements IPrileMex.ICarpetasELorvivex.Estatutos
        Get
            Return Me.InisNotarnet.Notarnet.Otros.RutaEstatutos
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.Otros.RutaEstatutos = value
        End Set
    End Property
#End Region

#Region " CopiasAutorizadas "
    ''' <summary>
    ''' Ruta "CopiasAutorizadas"
    ''' </summary>
    Public Property CopiasAutorizadas() As String Implements IPrileMex.ICarpetasELorvivex.CopiasAutorizadas
        Get
            Return Me.InisNotarnet.Notarnet.Otros.RutaCopiasAutorizadas
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.Otros.RutaCopiasAutorizadas = value
        End Set
    End Property
#End Region

#Region " Ayuda "
    ''' <summary>
    ''' Ruta "Ayuda"
    ''' </summary>
    Public Property Ayuda() As String Implements IPrileMex.ICarpetasELorvivex.Ayuda
        Get
            Return Me.InisNotarnet.Notarnet.Otros.RutaAyuda
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.Otros.RutaAyuda = value
        End Set
    End Property
#End Region

#Region " M600 "
    ''' <summary>
    ''' Ruta "M600"
    ''' </summary>
    Public ReadOnly Property M600() As String Implements IPrileMex.ICarpetasELorvivex.M600
        Get
            ' Unlike Peticiones and Remisiones, this path is returned whether or not the folder
            ' exists.
            Return Path.Combine(Me.Datos, "M600")
        End Get
    End Property
#End Region

#Region " ComunicacionesBlanqueo "
    ''' <summary>
    ''' Ruta "Comunicaciones Blanqueo"
    ''' </summary>
    Public ReadOnly Property ComunicacionesBlanqueo() As String Implements IPrileMex.ICarpetasELorvivex.ComunicacionesBlanqueo
        Get
            ' Placed under Protocolos, so it follows any change made to Protocolos.
            Return Path.Combine(Me.Protocolos, "ComunicacionesPosteriorProtocolo")
        End Get
    End Property
#End Region

#Region " RaizCopiaSeguridad "
    ''' <summary>
    ''' Ruta Copia de Seguridad
    ''' </summary>
    Public ReadOnly Property RaizCopiaSeguridad() As String Implements IPrileMex.ICarpetasELorvivex.RaizCopiaSeguridad
        Get
            ' Gives the same value as CopiaSeguridad. With an empty RaizServidor, Path.Combine
            ' returns the relative "CopiaSeguridad".
            Return Path.Combine(Me.RaizServidor, "CopiaSeguridad")
        End Get
    End Property
#End Region

#Region " ArchivosAdicionales "
    ''' <summary>
    ''' Ruta "ArchivosAdicionales"
    ''' </summary>
    Public ReadOnly Property ArchivosAdicionales() As String Implements IPrileMex.ICarpetasELorvivex.ArchivosAdicionales
        Get
            ' Depends on the Instalar helper's Raiz, not on RaizServidor, so
            ' AsignarRutaRaizServidor does not move it.
            Return Path.Combine(Me.Instalar.Raiz, "Archivos_Adicionales")
        End Get
    End Property
#End Region

#Region " Log "
    ''' <summary>
    ''' Ruta log de utilidades Notarnet
    ''' </summary>
    Public ReadOnly Property Log() As String Implements IPrileMex.ICarpetasELorvivex.Log
        Get
            ' Follows RaizServidor, and therefore Datos: Datos "C:\Srv\Datos" gives "C:\Srv\Log".
            Return Path.Combine(Me.RaizServidor, "Log")
        End Get
    End Property
#End Region

#Region " Textos "
    ''' <summary>
    ''' Forwards to the base implementation only so that the member can also implement the interface
    ''' member of the same name.
    ''' </summary>
    Public Overrides Property Textos() As String Implements IPrileMex.ICarpetasELorvivex.Textos
        Get
            Return MyBase.Textos
        End Get
        Set(ByVal value As String)
            MyBase.Textos = value
        End Set
    End Property
#End Region

#Region " OVC "
    ''' <summary>
    ''' Ruta de la carpeta con los ficheros proporcionados por el Colegio
    ''' de Notarios
    ''' </summary>
    Public ReadOnly Property OVC() As String Implements IPrileMex.ICarpetasELorvivex.OVC
        Get
            ' Two levels below Instalar.Raiz, as in Raiz\Archivos_Adicionales\OVC.
            Return Path.Combine(Me.ArchivosAdicionales, "OVC")
        End Get
    End Property
#End Region

#Region " CopiaSeguridad "
    ''' <summary>
    ''' Carpeta de copias de seguridad Notarnet
    ''' </summary>
    Public ReadOnly Property CopiaSeguridad() As String Implements IPrileMex.ICarpetasELorvivex.CopiaSeguridad
        Get
            Return Path.Combine(Me.RaizServidor, "CopiaSeguridad")
        End Get
    End Property
#End Region

#Region " Seguridad "
    ''' <summary>
    ''' Carpeta de seguridad Notarnet
    ''' </summary>
    Public ReadOnly Property Seguridad() As String Implements IPrileMex.ICarpetasELorvivex.Seguridad
        Get
            ' Like Log and CopiaSeguridad, it sits directly under RaizServidor and moves whenever
            ' Datos changes.
            Return Path.Combine(Me.RaizServidor, "Seguridad")
        End Get
    End Property
#End Region

#Region " TextosInicioWord "
    ''' <summary>
    ''' Pure forwarding to the base, present so the interface member has an implementation on this
    ''' class.
    ''' </summary>
    Public Overrides Property TextosInicioWord() As String Implements IPrileMex.ICarpetasELorvivex.TextosInicioWord
        Get
            Return MyBase.TextosInicioWord
        End Get
        Set(ByVal value As String)
            MyBase.TextosInicioWord = value
        End Set
    End Property
#End Region

#Region " Carpeta(String) "
    ''' <summary>
    ''' The indexer forwards both get and set for the given name to the base unchanged.
    ''' </summary>
    Public Overrides Property Carpeta(ByVal strNombre As String) As String Implements IPrileMex.ICarpetasELorvivex.Carpeta
        Get
            Return MyBase.Carpeta(strNombre)
        End Get
        Set(ByVal value As String)
            MyBase.Carpeta(strNombre) = value
        End Set
    End Property
#End Region

#Region " Carpetas_ComoArray "
    ''' <summary>
    ''' Forwards to the base; this class adds no entries of its own to the array.
    ''' </summary>
    Public Overrides ReadOnly Property Carpetas_ComoArray() As String() Implements IPrileMex.ICarpetasELorvivex.Carpetas_ComoArray
        Get
            Return MyBase.Carpetas_ComoArray
        End Get
    End Property
#End Region

#Region " Carpetas_ComoLista "
    ''' <summary>
    ''' The separator defaults to ";" and is passed to the base without change.
    ''' </summary>
    Public Overrides ReadOnly Property Carpetas_ComoLista(Optional ByVal strSeparador As String = ";") As String Implements IPrileMex.ICarpetasELorvivex.Carpetas_ComoLista
        Get
            Return MyBase.Carpetas_ComoLista(strSeparador)
        End Get
    End Property
#End Region

#Region " VerificarCarpetasNoIU "
    ''' <summary>
    ''' The three ByRef outputs are replaced on every call, and each one comes back as Nothing
    ''' rather than an empty array when its list is empty.
    ''' </summary>
    Public Overrides Function VerificarCarpetasNoIU(ByRef resultError() As String, ByRef resultAviso() As String, ByRef resultIgnorar() As String) As Boolean Implements IPrileMex.ICarpetasELorvivex.VerificarCarpetasNoIU
        Dim booReturn As Boolean = False
        Dim strList_Error As New Generic.List(Of String)
        Dim strList_Aviso As New Generic.List(Of String)
        Dim strList_Ignorar As New Generic.List(Of String)

        'VerificarCarpetas
        booReturn = Me.VerificarCarpetasNoIU(CObj(Me), strList_Error, strList_Aviso, strList_Ignorar)
        ' And does not short-circuit, so every helper is still checked after an earlier one fails.
        booReturn = booReturn And Me.VerificarCarpetasNoIU(CObj(_CarpetasDocUni), strList_Error, strList_Aviso, strList_Ignorar)
        booReturn = booReturn And Me.VerificarCarpetasNoIU(CObj(_CarpetasModelos), strList_Error, strList_Aviso, strList_Ignorar)
        booReturn = booReturn And Me.VerificarCarpetasNoIU(CObj(_CarpetasParrafos), strList_Error, strList_Aviso, strList_Ignorar)
        booReturn = booReturn And Me.VerificarCarpetasNoIU(CObj(_CarpetasInstalar), strList_Error, strList_Aviso, strList_Ignorar)
        booReturn = booReturn And Me.VerificarCarpetasNoIU(CObj(_AdmDir), strList_Error, strList_Aviso, strList_Ignorar)

        ' The chained Boolean is overwritten here: the final result depends only on whether any
        ' error was collected, and warnings or ignored items do not make it False.
        If strList_Error.Count = 0 Then
            booReturn = True
            resultError = Nothing
        Else
            booReturn = False
            ' ReDim takes the upper bound, so 3 collected errors give an array of indices 0 to 2.
            ReDim resultError(strList_Error.Count - 1)
            For i As Integer = 0 To strList_Error.Count - 1
                resultError(i) = strList_Error.Item(i)
            Next
        End If
        ' Warnings do not affect the return value; callers must test resultAviso for Nothing
        ' before reading it.
        If strList_Aviso.Count = 0 Then
            resultAviso = Nothing
        Else
            ReDim resultAviso(strList_Aviso.Count - 1)
            For i As Integer = 0 To strList_Aviso.Count - 1
                resultAviso(i) = strList_Aviso.Item(i)
            Next
        End If
        ' Handled like the warnings: Nothing when empty, otherwise a copy of the list in
        ' collection order.
        If strList_Ignorar.Count = 0 Then
            resultIgnorar = Nothing
        Else
            ReDim resultIgnorar(strList_Ignorar.Count - 1)
            For i As Integer = 0 To strList_Ignorar.Count - 1
                resultIgnorar(i) = strList_Ignorar.Item(i)
            Next
        End If

        Return booReturn
    End Function
#End Region

#Region " VerificarCarpetas "
    ''' <summary>
    ''' Forwards to the base check unchanged, so the helper objects are not included here the way
    ''' they are in VerificarCarpetasNoIU.
    ''' </summary>
    Public Overrides Function VerificarCarpetas() As Boolean Implements IPrileMex.ICarpetasELorvivex.VerificarCarpetas
        Return MyBase.VerificarCarpetas()
    End Function
#End Region

#Region " AsignarRutaRaizServidor "
    ''' <summary>
    ''' Asigna la ruta en la que se encuentra el servidor Notarnet.
    ''' </summary>
    ''' <param name="strPathRaizServidor">Path del servdior Notarnet</param>
    ''' <returns>True si ha sido asignada</returns>
    Public Function AsignarRutaRaizServidor(ByVal strPathRaizServidor As String) As Boolean
        ' Under Option Compare Text, Nothing = "" is True, so both Nothing and empty input return
        ' False; whitespace-only input is not rejected here, unlike AsignarRutaRaizPuesto.
        If strPathRaizServidor = "" Then
            Return False
        End If

        ' The old root is captured before anything changes, because rewriting Datos below also
        ' changes RaizServidor; every prefix test must use this earlier value.
        Dim strOldRaizServidor As String = Me.RaizServidor
        Dim strNewRaizServidor As String

        strNewRaizServidor = strPathRaizServidor
        ' A trailing backslash is added, so "D:\Nuevo" becomes "D:\Nuevo\" before being combined.
        If Not strNewRaizServidor.EndsWith("\") Then
            strNewRaizServidor = strNewRaizServidor & "\"
        End If

        ' Only paths whose text starts with the old root, ignoring case, are moved; paths
        ' configured elsewhere are left as they are. For example, old root "C:\Srv" and new root
        ' "D:\Nuevo" turn Fax "C:\Srv\Fax" into "D:\Nuevo\Fax". When the old root is empty,
        ' StartsWith("") is True, so every path is rewritten.
        If Me.Fax.StartsWith(strOldRaizServidor, StringComparison.CurrentCultureIgnoreCase) Then
            Me.Fax = Path.Combine(strNewRaizServidor, "Fax")
        End If
        If Me.Ayuda.StartsWith(strOldRaizServidor, StringComparison.CurrentCultureIgnoreCase) Then
            Me.Ayuda = Path.Combine(strNewRaizServidor, "Ayuda")
        End If
        If Me.Protocolos.StartsWith(strOldRaizServidor, StringComparison.CurrentCultureIgnoreCase) Then
            ' The new folder name is fixed, so a Protocolos folder under the old root is always
            ' renamed to "Protocol" under the new one, whatever it was called before.
            Me.Protocolos = Path.Combine(strNewRaizServidor, "Protocol")
        End If
        If Me.Datos.StartsWith(strOldRaizServidor, StringComparison.CurrentCultureIgnoreCase) Then
            ' Datos is what RaizServidor is derived from, so once this runs the RaizServidor
            ' property reports the new root; the later tests still compare against the saved old
            ' value.
            Me.Datos = Path.Combine(strNewRaizServidor, "Datos")
        End If
        If Me.Modelos.Raiz.StartsWith(strOldRaizServidor, StringComparison.CurrentCultureIgnoreCase) Then
            ' Modelos is a helper object, so its Raiz is tested and set through the helper rather
            ' than through the ini fields used above.
            Me.Modelos.Raiz = Path.Combine(strNewRaizServidor, "Modelos")
        End If
        If Me.CopiasAutorizadas.StartsWith(strOldRaizServidor, StringComparison.CurrentCultureIgnoreCase) Then
            Me.CopiasAutorizadas = Path.Combine(strNewRaizServidor, "CopiasAutorizadas")
        End If

        If Me.DocumentosComun.StartsWith(strOldRaizServidor, StringComparison.CurrentCultureIgnoreCase) Then
            ' The DatosDocumentos group keeps its two-level layout under the new root, as in
            ' "D:\Nuevo\DatosDocumentos\Comun".
            Me.DocumentosComun = Path.Combine(strNewRaizServidor, "DatosDocumentos\Comun")
        End If
        If Me.Apoderados.StartsWith(strOldRaizServidor, StringComparison.CurrentCultureIgnoreCase) Then
            Me.Apoderados = Path.Combine(strNewRaizServidor, "DatosDocumentos\Apoderados")
        End If
        If Me.Sociedades.StartsWith(strOldRaizServidor, StringComparison.CurrentCultureIgnoreCase) Then
            Me.Sociedades = Path.Combine(strNewRaizServidor, "DatosDocumentos\Sociedades")
        End If
        If Me.Estatutos.StartsWith(strOldRaizServidor, StringComparison.CurrentCultureIgnoreCase) Then
            Me.Estatutos = Path.Combine(strNewRaizServidor, "DatosDocumentos\Estatutos")
        End If
        If Me.Bancos.StartsWith(strOldRaizServidor, StringComparison.CurrentCultureIgnoreCase) Then
            Me.Bancos = Path.Combine(strNewRaizServidor, "DatosDocumentos\Bancos")
        End If
        If Me.Procuradores.StartsWith(strOldRaizServidor, StringComparison.CurrentCultureIgnoreCase) Then
            Me.Procuradores = Path.Combine(strNewRaizServidor, "DatosDocumentos\Procuradores")
        End If

        ' Parrafos.Raiz is moved through its helper; the Parrafos subfolders registered below are
        ' read back from that helper after this change.
        If Me.Parrafos.Raiz.StartsWith(strOldRaizServidor, StringComparison.CurrentCultureIgnoreCase) Then
            Me.Parrafos.Raiz = Path.Combine(strNewRaizServidor, "Parrafos")
        End If
        If Me.InisWeb.StartsWith(strOldRaizServidor, StringComparison.CurrentCultureIgnoreCase) Then
            Me.InisWeb = Path.Combine(strNewRaizServidor, "InisWeb")
        End If

        ' The three DocUni subfolders are rebuilt from the new Raiz whenever the root is moved,
        ' even if they previously pointed somewhere else.
        If Me.DocUni.Raiz.StartsWith(strOldRaizServidor, StringComparison.CurrentCultureIgnoreCase) Then
            Me.DocUni.Raiz = Path.Combine(strNewRaizServidor, "DocumentosUnidos")
            Me.DocUni.DocumentosUnidos = Path.Combine(Me.DocUni.Raiz, "Copias")
            Me.DocUni.Testimonios = Path.Combine(Me.DocUni.Raiz, "Testimonios")
            Me.DocUni.DocumentosAdjuntos = Path.Combine(Me.DocUni.Raiz, "Adjuntos")
        End If

        ' The directory administrator's fixed entries are refilled after every path has been
        ' rewritten, so each entry picks up the final value. Moving these blocks above the path
        ' updates would register the old paths.
        Dim entrada As IPrileMex.IAdministradorDirectorios_Entrada
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Protocolos)
        entrada.Nombre = "&Protocolos"
        entrada.Path = Me.Protocolos
        entrada.Extension = "*.*"

        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.CopiasAutorizadas)
        entrada.Nombre = "&CopiasAutorizadas"
        entrada.Path = Me.CopiasAutorizadas
        entrada.Extension = "*.*"

        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Modelos)
        entrada.Nombre = "&Modelos"
        entrada.Path = Me.Modelos.Raiz
        entrada.Extension = "*.*"

        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.FAX)
        entrada.Nombre = "&FAX"
        entrada.Path = Me.Fax
        entrada.Extension = "*.*"
        ' Peticiones and Remisiones return "" when their folder does not exist, so these entries
        ' can end up with an empty path; their filters are *.PET and *.REM rather than *.*.
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Peticiones)
        entrada.Nombre = "P&eticiones"
        entrada.Path = Me.Peticiones
        entrada.Extension = "*.PET"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Remisiones)
        entrada.Nombre = "&Remisiones"
        entrada.Path = Me.Remisiones
        entrada.Extension = "*.REM"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Bancos)
        entrada.Nombre = "Banc&os"
        entrada.Path = Me.Bancos
        entrada.Extension = "*.*"

        ' The Ayuda entry is filtered to *.doc files.
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Ayuda)
        entrada.Nombre = "A&yuda"
        entrada.Path = Me.Ayuda
        entrada.Extension = "*.doc"

        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Procuradores)
        entrada.Nombre = "Proc&uradores"
        entrada.Path = Me.Procuradores
        entrada.Extension = "*.*"

        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Apoderados)
        entrada.Nombre = "Apod&erados"
        entrada.Path = Me.Apoderados
        entrada.Extension = "*.*"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Sociedades)
        entrada.Nombre = "&Sociedades"
        entrada.Path = Me.Sociedades
        entrada.Extension = "*.*"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Estatutos)
        entrada.Nombre = "Estatutos"
        entrada.Path = Me.Estatutos
        entrada.Extension = "*.*"

        ' The historical entry points at Parrafos.Raiz itself, while the following Parrafos
        ' entries use the helper's subfolder properties.
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Parrafos_Historico)
        entrada.Nombre = "H&istórico( Campos )"
        entrada.Path = Me.Parrafos.Raiz
        entrada.Extension = "*.*"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Parrafos_AdvertenciasEspeciales)
        entrada.Nombre = "Ad&vertencias Especiales"
        entrada.Path = Me.Parrafos.AdvertenciasEspeciales
        entrada.Extension = "*.*"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Parrafos_Campos)
        entrada.Nombre = "Campos"
        entrada.Path = Me.Parrafos.Campos
        entrada.Extension = "*.*"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Parrafos_Compraventas)
        entrada.Nombre = "Compraventas"
        entrada.Path = Me.Parrafos.Compraventas
        entrada.Extension = "*.*"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Parrafos_Fincas)
        entrada.Nombre = "Fi&ncas"
        entrada.Path = Me.Parrafos.Fincas
        entrada.Extension = "*.*"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Parrafos_Fiscalidad)
        entrada.Nombre = "Fiscalidad"
        entrada.Path = Me.Parrafos.Fiscalidad
        entrada.Extension = "*.*"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Parrafos_Inmuebles)
        entrada.Nombre = "I&nmuebles"
        entrada.Path = Me.Parrafos.Inmuebles
        entrada.Extension = "*.*"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Parrafos_Respuestas)
        entrada.Nombre = "Respuestas"
        entrada.Path = Me.Parrafos.Respuestas
        entrada.Extension = "*.*"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Parrafos_Partes)
        entrada.Nombre = "Partes"
        entrada.Path = Me.Parrafos.Partes
        entrada.Extension = "*.*"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Parrafos_Sociedades)
        entrada.Nombre = "Sociedades"
        entrada.Path = Me.Parrafos.Sociedades
        entrada.Extension = "*.*"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Parrafos_Titularidad)
        entrada.Nombre = "&Titularidad"
        entrada.Path = Me.Parrafos.Titularidad
        entrada.Extension = "*.*"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Parrafos_EncabezamientosyCierres)
        entrada.Nombre = "Encabezamientos &Y Cierres"
        entrada.Path = Me.Parrafos.EncabezamientosyCierres
        entrada.Extension = "*.*"

        ' Trabajo and DocumentosPreparacion are not moved by this method; their entries are
        ' re-registered with the values set by AsignarRutaRaizPuesto or by the ini object.
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.Trabajo)
        entrada.Nombre = "T&rabajo"
        entrada.Path = Me.Trabajo
        entrada.Extension = "*.*"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.DocumentosPreparacion)
        entrada.Nombre = "&Doc. en preparación"
        entrada.Path = Me.DocumentosPreparacion
        entrada.Extension = "*.*"
        entrada = AdministradorDirectorios.Entrada(IPrileMex.AdmDirDirectoriosFijos.DocumentosComun)
        entrada.Nombre = "Buz&on"
        entrada.Path = Me.DocumentosComun
        entrada.Extension = "*.*"

        ' Returns True for any non-empty input; the method does not check whether the new folders
        ' exist.
        Return True
    End Function
    ''' <summary>
    ''' The private interface implementation forwards to the public method, so interface callers and
    ''' direct callers run the same code.
    ''' </summary>
    Private Function IPrileMex_ICarpetasENotarnet_AsignarRutaRaizServidor(ByVal strPathRaizServidor As String) As Boolean Implements IPrileMex.ICarpetasELorvivex.AsignarRutaRaizServidor
        Return Me.AsignarRutaRaizServidor(strPathRaizServidor)
    End Function
#End Region

#Region " AsignarRutaRaizPuesto "
    ''' <summary>
    ''' Asigna la raiz del puesto empleado.
    ''' </summary>
    ''' <param name="strPathRaizPuesto">Path que contiene las carpetas de Trabajo y Gestion del puesto</param>
    ''' <returns>True si ha sido asignado</returns>
    Public Function AsignarRutaRaizPuesto(ByVal strPathRaizPuesto As String) As Boolean
        ' Nothing and whitespace-only input return False.
        If strPathRaizPuesto Is Nothing OrElse strPathRaizPuesto.Trim = "" Then
            Return False
        End If

        ' As in the server variant, a missing trailing backslash is added, because the lines below
        ' join by string concatenation, not Path.Combine.
        Dim strNewRaizPuesto As String = strPathRaizPuesto
        If Not strNewRaizPuesto.EndsWith("\") Then
            strNewRaizPuesto = strNewRaizPuesto & "\"
        End If

        ' All four paths are set without any prefix test, unlike AsignarRutaRaizServidor.
        ' "D:\Puesto" gives "D:\Puesto\Textos", "D:\Puesto\Gestion", "D:\Puesto\Trabajo" and
        ' "D:\Puesto\Trabajo\DocPrep". The directory administrator entries for Trabajo and
        ' DocumentosPreparacion are not refreshed here.
        Me.Textos = strNewRaizPuesto & "Textos"
        Me.Gestion = strNewRaizPuesto & "Gestion"
        Me.Trabajo = strNewRaizPuesto & "Trabajo"
        Me.DocumentosPreparacion = strNewRaizPuesto & "Trabajo\DocPrep"

        Return True
    End Function
    ''' <summary>
    ''' Forwards the interface call to the public method so that both entry points share one body.
    ''' </summary>
    Private Function IPrileMex_ICarpetasENotarnet_AsignarRutaRaizPuesto(ByVal strPathRaizPuesto As String) As Boolean Implements IPrileMex.ICarpetasELorvivex.AsignarRutaRaizPuesto
        Return Me.AsignarRutaRaizPuesto(strPathRaizPuesto)
    End Function
#End Region

#Region " RaizPuesto "
    ''' <summary>
    ''' Ruta raiz del puesto
    ''' </summary>
    Public ReadOnly Property RaizPuesto() As String Implements IPrileMex.ICarpetasELorvivex.RaizPuesto
        Get
            ' Guards GetParent against an empty Gestion, which is the value before any puesto root
            ' has been assigned.
            If String.IsNullOrEmpty(Gestion) Then
                Return String.Empty
            End If
            ' Derived from the parent of Gestion, so after AsignarRutaRaizPuesto("D:\Puesto")
            ' Gestion is "D:\Puesto\Gestion" and this returns "D:\Puesto".
            Return Directory.GetParent(Gestion).FullName
        End Get
    End Property
#End Region

End Class
