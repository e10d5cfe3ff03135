' Works out the full paths of the databases, INI settings and exchange files the program uses, all
' from the folders of the parent EnlaceNotarnet object passed to the constructor. Most properties
' join a folder from _parent.Carpetas with a fixed file name on every read. Two settings read and
' write INI entries through InisNotarnet. Mdw searches the registry and then fallback folders for
' an existing workgroup file, and throws if it finds none. The NIU paths are cached after their
' first read and can be replaced by assignment.
Option Compare Text
Imports DalneRel
Imports System.IO
Imports System.Runtime.InteropServices

<ComClass(ClsArchivos.ClassId, ClsArchivos.InterfaceId, ClsArchivos.EventsId)> _
Public Class ClsArchivos

#Region "Constructor y variables locales"

#Region "Metodos públicos de la clase COM"

#Region "Atributos de COM"

    ''' <summary>
    ''' These identifiers are what COM clients bind to, so changing them breaks clients already
    ''' registered against the class.
    ''' </summary>
    Public Const ClassId As String = "C1094AA3-6541-4B40-A34D-5CDEDBACE6D7"
    Public Const InterfaceId As String = "0828954A-9EB9-47A7-BD7C-EEBE49225296"
    Public Const EventsId As String = "5D42293F-3A41-4836-8FF0-8352D487AD58"

#End Region

#End Region

    ''' <summary>
    ''' Set only by the constructor; every path member reads folders through it, so a Nothing parent
    ''' fails on first access.
    ''' </summary>
    Private _parent As EnlaceNotarnet = Nothing


    ''' <summary>
    ''' Being Friend, instances are created only from inside this assembly, which supplies the
    ''' parent whose folders every path is built from.
    ''' </summary>
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
    End Sub

    ''' <summary>
    ''' Hidden from COM because the returned type is Friend; used only by the INI-backed properties
    ''' below.
    ''' </summary>
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

