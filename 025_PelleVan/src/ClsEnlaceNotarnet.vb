' Root object of the library: it holds the configuration folder and builds one ini accessor from
' it. Every feature object (folders, files, notaries, printers, ActiveX, image and others) is
' built against that accessor and exposed read-only. Setting DirectorioRaizConf rebuilds all of
' them at once, so references taken earlier keep pointing to the previous ini set. Some feature
' objects receive the ini accessor directly and others receive this object and reach the ini and
' folders through it. The two constructors differ: only the parameterless one creates the
' IVelraNo_3_0_2 factory, and only the other enables visual styles.
#Region " Imports "

Imports System
Imports System.Windows.Forms

#End Region


Public Class ClsEnlaceNotarnet

#Region " Variables miembro "

    'ver nueva Libreria IVelraNo_3_0_2  'antes VelraNo
    Dim _ntnLibFactory As IVelraNo_3_0_2.ClsFactory = Nothing

    Private _DirectorioRaizConf As String = Nothing 'ruta donde están los archivos de configuración en red (antes puntonet)
    ''' <summary>
    ''' Shared ini accessor, handed directly to the folders, notaries and notary-office objects and
    ''' reached by the rest through InisNotarnet.
    ''' </summary>
    Private _Inis As ClsInisNotarnet = Nothing
    Private _Carpetas As ClsCarpetasENotarnet = Nothing
    Private _Archivos As ClsArchivos = Nothing
    Private _Otros As ClsOtrosELorvivex = Nothing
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

#End Region

