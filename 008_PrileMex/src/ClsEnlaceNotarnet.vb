Imports IPrileMex

''' <summary>
''' -- ENLACE CON LA CONFIGURACIÓN LOCAL ---
''' Objeto principal de la interfaz de configuración con Notarnet.
''' Proporciona punto de entrada para acceder a otras partes de la configuración.
''' 
'''   Dim db as PrileMex.IPrileMex.IEnlaceLorvivex
'''   db = CreateObject("NotarnetConfig.ClsEnlaceNotarnet")
'''   db.DirectorioRaizConf = El_directorio_raiz_de_notarnet
''' </summary>
<ComClass("BF832F52-0502-444B-84E2-4DB6F95D6669", "3ACDD26A-9DDA-436B-BF44-CE901D6880CE", "B6941304-252B-4607-A740-4CD27B7EEEB8")> _
Public Class ClsEnlaceNotarnet
    Implements IEnlaceLorvivex

    ''' <summary>
    ''' These stay Nothing until DirectorioRaizConf is set. Both constructors set it, so every built
    ''' instance has them filled in.
    ''' </summary>
    Private _Inis As ClsInisNotarnet = Nothing
    Private _Carpetas As ClsCarpetasENotarnet = Nothing
    Private _Archivos As ClsArchivos = Nothing
    Private _Otros As ClsOtrosENotarnet = Nothing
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
    Private _NtnLibFactory As ClsVelraNoFactory = Nothing


    ''' <summary>
    ''' Full display name: the simple name followed by version, culture and public key token,
    ''' separated by commas.
    ''' </summary>
    Public ReadOnly Property AssemblyName() As String Implements IEnlaceLorvivex.AssemblyName
        Get
            Return Reflection.Assembly.GetExecutingAssembly.FullName
        End Get
    End Property

    Public ReadOnly Property Nombre() As String Implements IEnlaceLorvivex.Nombre
        Get
            Dim name As String = Reflection.Assembly.GetExecutingAssembly.FullName
            ' The first comma ends the simple name, so "A, Version=…" gives "A".
            Return name.Substring(0, name.IndexOf(","))
        End Get
    End Property

    ''' <summary>
    ''' Parameterless constructor used by CreateObject. It is the only constructor that creates the
    ''' library factory; through New(String) NtnLibFactory stays Nothing.
    ''' </summary>
    Public Sub New()
        _NtnLibFactory = New ClsVelraNoFactory

        'En lugar de DirectorioRaizConf = Application.StartupPath
        'usare ConfigurationPath.GetConfigurationDirectory() para obtener el EPC
        Dim DirectorioRaizConf As String = ConfigurationPath.GetConfigurationDirectory()

        'Para ClsEnlaceNotarnet new hay que hacer esto, en vez de las acciones que setean inis por http://support.microsoft.com/kb/306636
        Me.DirectorioRaizConf = DirectorioRaizConf
    End Sub

    ''' <summary>
    ''' Visual styles have to be enabled before the first form is shown. The parameterless
    ''' constructor does not do this.
    ''' </summary>
    Public Sub New(ByVal strDirRaizConf As String)
        MyBase.New()
        'Necesario para que los dialogos se vean con el nuevo estilo de Windows (por ej: el botón de limpiar campos)
        System.Windows.Forms.Application.EnableVisualStyles()
        DirectorioRaizConf = strDirRaizConf
    End Sub

    ''' <summary>
    ''' Hidden from COM clients, so only .NET callers can reach it.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)>
    Public ReadOnly Property NtnLibFactory() As ClsVelraNoFactory
        Get
            Return _NtnLibFactory
        End Get
    End Property

    ''' <summary>
    ''' Versión del componente.
    ''' </summary>
    ''' <value>Versión del componente.</value>
    ''' <returns>Cadena con la versión del componente</returns>
    Public ReadOnly Property Version() As String Implements IEnlaceLorvivex.Version
        Get
            ' Versión del contenedor
            Return FileVersionInfo.GetVersionInfo(Me.Path).ProductVersion.Trim
        End Get
    End Property

    ''' <summary>
    ''' ruta del componente.
    ''' </summary>
    ''' <value>Ruta del componente.</value>
    ''' <returns>Cadena con la ruta del componente</returns>
    Public ReadOnly Property Path() As String Implements IEnlaceLorvivex.Path
        Get
            ' Ruta del contenedor
            Return System.Reflection.Assembly.GetExecutingAssembly.Location
        End Get
    End Property


    Private _DirectorioRaizConf As String = Nothing
    '''<summary>
    '''Metodo de acceso a la propiedad
    '''</summary>
    ''' <remarks>
    ''' Si se actualiza InisNotarnet hay que hacerlo tambien aqui
    ''' </remarks>
    Public Property DirectorioRaizConf() As String Implements IEnlaceLorvivex.DirectorioRaizConf
        Get
            Return _DirectorioRaizConf
        End Get
        Set(ByVal value As String)
            ' A missing or unreachable folder is only logged, not rejected. The ini set and every
            ' child object are still built on that path.
            If Not System.IO.Directory.Exists(value) Then
                SimpleLog.Log("El directorio raíz de los archivos de configuración no existe o no es accesible: " & value)
            End If
            ' The ini set is created before the field is assigned. If creation throws, the
            ' previous root folder is kept.
            _Inis = ClsInisNotarnet.NewInisNotarnet(value)
            _DirectorioRaizConf = value

            ' Carpetas, Notarios and Notaria receive this ini instance directly, while the rest
            ' receive Me. So _Inis must already be assigned at this point.
            _Carpetas = New ClsCarpetasENotarnet(_Inis)
            _Archivos = New ClsArchivos(Me)
            _Otros = New ClsOtrosENotarnet(Me)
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

    ''' <summary>
    ''' Internal to the component and hidden from COM. Child objects reach the ini files through it.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As PrileMex.ClsInisNotarnet
        Get
            ' The setter already assigns _Inis, so this fallback only runs while it is still
            ' Nothing. It then uses the current root folder.
            If _Inis Is Nothing Then
                _Inis = ClsInisNotarnet.NewInisNotarnet(DirectorioRaizConf)
            End If
            Return _Inis
        End Get
    End Property

    ''' <summary>
    ''' Metodo de acceso a la propiedad
    ''' </summary>
    Public Property TituloVentana() As String Implements IEnlaceLorvivex.TituloVentana
        Get
            ' Returns an empty string when the section or key is missing.
            Return InisNotarnet.Notarnet.ReadEntry("Título Ventana", "Título", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Título Ventana", "Título", value)
        End Set
    End Property

    ''' <summary>
    ''' Acceso a las propiedades relativas al sistema de ficheros
    ''' </summary>
    Public ReadOnly Property Carpetas() As ICarpetasELorvivex Implements IEnlaceLorvivex.Carpetas
        Get
            ' Each set of DirectorioRaizConf replaces every child object. References taken before
            ' that keep pointing at the previous instances.
            Return _Carpetas
        End Get
    End Property

    ''' <summary>
    ''' Acceso a las propiedades relativas a archivos generales (plantillas de documentos, etc...)
    ''' </summary>
    Public ReadOnly Property Archivos() As IArchivos Implements IEnlaceLorvivex.Archivos
        Get
            Return _Archivos
        End Get
    End Property

    ''' <summary>
    ''' Acceso a las propiedades varias ctacorrientes, sesiones, etc...
    ''' </summary>
    Public ReadOnly Property Otros() As IOtrosENotarnet Implements IEnlaceLorvivex.Otros
        Get
            Return _Otros
        End Get
    End Property

    ''' <summary>
    ''' Acceso a la lista de nombres de Notarios
    ''' </summary>
    Public ReadOnly Property Notarios() As INotarios Implements IEnlaceLorvivex.Notarios
        Get
            Return _Notarios
        End Get
    End Property

    ''' <summary>
    ''' Acceso a los datos de la propia notaría
    ''' </summary>
    Public ReadOnly Property Notaria() As INotaria Implements IEnlaceLorvivex.Notaria
        Get
            Return _Notaria
        End Get
    End Property

    ''' <summary>
    ''' Acceso sencillo a las impresoras y su estado
    ''' </summary>
    Public ReadOnly Property Impresoras() As IImpresoras Implements IEnlaceLorvivex.Impresoras
        Get
            Return _Impresoras
        End Get
    End Property

    Public ReadOnly Property Campos() As IPrileMex.Textos.ICampos Implements IEnlaceLorvivex.Campos
        Get
            Return _Campos
        End Get
    End Property

    ''' <summary>
    ''' Acceso a los datos de importar/exportar
    ''' </summary>
    Public ReadOnly Property ImpExp() As IImpExp Implements IEnlaceLorvivex.ImpExp
        Get
            Return _ImpExp
        End Get
    End Property

    Public ReadOnly Property Verificaciones() As IVerificaciones Implements IEnlaceLorvivex.Verificaciones
        Get
            Return _Verificaciones
        End Get
    End Property

    Public ReadOnly Property ActiveX() As IActiveX Implements IEnlaceLorvivex.ActiveX
        Get
            Return _ActiveX
        End Get
    End Property

    Public ReadOnly Property OVC() As IOVC Implements IEnlaceLorvivex.OVC
        Get
            Return _OVC
        End Get
    End Property

    ''' <summary>
    ''' Método de acceso a CV
    ''' </summary>
    Public ReadOnly Property CV() As ICV Implements IEnlaceLorvivex.CV
        Get
            Return _CV
        End Get
    End Property

    ''' <summary>
    ''' Método de acceso a ConInfo
    ''' </summary>
    Public ReadOnly Property ConInfo() As IConInfo Implements IEnlaceLorvivex.ConInfo
        Get
            Return _ConInfo
        End Get
    End Property

    ''' <summary>
    ''' Método acceso a Indice
    ''' </summary>
    Public ReadOnly Property IndiceUnico() As IIndiceUnico Implements IEnlaceLorvivex.IndiceUnico
        Get
            Return _IndiceUnico
        End Get
    End Property

    ''' <summary>
    ''' Direcciones de imágenes
    ''' </summary>
    Public ReadOnly Property Imagenes() As IImagenes Implements IEnlaceLorvivex.Imagenes
        Get
            Return _Imagenes
        End Get
    End Property

    ''' <summary>
    ''' Acceso a los contadores de impresiones del programa
    ''' </summary>
    Public ReadOnly Property ContadoresImpresion() As IContadoresImpresion Implements IEnlaceLorvivex.ContadoresImpresion
        Get
            Return _ContadoresImpresion
        End Get
    End Property

    ''' <summary>
    ''' Modal: returns only after the dialog is closed. The dialog works on this same instance.
    ''' </summary>
    Public Sub AbrirConfDirectorios() Implements IEnlaceLorvivex.AbrirConfDirectorios
        Using dialogo As New frmConfDirectorios(Me)
            dialogo.ShowDialog()
        End Using
    End Sub
End Class
