Option Compare Text

Imports System.Globalization
Imports System.IO
Imports System.Security
Imports System.Runtime.InteropServices

''' <summary>
''' <para>Clase para proporcionar rutas de archivos de uso general, por los programas de Notarnet.</para>
''' <para>Pertenencia a Notarnet: ENotarnet (NotarnetConfig):ClsNotarnetConfig => CnNotarnet(OtrosIni) => Notarnet(Otros)</para>
''' <para>Proporciona la localización por defecto de ficheros cuyos nombres no pueden cambiar entre ordenadores, bases de datos, etc...</para>
''' </summary>
''' <remarks></remarks>
<Microsoft.VisualBasic.ComClass(ClsArchivos.ClassId, ClsArchivos.InterfaceId, ClsArchivos.EventsId)> _
Public Class ClsArchivos
    Implements IPrileMex.IArchivos
#Region "Com Interop"
    ''' <summary>
    ''' These identifiers fix the COM class, events and interface. Registered clients depend on
    ''' them, so they must not change.
    ''' </summary>
    Public Const ClassId As String = "E9CD84EC-5CE5-4271-9F35-D067B054B371"
    Public Const EventsId As String = "59FB0002-96D8-4D5F-AF1C-6469137D43BE"
    Public Const InterfaceId As String = "F5213C61-6BA8-4AEC-86BA-A124FEB5BC27"
#End Region

