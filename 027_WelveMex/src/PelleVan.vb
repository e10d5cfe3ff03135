' Exposes a COM-visible entry point that finds a configuration root directory and builds a set of
' section objects over it, each section reading and writing INI entries. The parameterless
' constructor resolves the root from an INI under the user's application data, falling back to the
' windir environment variable. Every assignment to DirectorioRaizConf checks that the directory
' exists and then rebuilds all section objects with a reference back to the owner.
' ClsUltimoValorUsado and ClsVerificaciones keep that owner and reach INI files only through its
' InisNotarnet property, so they share its current INI holder. Option Compare Text makes string
' comparisons in this file case-insensitive.
Option Compare Text

Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.IO
Imports IBelneTro
Imports WelveMex.Textos

''' <summary>
''' The three GUIDs are the COM class, interface and event identifiers, and registered COM clients
''' depend on them staying fixed.
''' </summary>
<ComClass("08A728D4-04DF-4B4A-8CD5-494884A9109C", "A0C5BB2D-65A6-484B-8318-AAA57E4ACCD2", "0927B2A8-8849-4A58-AC0C-D5F114B0188E")> _
Public Class ClsEnlaceNotarnet
    Implements IWelveMex.ClsEnlaceNotarnet

    ''' <summary>
    ''' Used for COM creation. The root defaults to windir, and a non-blank RutaConfiguracion entry
    ''' in section Configuracion overrides it. For example, an entry of "  D:\Conf  " is trimmed to
    ''' D:\Conf, while a missing or blank entry keeps windir.
    ''' </summary>
    Public Sub New()
        Dim strRutaConfig As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Notarnet\NotarnetComun\NotarnetComun.ini")
        ' If windir is unset this is Nothing, and Directory.Exists(Nothing) returns False, so the
        ' setter throws unless the INI supplies a path.
        Dim strDirectorio As String = Environment.GetEnvironmentVariable("windir")

        If (File.Exists(strRutaConfig)) Then
            ' NtnLibFactory is an auto-property with an initializer, so it already exists when the
            ' constructor body runs.
            Dim strValor As String = NtnLibFactory.NewClsIni(strRutaConfig).ReadEntry("Configuracion", "RutaConfiguracion", "").Trim()
            If (strValor <> "") Then
                strDirectorio = strValor
            End If
        End If

        ' Goes through the property setter, so an invalid path throws here and no instance is
        ' created.
        Me.DirectorioRaizConf = strDirectorio
    End Sub

    ''' <summary>
    ''' Only this overload turns on Windows Forms visual styles. The parameterless constructor does
    ''' not.
    ''' </summary>
    Public Sub New(ByVal strDirRaizConf As String)
        System.Windows.Forms.Application.EnableVisualStyles()
        Me.DirectorioRaizConf = strDirRaizConf
    End Sub

    ''' <summary>
    ''' Hidden from COM clients and used internally only to create INI readers.
    ''' </summary>
    <ComVisible(False)> _
    Public ReadOnly Property NtnLibFactory() As New ClsVelraNoFactory

#Region "Información general del componente"

    Public ReadOnly Property AssemblyName() As String Implements IWelveMex.ClsEnlaceNotarnet.AssemblyName
        Get
            ' Full display name, meaning the simple name followed by comma-separated version,
            ' culture and key token.
            Return System.Reflection.Assembly.GetExecutingAssembly.FullName
        End Get
    End Property


    Public ReadOnly Property Nombre() As String Implements IWelveMex.ClsEnlaceNotarnet.Nombre
        Get
            Dim strNombre As String = System.Reflection.Assembly.GetExecutingAssembly.FullName
            Return strNombre.Substring(0, strNombre.IndexOf(","))
        End Get
    End Property


    Public ReadOnly Property Version() As String Implements IWelveMex.ClsEnlaceNotarnet.Version
        Get
            ' Reads the product version from the file that Path points to, and returns it by
            ' assigning to the property name.
            Version = System.Diagnostics.FileVersionInfo.GetVersionInfo(Path).ProductVersion.Trim
        End Get
    End Property


    Public ReadOnly Property Path() As String Implements IWelveMex.ClsEnlaceNotarnet.Path
        Get
            Return System.Reflection.Assembly.GetExecutingAssembly.Location
        End Get
    End Property