#End Region


    Public ReadOnly Property Estacion() As String
        Get
            Return Path.Combine(_parent.Carpetas.Gestion, "Estacion.2000.mdb")
        End Get
    End Property

    Public ReadOnly Property NotarioMdb() As String
        Get
            Return Path.Combine(_parent.Carpetas.Datos, "Notario.mdb")
        End Get
    End Property

    Public ReadOnly Property ContabilidadMdb() As String
        Get
            Return Path.Combine(_parent.Carpetas.Datos, "Contabilidad.mdb")
        End Get
    End Property
    Public ReadOnly Property NotarnetConfigMdb() As String
        Get
            Return Path.Combine(_parent.Carpetas.Datos, "NotarnetConfig.mdb")
        End Get
    End Property
    Public ReadOnly Property BuzonMdb() As String
        Get
            Return Path.Combine(_parent.Carpetas.Datos, "Buzon.mdb")
        End Get
    End Property

    Public ReadOnly Property ExpedientesMdb() As String
        Get
            Return Path.Combine(_parent.Carpetas.Gestion, "Expedien.mdb")
        End Get
    End Property

    Public ReadOnly Property CvMdb() As String
        Get
            Return Path.Combine(_parent.Carpetas.Instalar.CV, "cv.mdb")
        End Get
    End Property

    Public ReadOnly Property BasesDatosNotarnetMdb() As String
        Get
            Return Path.Combine(_parent.Carpetas.Instalar.CV, "BasesDatosNotarnet.mdb")
        End Get
    End Property

    ''' <summary>
    ''' Reads the RutaWord key of section Otros and returns an empty string when the entry is
    ''' missing.
    ''' </summary>
    Public Property RutaWinWordIni() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaWord", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaWord", value)
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as RutaWinWordIni, but stored in the ConfGeneral file under Datos Externos.
    ''' </summary>
    Public Property BdControlIntervenciones() As String
        Get
            Return InisNotarnet.ConfGeneral.ReadEntry("Datos Externos", "RutaConsultas-BdExterna", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Datos Externos", "RutaConsultas-BdExterna", value)
        End Set
    End Property


    ReadOnly Property Mdw() As String
        Get
            Dim strRes As String = ""
            Dim MDW_KEY As String = "SystemDB"
            Dim MDWpath As String = ""
            ' The default value of CurVer ends in the installed version, e.g.
            ' "Access.Application.16" yields "16" and so the keys under Office\16.0; with no
            ' CurVer key the version is empty and the first two paths contain just ".0".
            Dim curVerKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.ClassesRoot.OpenSubKey("Access.Application\CurVer")
            Dim VersionActualPath As String = ""
            If curVerKey IsNot Nothing Then
                VersionActualPath = CStr(curVerKey.GetValue("", ""))
                curVerKey.Close()
            End If
            Dim VersionActual As String = VersionActualPath.Substring(VersionActualPath.LastIndexOf(".") + 1)

            ' Tried in row order: current version first, then 12.0 with the Access Connectivity
            ' Engine, then 11.0, 10.0 and 9.0, each checking LocalMachine before CurrentUser.
            Dim RutasRegistro(,) = {{My.Computer.Registry.LocalMachine, "SOFTWARE\Microsoft\Office\" & VersionActual & ".0\Access\Jet\4.0\Engines"},
                                   {My.Computer.Registry.CurrentUser, "SOFTWARE\Microsoft\Office\" & VersionActual & ".0\Access\Jet\4.0\Engines"},
                                   {My.Computer.Registry.LocalMachine, "Software\Microsoft\Office\12.0\Access\Access Connectivity Engine\Engines"},
                                   {My.Computer.Registry.CurrentUser, "Software\Microsoft\Office\12.0\Access\Access Connectivity Engine\Engines"},
                                   {My.Computer.Registry.LocalMachine, "SOFTWARE\Microsoft\Office\11.0\Access\Jet\4.0\Engines"},
                                   {My.Computer.Registry.CurrentUser, "SOFTWARE\Microsoft\Office\11.0\Access\Jet\4.0\Engines"},
                                   {My.Computer.Registry.LocalMachine, "SOFTWARE\Microsoft\Office\10.0\Access\Jet\4.0\Engines"},
                                   {My.Computer.Registry.CurrentUser, "SOFTWARE\Microsoft\Office\10.0\Access\Jet\4.0\Engines"},
                                   {My.Computer.Registry.LocalMachine, "SOFTWARE\Microsoft\Office\9.0\Access\Jet\4.0\Engines"},
                                   {My.Computer.Registry.CurrentUser, "SOFTWARE\Microsoft\Office\9.0\Access\Jet\4.0\Engines"}}
            For i As Integer = 0 To RutasRegistro.GetLength(0) - 1
                ' Column 0 holds the hive and column 1 the subkey path; the key is opened
                ' read-only.
                Dim regKey As Microsoft.Win32.RegistryKey = CType(RutasRegistro.GetValue(i, 0), Microsoft.Win32.RegistryKey).OpenSubKey(CType(RutasRegistro.GetValue(i, 1), String), False)
                If Not regKey Is Nothing Then
                    ' SystemDB holds the workgroup path; an absent value gives an empty string,
                    ' which fails the existence checks below.
                    MDWpath = CType(regKey.GetValue(MDW_KEY, ""), String)
                    regKey.Close()
                    If File.Exists(MDWpath) Then
                        strRes = MDWpath
                        Exit For
                    End If

                    ' A value that does not exist as given is retried combined with the
                    ' USERPROFILE folder before moving on to the next registry location.
                    Dim Userpath As String = ClsPath.Combinar2(Environ("USERPROFILE"), MDWpath)
                    If File.Exists(Userpath) Then
                        strRes = Userpath
                        Exit For
                    End If
                End If
            Next
            If strRes = "" Then
                ' First fallback when no registry entry points to an existing file:
                ' Seguridad\Notarnet.Mdw under the server root.
                Dim rutaSeguridad As String = Path.Combine(_parent.Carpetas.RaizServidor, "Seguridad\Notarnet.Mdw")
                If File.Exists(rutaSeguridad) Then strRes = rutaSeguridad
            End If
            If strRes = "" Then
                ' Codigo Retro-compatible con Command-Button
                Dim rutaSistema As String = Environment.GetFolderPath(System.Environment.SpecialFolder.CommonProgramFiles)
                ' Ensures a separator, so "...\Common Files" becomes "...\Common
                ' Files\System\SYSTEM.MDW".
                If Not rutaSistema.EndsWith("\") Then rutaSistema += "\"
                rutaSistema += "System\SYSTEM.MDW"
                If File.Exists(rutaSistema) Then strRes = rutaSistema
            End If
            If strRes = "" Then Throw New Exception("No se ha podido localizar la ubicación del grupo de trabajo actual")

            ' Each candidate was already checked with File.Exists, so this only triggers if the
            ' file disappears between the check and here.
            If Not File.Exists(strRes) Then Throw New Exception("El archivo de grupo de trabajo no está en la ubicación esperada")
            Return (strRes)

        End Get
    End Property
    ''' <summary>
    ''' An empty string means no value, so assigning "" restores the default path on the next read.
    ''' </summary>
    Private _NiuXmlOutPut As String = ""
    Public Property NiuXmlOutPut() As String
        Get
            If _NiuXmlOutPut = "" Then
                ' Built from the IndiceUnico folders instead of Carpetas, and stored so later
                ' reads skip the Combine.
                _NiuXmlOutPut = Path.Combine(_parent.IndiceUnico.Carpetas.NiuOutPut, "EnvioNIU.xml")
            End If
            Return _NiuXmlOutPut
        End Get
        Set(ByVal value As String)
            _NiuXmlOutPut = value
        End Set
    End Property
    Private _NiuXsd As String = ""
    Public Property NiuXsd() As String
        Get
            If _NiuXsd = "" Then
                _NiuXsd = Path.Combine(_parent.IndiceUnico.Carpetas.NiuEsquema, "documentos_notariales.xsd")
            End If
            Return _NiuXsd
        End Get
        Set(ByVal value As String)
            _NiuXsd = value
        End Set
    End Property

    ''' <summary>
    ''' Adds ".pet" unless the name already ends with it in any letter case, e.g. "acta" becomes
    ''' "acta.pet" while "ACTA.PET" is kept, then places it in the Peticiones folder.
    ''' </summary>
    Public Function ConstruirNombrePeticion(ByVal strNombreArchivo As String) As String
        Dim res As String = strNombreArchivo
        If Not res.ToLower(System.Globalization.CultureInfo.CurrentCulture).EndsWith(".pet") Then res += ".pet"
        Return ClsPath.Combinar2(_parent.Carpetas.Peticiones, res)
    End Function

    ''' <summary>
    ''' Same rule as ConstruirNombrePeticion with the ".rem" extension and the Remisiones folder.
    ''' </summary>
    Public Function ConstruirNombreRemision(ByVal strNombreArchivo As String) As String
        Dim res As String = strNombreArchivo
        If Not res.ToLower(System.Globalization.CultureInfo.CurrentCulture).EndsWith(".rem") Then res += ".rem"
        Return ClsPath.Combinar2(_parent.Carpetas.Remisiones, res)
    End Function

    ''' <summary>
    ''' Unlike the two methods above, adds no extension; the name is used as given.
    ''' </summary>
    Public Function ConstruirNombreDocPrep(ByVal strNombreArchivo As String) As String
        Return ClsPath.Combinar2(_parent.Carpetas.DocumentosPreparacion, strNombreArchivo)
    End Function

End Class
