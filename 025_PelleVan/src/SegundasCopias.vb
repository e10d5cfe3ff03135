Imports System
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Proporciona información de configuración de Notarnet para el manejo de segundas copias de archivo.
''' </summary>
Public Class SegundasCopias

#Region " Variables miembro "

    'ver nueva Libreria IVelraNo_3_0_2  'antes VelraNo
    Dim _ntnLibFactory As IVelraNo_3_0_2.ClsFactory = Nothing

    ''' <summary>
    ''' Root of the network configuration files. It is also the folder where SegundasCopias.ini is
    ''' looked for.
    ''' </summary>
    Private _DirectorioRaizConf As String = Nothing 'ruta donde están los archivos de configuración en red
    Private _inisNotarnet As ClsInisNotarnet = Nothing
    Private _iniDatos As ClsIni = Nothing
    Private _carpetas As CarpetasSegundasCopias
    Private _archivos As ArchivosSegundasCopias

#End Region

#Region " Constructores "

    ''' <summary>Constructor</summary>
    Public Sub New()
        MyBase.New()
        ' Only this constructor creates the factory.
        _ntnLibFactory = New IVelraNo_3_0_2.ClsFactory
        Dim strDir_desde_clase As String = ConfigurationPath.GetConfigurationDirectory()
        Me.DirectorioRaizConf = strDir_desde_clase
    End Sub

    ''' <summary>Constructor</summary>
    ''' <param name="strDirRaizConf">
    ''' Ruta de la carpeta en la que se encuentran los archivos de configuración de Notarnet.
    ''' </param>
    Public Sub New(ByVal strDirRaizConf As String)
        MyBase.New()
        ' Must run before any window is created to take effect.
        Application.EnableVisualStyles()
        Me.DirectorioRaizConf = strDirRaizConf
    End Sub

#End Region

#Region "Propiedades"

    ''' <summary>Ruta de la carpeta en la que se encuentran los archivos de configuración de Notarnet.</summary>
    ''' <value>nombre de la ruta de la carpeta en la que se encuentran los archivos de configuración de Notarnet.</value>    
    Public Property DirectorioRaizConf() As String
        Get
            Return _DirectorioRaizConf
        End Get
        Set(ByVal Value As String)
            ' Unlike ClsEnlaceNotarnet, no existence check or log is done here.
            _DirectorioRaizConf = Value
            ' Must come before the carpetas object, whose constructor reads InisNotarnet.
            _inisNotarnet = New ClsInisNotarnet(Value)
            ' Value must not be Nothing, because Path.Combine throws on it.
            _iniDatos = New ClsIni(Path.Combine(Value, "SegundasCopias.ini"))
            _carpetas = New CarpetasSegundasCopias(Me)
            ' Both helpers are rebuilt on every folder change.
            _archivos = New ArchivosSegundasCopias(Me)
        End Set
    End Property

    ''' <summary>Acceso a la información de configuración de Notarnet.</summary>
    Public ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _inisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Acceso al archivo "SegundasCopias.ini".
    ''' </summary>
    Public ReadOnly Property IniDatos() As ClsIni
        Get
            Return _iniDatos
        End Get
    End Property

    ''' <summary>
    ''' Información sobre archivos.
    ''' </summary>
    Public ReadOnly Property Archivos() As ArchivosSegundasCopias
        Get
            Return _archivos
        End Get
    End Property

    ''' <summary>
    ''' Localizaciones de carpetas.
    ''' </summary>
    Public ReadOnly Property Carpetas() As CarpetasSegundasCopias
        Get
            Return _carpetas
        End Get
    End Property

#End Region

End Class