#End Region

#Region "Directorio Raiz Conf"
    ''' <summary>
    ''' Stays Nothing until a constructor assigns the root through the setter.
    ''' </summary>
    Private _DirectorioRaizConf As String = Nothing
    Public Property DirectorioRaizConf() As String Implements IWelveMex.ClsEnlaceNotarnet.DirectorioRaizConf
        Get
            Return _DirectorioRaizConf
        End Get
        Set(ByVal value As String)
            ' The check runs before anything is assigned, so a rejected path leaves the previous
            ' root and section objects untouched.
            If Not System.IO.Directory.Exists(value) Then
                Throw New Exception("El directorio raíz de los archivos de configuración no existe o no es accesible: " & value)
            End If

            ' Assigned before the sections are built, so any section constructor that reads
            ' DirectorioRaizConf sees the new root.
            _DirectorioRaizConf = value

            ' Each assignment replaces every section object. References that callers got from
            ' earlier getters still point to the old instances.
            _Carpetas = New ClsCarpetas(Me)
            _Archivos = New ClsArchivos(Me)
            ' The INI holder is rebuilt with the new root passed in explicitly, rather than
            ' waiting for the lazy getter.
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
            _Campos = New WelveMex.Textos.ClsCampos(Me)
        End Set
    End Property
#End Region

#Region "Inis Notarnet"
    Private _Inis As ClsInisNotarnet = Nothing
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            ' A fallback for when the setter has not yet filled _Inis. Normally the setter has
            ' already replaced it.
            If (_Inis Is Nothing) Then
                _Inis = New ClsInisNotarnet(Me, DirectorioRaizConf)
            End If
            Return _Inis
        End Get
    End Property
#End Region

#Region "Título Ventana"
    Public Property TituloVentana() As String Implements IWelveMex.ClsEnlaceNotarnet.TituloVentana
        Get
            ' Reads key Título in section "Título Ventana" of the Notarnet INI, and returns an
            ' empty string when the key is missing.
            Return Me.InisNotarnet.Notarnet.ReadEntry("Título Ventana", "Título", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.WriteEntry("Título Ventana", "Título", value)
        End Set
    End Property
#End Region

#Region "Secciones"
    ''' <summary>
    ''' The section fields below are filled only by the DirectorioRaizConf setter. Each getter
    ''' returns the instance from the most recent assignment.
    ''' </summary>
    Private _Carpetas As ClsCarpetas = Nothing
    Public ReadOnly Property Carpetas() As IWelveMex.ClsCarpetas Implements IWelveMex.ClsEnlaceNotarnet.Carpetas
        Get
            Return _Carpetas
        End Get
    End Property
    Private _Archivos As ClsArchivos = Nothing
    Public ReadOnly Property Archivos() As IWelveMex.ClsArchivos Implements IWelveMex.ClsEnlaceNotarnet.Archivos
        Get
            Return _Archivos
        End Get
    End Property
    Private _Otros As ClsOtros = Nothing
    Public ReadOnly Property Otros() As IWelveMex.ClsOtros Implements IWelveMex.ClsEnlaceNotarnet.Otros
        Get
            Return _Otros
        End Get
    End Property
    Private _Notarios As ClsNotarios = Nothing
    Public ReadOnly Property Notarios() As IWelveMex.ClsNotarios Implements IWelveMex.ClsEnlaceNotarnet.Notarios
        Get
            Return _Notarios
        End Get
    End Property
    Private _Notaria As ClsNotaria = Nothing
    Public ReadOnly Property Notaria() As IWelveMex.ClsNotaria Implements IWelveMex.ClsEnlaceNotarnet.Notaria
        Get
            Return _Notaria
        End Get
    End Property
    Private _Impresoras As ClsImpresoras = Nothing
    Public ReadOnly Property Impresoras() As IWelveMex.ClsImpresoras Implements IWelveMex.ClsEnlaceNotarnet.Impresoras
        Get
            Return _Impresoras
        End Get
    End Property
    ''' <summary>
    ''' The field holds the WelveMex.Textos implementation but is exposed as the IWelveMex.Textos
    ''' interface type.
    ''' </summary>
    Private _Campos As ClsCampos = Nothing
    Public ReadOnly Property Campos() As IWelveMex.Textos.ClsCampos Implements IWelveMex.ClsEnlaceNotarnet.Campos
        Get
            Return _Campos
        End Get
    End Property
    Private _ImpExp As ClsImpExp = Nothing
    Public ReadOnly Property ImpExp() As IWelveMex.ClsImpExp Implements IWelveMex.ClsEnlaceNotarnet.ImpExp
        Get
            Return _ImpExp
        End Get
    End Property
    Private _Verificaciones As ClsVerificaciones = Nothing
    Public ReadOnly Property Verificaciones() As IWelveMex.ClsVerificaciones Implements IWelveMex.ClsEnlaceNotarnet.Verificaciones
        Get
            Return _Verificaciones
        End Get
    End Property
    Private _ActiveX As ClsActiveX = Nothing
    Public ReadOnly Property ActiveX() As IWelveMex.ClsActiveX Implements IWelveMex.ClsEnlaceNotarnet.ActiveX
        Get
            Return _ActiveX
        End Get
    End Property
    Private _OVC As ClsOVC = Nothing
    Public ReadOnly Property OVC() As IWelveMex.ClsOVC Implements IWelveMex.ClsEnlaceNotarnet.OVC
        Get
            Return _OVC
        End Get
    End Property
    Private _CV As ClsCV = Nothing
    Public ReadOnly Property CV() As IWelveMex.ClsCV Implements IWelveMex.ClsEnlaceNotarnet.CV
        Get
            Return _CV
        End Get
    End Property
    Private _ConInfo As ClsConInfo = Nothing
    Public ReadOnly Property ConInfo() As IWelveMex.ClsConInfo Implements IWelveMex.ClsEnlaceNotarnet.ConInfo
        Get
            Return _ConInfo
        End Get
    End Property
    Private _IndiceUnico As ClsIndiceUnico = Nothing
    Public ReadOnly Property IndiceUnico() As IWelveMex.ClsIndiceUnico Implements IWelveMex.ClsEnlaceNotarnet.IndiceUnico
        Get
            Return _IndiceUnico
        End Get
    End Property
    Private _Imagenes As ClsImagenes = Nothing
    Public ReadOnly Property Imagenes() As IWelveMex.ClsImagenes Implements IWelveMex.ClsEnlaceNotarnet.Imagenes
        Get
            Return _Imagenes
        End Get
    End Property
    Private _ContadoresImpresion As ClsContadoresImpresion = Nothing
    Public ReadOnly Property ContadoresImpresion() As IWelveMex.ClsContadoresImpresion Implements IWelveMex.ClsEnlaceNotarnet.ContadoresImpresion
        Get
            Return _ContadoresImpresion
        End Get
    End Property
#End Region

End Class

<ComClass("AE9E79CA-6913-409D-8691-5714B518E53E", "C7C61344-73DE-41C6-A0F6-2DEEF7934887", "A1F3110C-8F3C-444B-91B0-F43C80D511D8")> _
Public Class ClsUltimoValorUsado
    Implements IWelveMex.ClsUltimoValorUsado

    Private _parent As ClsEnlaceNotarnet = Nothing

#Region "Constructores y destructores"
    ''' <summary>
    ''' Friend, so only code inside this assembly can construct it, always tied to an owner.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        Me._parent = parent
    End Sub
#End Region

#Region "Variables"
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            ' Looks up the owner's holder on each access, so a change of the owner's root is
            ' picked up without rebuilding this object.
            Return Me._parent.InisNotarnet
        End Get
    End Property
#End Region

#Region "Propiedades"
    Public Property CalculadoraFechas_ListaFormato() As String Implements IWelveMex.ClsUltimoValorUsado.CalculadoraFechas_ListaFormato
        Get
            ' Returns an empty string when nothing has been saved yet.
            Return Me.InisNotarnet.ConfLocal.ReadEntry("CalculadoraFechas", "ListaFormato", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.ConfLocal.WriteEntry("CalculadoraFechas", "ListaFormato", value)
        End Set
    End Property
    Public Property PedirFecha_ListaFormato() As String Implements IWelveMex.ClsUltimoValorUsado.PedirFecha_ListaFormato
        Get
            Return Me.InisNotarnet.ConfLocal.ReadEntry("PedirFecha", "ListaFormato", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.ConfLocal.WriteEntry("PedirFecha", "ListaFormato", value)
        End Set
    End Property
#End Region

End Class

<ComClass("06EFCC4D-B3F4-4735-830B-6D23FF32F009", "6AEE0FDE-25B6-42CF-8559-625835197485", "16F508CB-23CC-4E4F-8957-9C9A712ED238")> _
Public Class ClsVerificaciones
    Implements IWelveMex.ClsVerificaciones

#Region "Constructores y destructores"
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        Me._parent = parent
    End Sub
#End Region

#Region "Variables"
    ''' <summary>
    ''' Set once by the constructor. Every property depends on it being non-null.
    ''' </summary>
    Private _parent As ClsEnlaceNotarnet = Nothing
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return Me._parent.InisNotarnet
        End Get
    End Property
