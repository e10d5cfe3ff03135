' Acts as the COM-visible root object that locates the configuration root folder and builds one
' helper object per configuration area, each sharing this instance as its parent. Both
' constructors end by assigning DirectorioRaizConf, whose setter checks that the folder exists and
' then rebuilds the helpers, so the helpers and the ini set always match the most recently
' accepted root. Callers reach the helpers through read-only properties that return cached
' instances. A later root change replaces those instances, and references obtained earlier keep
' pointing at the old ones.
Option Compare Text
Option Strict On

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.Windows.Forms
Imports ISollaRa
Imports IBelneTro

''' <summary>
''' The three GUIDs of ComClass are the class, interface and events identifiers that COM clients
''' bind to, so changing them breaks existing registrations.
''' </summary>
<ComClass("AAE95458-2D86-4FA7-8936-DEB6C1D1C2F4", "63D07A4A-C0A2-41A2-B2DA-EB1B433EE477", "B3CD4D86-9DC9-4126-B23D-5407873DCCA3")>
Public Class ClsEnlaceLorvivex
    Implements ISollaRa.ClsEnlaceLorvivex

    Private _DirectorioRaizConf As String = Nothing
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
    Private _Campos As SollaRa.Textos.ClsCampos = Nothing
    ''' <summary>
    ''' Created by a field initializer, which runs before either constructor body, so the
    ''' parameterless constructor can already use it to open LorvivexComun.ini.
    ''' </summary>
    Private _NtnLibFactory As New ClsVelraNoFactory()

    ''' <summary>
    ''' Excluded from COM, so only .NET callers see the factory type.
    ''' </summary>
    <ComVisible(False)>
    Public ReadOnly Property NtnLibFactory As ClsVelraNoFactory
        Get
            Return _NtnLibFactory
        End Get
    End Property

    ''' <summary>
    ''' The root comes from the "RutaConfiguracion" entry of the shared LorvivexComun.ini under
    ''' the user's application data folder. If that file is absent or the entry is blank, the
    ''' root falls back to the Windows folder.
    ''' </summary>
    Public Sub New()
        Dim ArchivoLorvivexComun As String =
            System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
                                   "Lorvivex\LorvivexComun\LorvivexComun.ini")
        ' The Windows folder is read first as the fallback and is replaced only by a non-blank,
        ' trimmed entry, so an entry made of spaces still leaves the Windows folder in place.
        Dim RutaConfiguracion As String = Environment.GetEnvironmentVariable("windir")
        Dim NComunIni As ClsIni
        If File.Exists(ArchivoLorvivexComun) Then
            NComunIni = NtnLibFactory.NewClsIni(ArchivoLorvivexComun)
            Dim s As String = NComunIni.ReadEntry("Configuracion", "RutaConfiguracion", "").Trim()
            If s <> "" Then
                RutaConfiguracion = s
            End If
        End If
        ' Going through the property setter means that a root which does not exist, including the
        ' fallback, makes construction throw instead of leaving the helpers unset.
        DirectorioRaizConf = RutaConfiguracion
    End Sub


    Public Sub New(ByVal strDirRaizConf As String)
        ' Only this constructor turns on Windows Forms visual styles; the parameterless one does
        ' not, and this one takes the root as given without reading LorvivexComun.ini.
        Application.EnableVisualStyles()
        DirectorioRaizConf = strDirRaizConf
    End Sub

    Public ReadOnly Property AssemblyName() As String Implements ISollaRa.ClsEnlaceLorvivex.AssemblyName
        Get
            Return Assembly.GetExecutingAssembly().FullName
        End Get
    End Property

    Public ReadOnly Property Nombre() As String Implements ISollaRa.ClsEnlaceLorvivex.Nombre
        Get
            Dim s As String = Assembly.GetExecutingAssembly().FullName
            ' Keeps the text before the first comma of the full name, e.g. "X, Version=...,
            ' Culture=neutral" gives "X".
            Return s.Substring(0, s.IndexOf(","))
        End Get
    End Property

    Public ReadOnly Property Version() As String Implements ISollaRa.ClsEnlaceLorvivex.Version
        Get
            ' Reads the product version from the file the assembly was loaded from, with
            ' surrounding spaces removed.
            Return FileVersionInfo.GetVersionInfo(Path).ProductVersion.Trim()
        End Get
    End Property

    Public ReadOnly Property Path() As String Implements ISollaRa.ClsEnlaceLorvivex.Path
        Get
            Return Assembly.GetExecutingAssembly().Location
        End Get
    End Property

    Public Property DirectorioRaizConf() As String Implements ISollaRa.ClsEnlaceLorvivex.DirectorioRaizConf
        Get
            Return _DirectorioRaizConf
        End Get
        Set(ByVal value As String)
            ' The existence check comes first, so a rejected value throws before any field
            ' changes, and the previous root and helpers stay in place.
            If Directory.Exists(value) Then
                ' The root is stored before the helpers are built, so any helper that reads it
                ' through Me sees the new value. Helpers are built in this order, so a helper
                ' constructor that reads a later helper through the parent gets the old instance,
                ' or Nothing on the first assignment. _Carpetas and _Archivos are built before
                ' _Inis, so they would likewise reach the previous ini set.
                _DirectorioRaizConf = value
                _Carpetas = New ClsCarpetas(Me)
                _Archivos = New ClsArchivos(Me)
                _Inis = New ClsInisNotarnet(Me, value)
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
            Else
                Throw New Exception(
                    "El directorio raíz de los archivos de configuración no existe o no es accesible: " & value)
            End If
        End Set
    End Property

    <ComVisible(False)>
    Friend ReadOnly Property InisLorvivex() As ClsInisNotarnet
        Get
            ' Creates the ini set on demand from the current root when none exists yet; the root
            ' setter normally replaces it directly.
            If _Inis Is Nothing Then
                _Inis = New ClsInisNotarnet(Me, DirectorioRaizConf)
            End If
            Return _Inis
        End Get
    End Property

    Public Property TituloVentana() As String Implements ISollaRa.ClsEnlaceLorvivex.TituloVentana
        Get
            ' Stored in the Notarnet ini under section "Título Ventana", key "Título"; an absent
            ' entry reads as an empty string.
            Return InisLorvivex.Notarnet.ReadEntry("Título Ventana", "Título", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("Título Ventana", "Título", value)
        End Set
    End Property

    Public ReadOnly Property Carpetas() As ISollaRa.ClsCarpetas _
        Implements ISollaRa.ClsEnlaceLorvivex.Carpetas
        Get
            ' Like the other helper getters below, returns the instance built by the last accepted
            ' DirectorioRaizConf assignment rather than a new one per call.
            Return _Carpetas
        End Get
    End Property

    Public ReadOnly Property Archivos() As ISollaRa.ClsArchivos _
        Implements ISollaRa.ClsEnlaceLorvivex.Archivos
        Get
            Return _Archivos
        End Get
    End Property

    Public ReadOnly Property Otros() As ISollaRa.ClsOtros _
        Implements ISollaRa.ClsEnlaceLorvivex.Otros
        Get
            Return _Otros
        End Get
    End Property

    Public ReadOnly Property Notarios() As ISollaRa.ClsNotarios _
        Implements ISollaRa.ClsEnlaceLorvivex.Notarios
        Get
            Return _Notarios
        End Get
    End Property

    Public ReadOnly Property Notaria() As ISollaRa.ClsNotaria _
        Implements ISollaRa.ClsEnlaceLorvivex.Notaria
        Get
            Return _Notaria
        End Get
    End Property

    Public ReadOnly Property Impresoras() As ISollaRa.ClsImpresoras _
        Implements ISollaRa.ClsEnlaceLorvivex.Impresoras
        Get
            Return _Impresoras
        End Get
    End Property

    Public ReadOnly Property Campos() As ISollaRa.Textos.ClsCampos _
        Implements ISollaRa.ClsEnlaceLorvivex.Campos
        Get
            Return _Campos
        End Get
    End Property

    Public ReadOnly Property ImpExp() As ISollaRa.ClsImpExp _
        Implements ISollaRa.ClsEnlaceLorvivex.ImpExp
        Get
            Return _ImpExp
        End Get
    End Property

    Public ReadOnly Property Verificaciones() As ISollaRa.ClsVerificaciones _
        Implements ISollaRa.ClsEnlaceLorvivex.Verificaciones
        Get
            Return _Verificaciones
        End Get
    End Property

    Public ReadOnly Property ActiveX() As ISollaRa.ClsActiveX _
        Implements ISollaRa.ClsEnlaceLorvivex.ActiveX
        Get
            Return _ActiveX
        End Get
    End Property

    Public ReadOnly Property OVC() As ISollaRa.ClsOVC _
        Implements ISollaRa.ClsEnlaceLorvivex.OVC
        Get
            Return _OVC
        End Get
    End Property

    Public ReadOnly Property CV() As ISollaRa.ClsCV _
        Implements ISollaRa.ClsEnlaceLorvivex.CV
        Get
            Return _CV
        End Get
    End Property

    Public ReadOnly Property ConInfo() As ISollaRa.ClsConInfo _
        Implements ISollaRa.ClsEnlaceLorvivex.ConInfo
        Get
            Return _ConInfo
        End Get
    End Property

    Public ReadOnly Property IndiceUnico() As ISollaRa.ClsIndiceUnico _
        Implements ISollaRa.ClsEnlaceLorvivex.IndiceUnico
        Get
            Return _IndiceUnico
        End Get
    End Property

    Public ReadOnly Property Imagenes() As ISollaRa.ClsImagenes _
        Implements ISollaRa.ClsEnlaceLorvivex.Imagenes
        Get
            Return _Imagenes
        End Get
    End Property

    Public ReadOnly Property ContadoresImpresion() As ISollaRa.ClsContadoresImpresion _
        Implements ISollaRa.ClsEnlaceLorvivex.ContadoresImpresion
        Get
            Return _ContadoresImpresion
        End Get
    End Property

End Class