#Region "PROPIEDADES PRIVADAS"

    Private ReadOnly _parent As ClsEnlaceNotarnet

    ''' <summary>
    ''' Crea el objeto de archivos del enlace indicado
    ''' </summary>
    ''' <param name="parent">El objeto de enlace al que pertenece</param>
    ''' <remarks></remarks>
    Friend Sub New(parent As ClsEnlaceNotarnet)
        _parent = parent
        ' One locator is created per object and reused by every read of Mdw.
        _mdbLocator = New ClsMdwLocator
    End Sub

    <ComVisible(False)>
    Friend ReadOnly Property InisNotarnet As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

#End Region
#Region "general"

    <ComVisible(False)>
    Public ReadOnly Property NtnLibFactory As ClsVelraNoFactory
        Get
            Return _parent.NtnLibFactory
        End Get
    End Property

#End Region
#Region "datos programa notarnet contable->contabilidad(Notarnet)"

    ''' <summary>
    ''' Archivo de gestión de programas 2000
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property Estacion() As String Implements IPrileMex.IArchivos.Estacion
        Get
            ' The path is built on each read from the current Gestion folder; only the file
            ' name is fixed.
            Return Path.Combine(_parent.Carpetas.Gestion, "Estacion.2000.mdb")
        End Get
    End Property

    ''' <summary>
    ''' Base de datos de expedientes en la carpeta de gestión
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property ExpedientesMdb() As String Implements IPrileMex.IArchivos.ExpedientesMdb
        Get
            Return Path.Combine(_parent.Carpetas.Gestion, "Expedien.mdb")
        End Get
    End Property

#End Region
#Region "datos de iniofic (Notarnet)"

    ''' <summary>
    ''' Bases de datos del notario en el servidor
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property NotarioMdb() As String Implements IPrileMex.IArchivos.NotarioMdb
        Get
            ' The server databases sit in the Datos folder under fixed names, so renaming a
            ' file on disk breaks these paths.
            Return Path.Combine(_parent.Carpetas.Datos, "Notario.mdb")
        End Get
    End Property

    ''' <summary>
    ''' Obtiene la localización de la base de datos para los programas de Contabilidad
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property ContabilidadMdb() As String Implements IPrileMex.IArchivos.ContabilidadMdb
        Get
            Return Path.Combine(_parent.Carpetas.Datos, "Contabilidad.mdb")
        End Get
    End Property

    ''' <summary>
    ''' Fichero consolidado de configuración general
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property NotarnetConfigMdb() As String Implements IPrileMex.IArchivos.NotarnetConfigMdb
        Get
            Return Path.Combine(_parent.Carpetas.Datos, "NotarnetConfig.mdb")
        End Get
    End Property

    ReadOnly Property BuzonMdb As String Implements IPrileMex.IArchivos.BuzonMdb
        Get
            Return Path.Combine(_parent.Carpetas.Datos, "Buzon.mdb")
        End Get
    End Property

    Private ReadOnly _mdbLocator As ClsMdwLocator
    ReadOnly Property Mdw As String Implements IPrileMex.IArchivos.Mdw
        Get
            ' The locator works out the location from the server root on every read, and
            ' nothing is stored here.
            Return _mdbLocator.GetMdwLocation(_parent.Carpetas.RaizServidor)
        End Get
    End Property

#End Region
#Region "datos de cvstone"

    ''' <summary>
    ''' Base de datos cv.mdb en la carpeta CV de instalación
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property CvMdb() As String Implements IPrileMex.IArchivos.CvMdb
        Get
            Return Path.Combine(_parent.Carpetas.Instalar.CV, "cv.mdb")
        End Get
    End Property

    ''' <summary>
    ''' Base de datos BasesDatosNotarnet.mdb en la carpeta CV de instalación
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property BasesDatosNotarnetMdb() As String Implements IPrileMex.IArchivos.BasesDatosNotarnetMdb
        Get
            Return Path.Combine(_parent.Carpetas.Instalar.CV, "BasesDatosNotarnet.mdb")
        End Get
    End Property

#End Region
#Region "datos rutaWinWord.ini (Notarnet)"

    ''' <summary>
    ''' Ruta del ejecutable de Word según un fichero de configuración WinWord.Ini
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property RutaWinWordIni() As String Implements IPrileMex.IArchivos.RutaWinWordIni
        Get
            ' Reads and writes go straight to the Otros section of the Notarnet settings, so
            ' setting this persists the Word path.
            Return Me.InisNotarnet.Notarnet.Otros.RutaWord
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.Otros.RutaWord = value
        End Set
    End Property

#End Region
#Region "datos de gestinm1 grabaini y consulta inotarig.ini (Notarnet)"

    ''' <summary>
    ''' Establecer la base de datos donde se encuentra la aplicación Consulta.iNotar (Gestión de IG)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Existe para la configuración de sedes"</remarks>
    Property BdControlIntervenciones() As String Implements IPrileMex.IArchivos.BdControlIntervenciones
        Get
            ' The value is stored in the "Datos Externos" section of ConfGeneral under
            ' RutaConsultas-BdExterna, and it is empty when the key is missing.
            Return Me.InisNotarnet.ConfGeneral.ReadEntry("Datos Externos", "RutaConsultas-BdExterna", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.ConfGeneral.WriteEntry("Datos Externos", "RutaConsultas-BdExterna", value)
        End Set
    End Property
#End Region
#Region "datos para niu (Notarnet)"

    Private _NiuXmlOutPut As String = ""
    ''' <summary>
    ''' Archivo generado por la aplicación que envía los datos al Gobierno
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property NiuXmlOutPut() As String Implements IPrileMex.IArchivos.NiuXmlOutPut
        Get
            ' The default is built on the first read from the NIU output folder and then kept,
            ' so later changes to that folder are not seen. A value set here lives only in
            ' this object and is not saved. Setting "" or Nothing (Nothing equals "" under VB
            ' string comparison) brings the default back on the next read.
            If _NiuXmlOutPut = "" Then _NiuXmlOutPut = Path.Combine(_parent.IndiceUnico.Carpetas.NiuOutPut, "EnvioNIU.xml")
            Return _NiuXmlOutPut
        End Get
        Set(ByVal value As String)
            _NiuXmlOutPut = value
        End Set
    End Property

    Private _NiuXsd As String = ""
    ''' <summary>
    ''' Archivo de esquema xml para validar el archivo generado por la aplicación que envía los datos al Gobierno
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property NiuXsd() As String Implements IPrileMex.IArchivos.NiuXsd
        Get
            ' The same rule as NiuXmlOutPut applies: the schema path is cached on the first
            ' read and reset by setting an empty value.
            If _NiuXsd = "" Then _NiuXsd = Path.Combine(_parent.IndiceUnico.Carpetas.NiuEsquema, "documentos_notariales.xsd")
            Return _NiuXsd
        End Get
        Set(ByVal value As String)
            _NiuXsd = value
        End Set
    End Property

#End Region
#Region "datos para cobro por medios telemáticos (CertAut)"


    ''' <summary>
    ''' Construye la ruta del archivo de petición en la carpeta de peticiones.
    ''' </summary>
    ''' <param name="strNombreArchivo">Nombre del archivo de petición</param>
    ''' <returns>La ruta completa del archivo.</returns>
    ''' <remarks>
    ''' Añade la extensión .pet si el nombre no la tiene.
    ''' </remarks>
    Function ConstruirNombrePeticion(strNombreArchivo As String) As String Implements IPrileMex.IArchivos.ConstruirNombrePeticion
        Dim strResult As String = strNombreArchivo
        ' The name must not be Nothing, because ToLower would throw. The test ignores case,
        ' but the name keeps its case: "Pago" becomes "Pago.pet", "PAGO.PET" stays as it is,
        ' and "Pago.txt" becomes "Pago.txt.pet".
        If Not strResult.ToLower(System.Globalization.CultureInfo.CurrentCulture).EndsWith(".pet") Then strResult &= ".pet"
        Return Me.NtnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.Peticiones, strResult)
    End Function

    ''' <summary>
    ''' Construye la ruta del archivo de remisión en la carpeta de remisiones
    ''' </summary>
    ''' <param name="strNombreArchivo">Nombre del archivo de remisión</param>
    ''' <returns>La ruta completa del archivo</returns>
    ''' <remarks>Añade la extensión .rem si el nombre no la tiene</remarks>
    Function ConstruirNombreRemision(strNombreArchivo As String) As String Implements IPrileMex.IArchivos.ConstruirNombreRemision
        Dim strResult As String = strNombreArchivo
        ' The same rule applies with .rem: "Envio" becomes "Envio.rem", and an empty name
        ' gives just ".rem".
        If Not strResult.ToLower(System.Globalization.CultureInfo.CurrentCulture).EndsWith(".rem") Then strResult &= ".rem"
        Return Me.NtnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.Remisiones, strResult)
    End Function

#End Region
#Region "se van pasando a carpetas.remisiones.mensajes"

    ''' <summary>
    ''' Construye la ruta del archivo en la carpeta de documentos de preparación, para usarlo en mensajes IG ->SIU
    ''' </summary>
    ''' <param name="strNombreArchivo">Nombre del archivo</param>
    ''' <returns>La ruta completa del archivo</returns>
    ''' <remarks></remarks>
    Function ConstruirNombreDocPrep(strNombreArchivo As String) As String Implements IPrileMex.IArchivos.ConstruirNombreDocPrep
        ' Unlike petitions and remittances, no extension is added here; the name is combined
        ' exactly as given.
        Return Me.NtnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.DocumentosPreparacion, strNombreArchivo)
    End Function

#End Region
End Class