#End Region

#Region "Propiedades"

    Public Property FechaRevisarAutonumericos() As String Implements IWelveMex.ClsVerificaciones.FechaRevisarAutonumericos
        Get
            ' Date stored in the general INI, key Fecha in section Revisar-Autonumericos.
            Return Me.InisNotarnet.ConfGeneral.ReadEntry("Revisar-Autonumericos", "Fecha", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.ConfGeneral.WriteEntry("Revisar-Autonumericos", "Fecha", value)
        End Set
    End Property

    Public Property FechaRevisarClavesIndices() As String Implements IWelveMex.ClsVerificaciones.FechaRevisarClavesIndices
        Get
            Return Me.InisNotarnet.ConfGeneral.ReadEntry("Revisar-claves-indices", "Fecha", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.ConfGeneral.WriteEntry("Revisar-claves-indices", "Fecha", value)
        End Set
    End Property

    ''' <summary>
    ''' The class-side name differs from the interface member it implements, FechaOvcLorvivex, so
    ''' callers going through the interface use that name.
    ''' </summary>
    Public Property FechaOvcNotarnet() As String Implements IWelveMex.ClsVerificaciones.FechaOvcLorvivex
        Get
            Return Me.InisNotarnet.ConfGeneral.ReadEntry("OVC-Notarnet", "Fecha", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.ConfGeneral.WriteEntry("OVC-Notarnet", "Fecha", value)
        End Set
    End Property

    Public Property FechaCopiaSeguridadInis() As String Implements IWelveMex.ClsVerificaciones.FechaCopiaSeguridadInis
        Get
            ' Unlike the three dates above, this one lives in the local INI rather than the
            ' general one.
            Return Me.InisNotarnet.ConfLocal.ReadEntry("Copia-Seguridad-Inis", "Fecha", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.ConfLocal.WriteEntry("Copia-Seguridad-Inis", "Fecha", value)
        End Set
    End Property

    Public Property FechaRegistroActiveX() As String Implements IWelveMex.ClsVerificaciones.FechaRegistroActiveX
        Get
            ' Not stored here. It is forwarded to the owner's ActiveX section, so both properties
            ' read and write the same value.
            Return Me._parent.ActiveX.FechaRegistroActiveX
        End Get
        Set(ByVal value As String)
            Me._parent.ActiveX.FechaRegistroActiveX = value
        End Set
    End Property

#End Region

End Class
