' Acts as the COM entry point to the configuration and exposes one sub-object per configuration
' area. Assigning DirectorioRaizConf is the single place where state is built: it checks the
' folder, creates the ini set and then recreates every sub-object with this instance as parent.
' The sub-objects reach the ini files back through InisNotarnet. Both constructors end by
' assigning that property, so a missing folder makes construction fail. Reassigning the root
' replaces every sub-object, and references obtained before still point to the old instances.
Option Strict Off
Option Explicit On

<ComClass("86308a83-c3ac-4475-8c8e-a8a6dee28842", "ee0ffadf-7df2-4c04-89dc-8cadf73a6c99", "bc321914-703c-4f28-9258-24ce886721e6")>
Public Class EnlaceNotarnet

    Public Const ClassId As String = "86308a83-c3ac-4475-8c8e-a8a6dee28842"
    Public Const InterfaceId As String = "ee0ffadf-7df2-4c04-89dc-8cadf73a6c99"
    Public Const EventsId As String = "bc321914-703c-4f28-9258-24ce886721e6"

    'Propiedades generales
    Public ReadOnly Property Nombre() As String
        Get
            Return My.Application.Info.AssemblyName
        End Get
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return My.Application.Info.Version.ToString()
        End Get
    End Property

    Public ReadOnly Property Path() As String
        Get
            ' The file name is built from the assembly name plus ".dll": a folder C:\App and the
            ' name NotarnetConfig give C:\App\NotarnetConfig.dll.
            Return IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName) + ".dll"
        End Get
    End Property

    Public Property DirectorioRaizConf() As String
        Get
            Return _DirectorioRaizConf
        End Get
        Set(ByVal Value As String)
            ' Directory.Exists returns False for Nothing, empty or unreadable paths, so such
            ' values throw here before any field changes, and the previous root and sub-objects
            ' stay in use.
            If Not IO.Directory.Exists(Value) Then
                Throw New System.Exception("El directorio raíz de los archivos de configuración no existe o no es accesible: " + Value)
            End If
            _DirectorioRaizConf = Value
            ' The ini set is created before the sub-objects, so any sub-object that reads
            ' configuration through this parent sees the new files.
            _Inis = New ClsInisNotarnet(Value)
            _Carpetas = New ClsCarpetas(Me)
            _Archivos = New ClsArchivos(Me)
            _Otros = New ClsOtros(Me)
            _Notarios = New ClsNotarios(Me)
            _Notaria = New ClsNotaria(Me)
            _Impresoras = New ClsImpresoras(Me)
            _ContadoresImpresion = New ClsContadoresImpresion(Me)
            _ImpExp = New ClsImpExp(Me)
            _Verificaciones = New ClsVerificaciones(Me)
            _ActiveX = New ClsActiveX(Me)
            _OVC = New ClsOVC(Me)
            _CV = New ClsCV(Me)
            _ConInfo = New ClsConInfo(Me)
            _IndiceUnico = New ClsIndiceUnico(Me)
            _Imagenes = New ClsImagenes(Me)
            _Campos = New Textos.ClsCampos(Me)

        End Set
    End Property


    <System.Runtime.InteropServices.ComVisible(False)>
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            ' Fallback for when the setter has not completed; it passes the current
            ' DirectorioRaizConf, which is still Nothing in that case.
            If _Inis Is Nothing Then
                _Inis = New ClsInisNotarnet(DirectorioRaizConf)
            End If
            Return _Inis
        End Get
    End Property

    Public Property TituloVentana() As String
        Get
            ' The window title lives in the Notarnet ini under section "Título Ventana", key
            ' "Título"; an empty string is returned when it is missing.
            Return InisNotarnet.Notarnet.ReadEntry("Título Ventana", "Título", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Título Ventana", "Título", Value)
        End Set
    End Property

    'Sub-interfaces

    Public ReadOnly Property Carpetas() As ClsCarpetas
        Get
            'No inicializamos aquí, sino en DirectorioRaizConf
            Return _Carpetas
        End Get

    End Property

    Public ReadOnly Property Archivos() As ClsArchivos
        Get
            'No inicializamos aquí, sino en DirectorioRaizConf
            Return _Archivos
        End Get
    End Property

    Public ReadOnly Property Otros() As ClsOtros
        Get
            'No inicializamos aquí, sino en DirectorioRaizConf
            Return _Otros
        End Get
    End Property

    Public ReadOnly Property Notarios() As ClsNotarios
        Get
            'No inicializamos aquí, sino en DirectorioRaizConf
            Return _Notarios
        End Get
    End Property

    Public ReadOnly Property Notaria() As ClsNotaria
        Get
            'No inicializamos aquí, sino en DirectorioRaizConf
            Return _Notaria
        End Get
    End Property

    Public ReadOnly Property Impresoras() As ClsImpresoras
        Get
            'No inicializamos aquí, sino en DirectorioRaizConf
            Return _Impresoras
        End Get
    End Property

    ''' <summary>
    ''' Like the other sub-interfaces, this one is only created in the DirectorioRaizConf setter.
    ''' </summary>
    Public ReadOnly Property Campos() As Textos.ClsCampos
        Get
            Return _Campos
        End Get
    End Property

    Public ReadOnly Property ImpExp() As ClsImpExp
        Get
            'No inicializamos aquí, sino en DirectorioRaizConf
            Return _ImpExp
        End Get
    End Property

    Public ReadOnly Property Verificaciones() As ClsVerificaciones
        Get
            'No inicializamos aquí, sino en DirectorioRaizConf
            Return _Verificaciones
        End Get
    End Property

    Public ReadOnly Property ActiveX() As ClsActiveX
        Get
            'No inicializamos aquí, sino en DirectorioRaizConf
            Return _ActiveX
        End Get
    End Property

    Public ReadOnly Property OVC() As ClsOVC
        Get
            'No inicializamos aquí, sino en DirectorioRaizConf
            Return _OVC
        End Get
    End Property

    Public ReadOnly Property CV() As ClsCV
        Get
            'No inicializamos aquí, sino en DirectorioRaizConf
            Return _CV
        End Get
    End Property

    Public ReadOnly Property ConInfo() As ClsConInfo
        Get
            'No inicializamos aquí, sino en DirectorioRaizConf
            Return _ConInfo
        End Get
    End Property

    Public ReadOnly Property IndiceUnico() As ClsIndiceUnico
        Get
            'No inicializamos aquí, sino en DirectorioRaizConf
            Return _IndiceUnico
        End Get
    End Property

    Public ReadOnly Property Imagenes() As ClsImagenes
        Get
            'No inicializamos aquí, sino en DirectorioRaizConf
            Return _Imagenes
        End Get
    End Property

    Public ReadOnly Property ContadoresImpresion() As ClsContadoresImpresion
        Get
            'No inicializamos aquí, sino en DirectorioRaizConf
            Return _ContadoresImpresion
        End Get
    End Property

    'Variables de instancia:
    Private _DirectorioRaizConf As String = Nothing
    ''' <summary>
    ''' Every field stays Nothing until the DirectorioRaizConf setter runs successfully; the getters
    ''' do not create their objects.
    ''' </summary>
    Private _Inis As ClsInisNotarnet = Nothing
    Private _Carpetas As ClsCarpetas = Nothing
    Private _Archivos As ClsArchivos = Nothing
    Private _Otros As ClsOtros = Nothing
    Private _Notarios As ClsNotarios = Nothing
    Private _Notaria As ClsNotaria = Nothing
    Private _Impresoras As ClsImpresoras = Nothing
    Private _ContadoresImpresion As ClsContadoresImpresion = Nothing
    Private _ImpExp As ClsImpExp = Nothing
    Private _Verificaciones As ClsVerificaciones = Nothing
    Private _ActiveX As ClsActiveX = Nothing
    Private _OVC As ClsOVC = Nothing
    Private _CV As ClsCV = Nothing
    Private _ConInfo As ClsConInfo = Nothing
    Private _IndiceUnico As ClsIndiceUnico = Nothing
    Private _Imagenes As ClsImagenes = Nothing
    Private _Campos As Textos.ClsCampos = Nothing

    'Constructor
    Public Sub New()
        ' Uses the windir environment variable as the root; if that variable is unset,
        ' GetEnvironmentVariable returns Nothing and the setter throws.
        Me.New(Environment.GetEnvironmentVariable("windir"))
    End Sub

    Public Sub New(ByVal strDirRaizConf As String)
        MyBase.New()
        ' Runs on every construction, before the root folder is checked.
        Application.EnableVisualStyles()
        ' Assigned through the property rather than the field so that validation and sub-object
        ' creation both take place.
        DirectorioRaizConf = strDirRaizConf
    End Sub

End Class
