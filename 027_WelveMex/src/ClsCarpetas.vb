Option Compare Text

Imports System.IO

''' <summary>
''' The folders section of the root: hands on the folder groups of this library and the folders
''' that its other sections ask for, each read from and written to its key of Notarnet.ini at once.
''' </summary>
<ComClass()> _
Public Class ClsCarpetas
    Implements IWelveMex.ClsCarpetas

    ''' <summary>
    ''' Every INI-backed property below reads through this parent's InisNotarnet, and the five
    ''' folder groups are built from the same parent.
    ''' </summary>
    Private _parent As ClsEnlaceNotarnet = Nothing

    ''' <summary>
    ''' The five folder groups are created once in the constructor and never replaced, so each
    ''' property below hands out the same instance on every call.
    ''' </summary>
    Private _CarpetasDocUni As ClsCarpetasDocUni = Nothing
    Private _CarpetasParrafos As ClsCarpetasParrafos = Nothing
    Private _CarpetasModelos As ClsCarpetasModelos = Nothing
    Private _AdmDir As ClsAdministradorDirectorios = Nothing
    Private _CarpetasInstalar As ClsCarpetasInstalar = Nothing

    ''' <summary>
    ''' Each group gets the shared parent rather than this object, so it reaches the same INI files
    ''' that the properties here use.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        Me._parent = parent
        _CarpetasDocUni = New ClsCarpetasDocUni(parent)
        _CarpetasParrafos = New ClsCarpetasParrafos(parent)
        _CarpetasModelos = New ClsCarpetasModelos(parent)
        _AdmDir = New ClsAdministradorDirectorios(parent)
        _CarpetasInstalar = New ClsCarpetasInstalar(parent)
    End Sub

    ''' <summary>
    ''' Kept out of the COM interface, because it is only the route to the INI files for the
    ''' properties of this class.
    ''' </summary>
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' The stored group is returned typed as its COM interface, so COM clients see only that
    ''' interface's members.
    ''' </summary>
    Public ReadOnly Property DocUni() As IWelveMex.ClsCarpetasDocUni Implements IWelveMex.ClsCarpetas.DocUni
        Get
            Return _CarpetasDocUni
        End Get
    End Property

    Public ReadOnly Property Parrafos() As IWelveMex.ClsCarpetasParrafos Implements IWelveMex.ClsCarpetas.Parrafos
        Get
            Return _CarpetasParrafos
        End Get
    End Property

    Public ReadOnly Property Modelos() As IWelveMex.ClsCarpetasModelos Implements IWelveMex.ClsCarpetas.Modelos
        Get
            Return _CarpetasModelos
        End Get
    End Property

    Public ReadOnly Property AdministradorDirectorios() As IWelveMex.ClsAdministradorDirectorios Implements IWelveMex.ClsCarpetas.AdministradorDirectorios
        Get
            Return _AdmDir
        End Get
    End Property

    Public ReadOnly Property Instalar() As IWelveMex.ClsCarpetasInstalar Implements IWelveMex.ClsCarpetas.Instalar
        Get
            Return _CarpetasInstalar
        End Get
    End Property

    ''' <summary>
    ''' The parent of the data folder: Datos "C:\Not\Datos" gives "C:\Not". An empty Datos gives
    ''' "".
    ''' </summary>
    Public ReadOnly Property RaizServidor() As String Implements IWelveMex.ClsCarpetas.RaizServidor
        Get
            ' Directory.GetParent throws on an empty string, so a missing rutadatos key is turned
            ' into "" here. Datos is read twice, and each read goes to the INI file.
            If String.IsNullOrEmpty(Me.Datos) Then Return ""
            ' A trailing separator changes the result: "C:\Not\Datos\" gives "C:\Not\Datos" rather
            ' than "C:\Not".
            Return Directory.GetParent(Me.Datos).FullName
        End Get
    End Property

    Public Property Datos() As String Implements IWelveMex.ClsCarpetas.Datos
        Get
            ' There is no caching, so a value written to the file is seen on the next read. A
            ' missing key gives "", and RaizServidor and the database paths built from Datos then
            ' come out relative.
            Return Me.InisNotarnet.Notarnet.ReadEntry("Otros", "rutadatos", "")
        End Get
        Set(ByVal value As String)
            ' The value is written as given, with no check that the folder exists and nothing
            ' created.
            Me.InisNotarnet.Notarnet.WriteEntry("Otros", "rutadatos", value)
        End Set
    End Property

    Public Property Gestion() As String Implements IWelveMex.ClsCarpetas.Gestion
        Get
            ' The station and file databases in ClsArchivos are built from this folder.
            Return Me.InisNotarnet.Notarnet.ReadEntry("Otros", "RutaGestion", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.WriteEntry("Otros", "RutaGestion", value)
        End Set
    End Property

    Public Property Fax() As String Implements IWelveMex.ClsCarpetas.Fax
        Get
            ' Fax is the base of both Peticiones and Remisiones, so changing it moves both.
            Return Me.InisNotarnet.Notarnet.ReadEntry("Otros", "RutaFax", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.WriteEntry("Otros", "RutaFax", value)
        End Set
    End Property

    ''' <summary>
    ''' Stored under the key "rutaconsejo".
    ''' </summary>
    Public Property Textos() As String Implements IWelveMex.ClsCarpetas.Textos
        Get
            Return Me.InisNotarnet.Notarnet.ReadEntry("Otros", "rutaconsejo", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.WriteEntry("Otros", "rutaconsejo", value)
        End Set
    End Property

    Public Property DocumentosPreparacion() As String Implements IWelveMex.ClsCarpetas.DocumentosPreparacion
        Get
            ' ConstruirNombreDocPrep appends its file name to this folder unchanged.
            Return Me.InisNotarnet.Notarnet.ReadEntry("Otros", "RutaDocumentosPreparacion", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.WriteEntry("Otros", "RutaDocumentosPreparacion", value)
        End Set
    End Property

    ''' <summary>
    ''' The Peticion subfolder of Fax, or "" while it does not exist.
    ''' </summary>
    Public ReadOnly Property Peticiones() As String Implements IWelveMex.ClsCarpetas.Peticiones
        Get
            ' When Fax is empty the path is just "Peticion", and Directory.Exists then tests it
            ' against the current working directory.
            Dim strPath As String = Path.Combine(Me.Fax, "Peticion")
            ' The folder must already exist on disk. Nothing here creates it, so callers get ""
            ' until it does.
            If Directory.Exists(strPath) Then
                Return strPath
            End If
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' The Remision subfolder of Fax, or "" while it does not exist.
    ''' </summary>
    Public ReadOnly Property Remisiones() As String Implements IWelveMex.ClsCarpetas.Remisiones
        Get
            ' Same rule as Peticiones: with an empty Fax this tests "Remision" relative to the
            ' working directory.
            Dim strPath As String = Path.Combine(Me.Fax, "Remision")
            If Directory.Exists(strPath) Then
                Return strPath
            End If
            Return ""
        End Get
    End Property

    Public ReadOnly Property ArchivosAdicionales() As String Implements IWelveMex.ClsCarpetas.ArchivosAdicionales
        Get
            ' Unlike Peticiones and Remisiones, there is no existence check, so this path is
            ' returned even when the folder is absent.
            Return Path.Combine(Me.Instalar.Raiz, "Archivos_Adicionales")
        End Get
    End Property

    Public ReadOnly Property OVC() As String Implements IWelveMex.ClsCarpetas.OVC
        Get
            ' This is nested under ArchivosAdicionales, so it follows Instalar.Raiz and is also
            ' returned without checking that it exists.
            Return Path.Combine(ArchivosAdicionales, "OVC")
        End Get
    End Property

End Class
