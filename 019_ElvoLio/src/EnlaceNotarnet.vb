' Entry point that COM clients create to reach the configuration. The constructor requires an
' existing root folder, and setting that root builds a fresh settings object and then one instance
' of every sub-object, each handed this link. Sub-objects read settings back through this link's
' InisNotarnet on each call, so changing the root redirects them too. The read-only properties
' only return the instances built by the last successful set. The name, version and path come from
' the application info.
Option Explicit On
Option Strict On
Partial Public Class EnlaceNotarnet

#Region "Propiedades del objeto"

    Private _DirectorioRaizConf As String = Nothing

#Region "Sub objetos"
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

    Private _Campos As ElvoLio.Textos.ClsCampos = Nothing
#End Region

#End Region


    ''' <summary>
    ''' This parameterless constructor uses the windir environment variable as the root. If that
    ''' variable is unset, GetEnvironmentVariable returns Nothing, Directory.Exists returns False
    ''' and construction throws.
    ''' </summary>
    Public Sub New()
        Me.New(System.Environment.GetEnvironmentVariable("windir"))
    End Sub
    Public Sub New(ByVal strDirRaizConf As String)
        MyBase.New()
        ' Turns on visual styles for Windows Forms created later in this process. It runs before
        ' the root is set, so it takes effect even if that set throws.
        Application.EnableVisualStyles()
        Me.DirectorioRaizConf = strDirRaizConf
    End Sub


#Region "Propiedades de la Clase"

    Public ReadOnly Property Nombre() As String
        Get
            Return My.Application.Info.AssemblyName
        End Get
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return My.Application.Info.Version.ToString
        End Get
    End Property

    Public ReadOnly Property [Path]() As String
        Get
            ' Builds the path of a .dll named after the assembly in the assembly's directory:
            ' directory C:\App and name ElvoLio give C:\App\ElvoLio.dll.
            Return System.IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName) & ".dll"
        End Get
    End Property

    Public Property DirectorioRaizConf() As String
        Get
            Return _DirectorioRaizConf
        End Get
        Set(ByVal strDirectorioRaizConf As String)
            ' Checked first, so a missing or inaccessible folder throws before any field is
            ' replaced, which leaves the previous root and sub-objects in place.
            If System.IO.Directory.Exists(strDirectorioRaizConf) = False Then
                Throw New Exception("El directorio raíz de los archivos de configuración no existe o no es accesible: " & strDirectorioRaizConf)
            End If
            _DirectorioRaizConf = strDirectorioRaizConf
            ' The settings object is built before the sub-objects because they reach settings
            ' through this link. Each set discards and rebuilds all of them, so references callers
            ' took earlier are no longer the ones these properties return.
            _Inis = New ClsInisNotarnet(strDirectorioRaizConf)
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

#Region "Sub objetos"
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            ' Creates the settings object from the stored root as a fallback. After a successful
            ' constructor _Inis is already set, so this branch matters only while the field is
            ' still Nothing.
            If (_Inis Is Nothing) Then
                _Inis = New ClsInisNotarnet(DirectorioRaizConf)
            End If
            Return _Inis
        End Get
    End Property

    Public Property TituloVentana() As String
        Get
            ' The title is stored in the Notarnet settings under section Título Ventana with key
            ' Título, and it is read or written on each access.
            Return InisNotarnet.Notarnet.ReadEntry("Título Ventana", "Título", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Título Ventana", "Título", value)
        End Set
    End Property

#Region "Configurar Notarnet"
    ''' <summary>
    ''' These accessors return the instance created by the last DirectorioRaizConf set and never
    ''' create one themselves.
    ''' </summary>
    Public ReadOnly Property Carpetas() As ClsCarpetas
        Get
            Return _Carpetas
        End Get
    End Property

    Public ReadOnly Property Archivos() As ClsArchivos
        Get
            Return _Archivos
        End Get
    End Property
    Public ReadOnly Property Otros() As ClsOtros
        Get
            Return _Otros
        End Get
    End Property
    Public ReadOnly Property Notarios() As ClsNotarios
        Get
            Return _Notarios
        End Get
    End Property
    Public ReadOnly Property Notaria() As ClsNotaria
        Get
            Return _Notaria
        End Get
    End Property
    Public ReadOnly Property Impresoras() As ClsImpresoras
        Get
            Return _Impresoras
        End Get
    End Property
    Public ReadOnly Property Campos() As ElvoLio.Textos.ClsCampos
        Get
            Return _Campos
        End Get
    End Property
#End Region

#Region "Configurar Asistentes"
    Public ReadOnly Property ImpExp() As ClsImpExp
        Get
            Return _ImpExp
        End Get
    End Property

    Public ReadOnly Property Verificaciones() As ClsVerificaciones
        Get
            Return _Verificaciones
        End Get
    End Property

    Public ReadOnly Property ActiveX() As ClsActiveX
        Get
            Return _ActiveX
        End Get
    End Property

    Public ReadOnly Property OVC() As ClsOVC
        Get
            Return _OVC
        End Get
    End Property

    Public ReadOnly Property CV() As ClsCV
        Get
            Return _CV
        End Get
    End Property

    Public ReadOnly Property ConInfo() As ClsConInfo
        Get
            Return _ConInfo
        End Get
    End Property

    Public ReadOnly Property IndiceUnico() As ClsIndiceUnico
        Get
            Return _IndiceUnico
        End Get
    End Property


#End Region

    Public ReadOnly Property Imagenes() As ClsImagenes
        Get
            Return _Imagenes
        End Get
    End Property

    Public ReadOnly Property ContadoresImpresion() As ClsContadoresImpresion
        Get
            Return _ContadoresImpresion
        End Get
    End Property

#End Region

#End Region ' Propiedades de la Clase


End Class