#Region " Constructores "

    ''' <summary>Constructor</summary>
    Public Sub New()
        MyBase.New()
        ' Created only in this constructor; for objects built with the path constructor
        ' NtnLibFactory returns Nothing.
        _ntnLibFactory = New IVelraNo_3_0_2.ClsFactory
        Dim strDir_desde_clase As String = ConfigurationPath.GetConfigurationDirectory()
        ' Assigned through the property, not the field, so the setter builds the ini accessor and
        ' every feature object.
        Me.DirectorioRaizConf = strDir_desde_clase
    End Sub

    ''' <summary>Constructor</summary>
    ''' <param name="strDirRaizConf">
    ''' Ruta de la carpeta en la que se encuentran los archivos de configuración de Notarnet.
    ''' </param>
    Public Sub New(ByVal strDirRaizConf As String)
        MyBase.New()
        ' Visual styles must be enabled before any window is created to take effect, and only this
        ' constructor does it.
        Application.EnableVisualStyles()
        Me.DirectorioRaizConf = strDirRaizConf
    End Sub

#End Region

#Region " Propiedades "

    ''' <summary>Nombre completo del ensamblado (DLL)</summary>
    Public ReadOnly Property AssemblyName() As String
        Get
            Return System.Reflection.Assembly.GetExecutingAssembly.FullName
        End Get
    End Property

    ''' <summary>Nombre del ensamblado (DLL) sin extensión</summary>
    Public ReadOnly Property Nombre() As String
        Get
            Dim s As String = System.Reflection.Assembly.GetExecutingAssembly.FullName
            ' FullName has the form "Name, Version=..., Culture=..., PublicKeyToken=...", so the
            ' text before the first comma is the simple name.
            Return s.Substring(0, s.IndexOf(","))
        End Get
    End Property

    ''' <summary>Version del ensamblado (DLL)</summary>
    Public ReadOnly Property Version() As String
        Get
            ' Reads the product version resource of the file at Path, with surrounding spaces
            ' removed.
            Return System.Diagnostics.FileVersionInfo.GetVersionInfo(Me.Path).ProductVersion.Trim
        End Get
    End Property

    ''' <summary>Ruta y nombre de archivo del ensamblado (DLL) </summary>
    Public ReadOnly Property Path() As String
        Get
            Return System.Reflection.Assembly.GetExecutingAssembly.Location
        End Get
    End Property

    ''' <summary>Ruta de la carpeta en la que se encuentran los archivos de configuración de Notarnet.</summary>
    ''' <value>nombre de la ruta de la carpeta en la que se encuentran los archivos de configuración de Notarnet.</value>
    Public Property DirectorioRaizConf() As String
        Get
            Return _DirectorioRaizConf
        End Get
        Set(ByVal Value As String)
            ' A missing folder is only logged. The setter still builds everything with that path,
            ' so failures appear later, on ini reads.
            If Not System.IO.Directory.Exists(Value) Then
                SimpleLog.Log("El directorio raíz de los archivos de configuración no existe o no es accesible: " & Value)
            End If
            ' Built first because the constructors below either take _Inis directly or call back
            ' into this object for it; moving it later would hand them Nothing or the previous
            ' set.
            _Inis = ClsInisNotarnet.NewInisNotarnet(Value)
            _DirectorioRaizConf = Value
            ' Each assignment replaces every feature object, discarding the old ones and any state
            ' they held.
            _Carpetas = New ClsCarpetasENotarnet(_Inis)
            _Archivos = New ClsArchivos(Me)
            _Otros = New ClsOtrosELorvivex(Me)
            _Notarios = New ClsNotarios(_Inis)
            _Notaria = New ClsNotaria(_Inis)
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

    ''' <summary>Acceso a los archivos ini de Notarnet</summary>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            ' Both constructors assign DirectorioRaizConf, which fills _Inis, so this branch runs
            ' only if NewInisNotarnet returned Nothing.
            If _Inis Is Nothing Then
                _Inis = ClsInisNotarnet.NewInisNotarnet(Me.DirectorioRaizConf)
            End If
            Return _Inis
        End Get
    End Property

    ''' <summary>Factory class de la librería IVelraNo_3_0_2</summary>
    Public ReadOnly Property NtnLibFactory() As IVelraNo_3_0_2.ClsFactory
        Get
            Return _ntnLibFactory
        End Get
    End Property

    ''' <summary>TituloVentana</summary>
    ''' <remarks>ini := Notarnet Título Ventana 'Título' </remarks>
    Public Property TituloVentana() As String
        Get
            ' Stored in the Notarnet ini, section "Título Ventana", key "Título"; empty when
            ' absent.
            Return Me.InisNotarnet.Notarnet.ReadEntry("Título Ventana", "Título", "")
        End Get
        Set(ByVal Value As String)
            Me.InisNotarnet.Notarnet.WriteEntry("Título Ventana", "Título", Value)
        End Set
    End Property

    ''' <summary>Carpetas</summary>
    Public ReadOnly Property Carpetas() As ClsCarpetasENotarnet
        Get
            ' Returns the instance built by the latest DirectorioRaizConf assignment; the same
            ' holds for each feature property below.
            Return _Carpetas
        End Get
    End Property

    ''' <summary>Archivos</summary>
    Public ReadOnly Property Archivos() As ClsArchivos
        Get
            Return _Archivos
        End Get
    End Property

    ''' <summary>Otros accesos directos</summary>
    Public ReadOnly Property Otros() As ClsOtrosELorvivex
        Get
            Return _Otros
        End Get
    End Property

    ''' <summary>Notarios</summary>
    Public ReadOnly Property Notarios() As ClsNotarios
        Get
            Return _Notarios
        End Get
    End Property

    ''' <summary>Notaria</summary>
    Public ReadOnly Property Notaria() As ClsNotaria
        Get
            Return _Notaria
        End Get
    End Property

    ''' <summary>Impresoras</summary>
    Public ReadOnly Property Impresoras() As ClsImpresoras
        Get
            Return _Impresoras
        End Get
    End Property

    ''' <summary>Campos comunes</summary>
    Public ReadOnly Property Campos() As Textos.ClsCampos
        Get
            Return _Campos
        End Get
    End Property

    ''' <summary>Importar exportar</summary>
    Public ReadOnly Property ImpExp() As ClsImpExp
        Get
            Return _ImpExp
        End Get
    End Property

    ''' <summary>Fechas de las últimas comprobaciones.</summary>
    Public ReadOnly Property Verificaciones() As ClsVerificaciones
        Get
            Return _Verificaciones
        End Get
    End Property

    ''' <summary>ActiveX</summary>
    Public ReadOnly Property ActiveX() As ClsActiveX
        Get
            Return _ActiveX
        End Get
    End Property

    ''' <summary>OVC</summary>
    Public ReadOnly Property OVC() As ClsOVC
        Get
            Return _OVC
        End Get
    End Property

    ''' <summary>Catastro Virtual(CV)</summary>
    Public ReadOnly Property CV() As ClsCV
        Get
            Return _CV
        End Get
    End Property

    ''' <summary>Con Información(ConInfo)</summary>
    Public ReadOnly Property ConInfo() As ClsConInfo
        Get
            Return _ConInfo
        End Get
    End Property

    ''' <summary>Indice Único(IU)</summary>
    Public ReadOnly Property IndiceUnico() As ClsIndiceUnico
        Get
            Return _IndiceUnico
        End Get
    End Property

    ''' <summary>Imagenes</summary>
    Public ReadOnly Property Imagenes() As ClsImagenes
        Get
            Return _Imagenes
        End Get
    End Property

    ''' <summary>ContadoresImpresion</summary>
    Public ReadOnly Property ContadoresImpresion() As ClsContadoresImpresion
        Get
            Return _ContadoresImpresion
        End Get
    End Property

#End Region

    ''' <summary>Abre el formulario de configuración de directorios</summary>
    Public Sub AbrirConfDirectorios()
        ' Shown modally, so this call returns only after the form is closed; the form receives
        ' this object to work with.
        Dim f As New frmConfDirectorios(Me)
        f.ShowDialog()
    End Sub

End Class
