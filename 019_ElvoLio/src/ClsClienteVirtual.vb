Option Compare Text

Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Runtime.InteropServices
Imports System.IO
Imports DalneRel
Imports Microsoft.Win32


<Microsoft.VisualBasic.ComClass(ClsNotarios.ClassId, ClsNotarios.InterfaceId, ClsNotarios.EventsId)> _
Public Class ClsNotarios

#Region "Identidades"
    ''' <summary>
    ''' The three GUIDs given to ComClass fix the COM class, interface and event identities of this
    ''' type; changing any of them breaks clients registered against the current values.
    ''' </summary>
    Public Const ClassId As String = "33DBB153-6FA6-4AE0-BD79-21A39C250DBD"
    Public Const InterfaceId As String = "A00EDBF6-8820-4F2F-84EE-77DD8046C011"
    Public Const EventsId As String = "DC636FEB-780B-4854-97D0-1655FCBE8706"
#End Region
    ''' <summary>
    ''' Owner supplied by the constructor; every member below dereferences it, so it must not be
    ''' Nothing.
    ''' </summary>
    Private _parent As EnlaceNotarnet = Nothing
#Region "Constructores"
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
    End Sub
#End Region

#Region "Propiedades Miembro"
    <ComVisible(False)> Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Counts consecutive entries "Notario 1", "Notario 2" and so on, stopping at the first number
    ''' with no entry. With entries 1, 2 and 4 present it returns 2, so notary 4 lies outside the
    ''' count; with no entry 1 it returns 0. Notaries are therefore numbered from 1.
    ''' </summary>
    Public ReadOnly Property NumeroNotarios() As Integer
        Get
            Dim intIndice As Integer = 0
            While (InisNotarnet.Notarnet.ExisteEntrada("Notarios", "Notario " & intIndice + 1) = True)
                intIndice = intIndice + 1
            End While
            Return intIndice
        End Get
    End Property

    ''' <summary>
    ''' The key has a space before the number ("Notario 3"), the same key NumeroNotarios probes; a
    ''' missing entry reads as an empty string.
    ''' </summary>
    Public Property Nombre(ByVal intNumNotario As Integer) As String
        Get
            Return _parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "Notario " & intNumNotario, "")
        End Get
        Set(ByVal Value As String)
            _parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "Notario " & intNumNotario, Value)
        End Set
    End Property
    ''' <summary>
    ''' Unlike Nombre, the key has no space and carries a suffix: notary 3 maps to "Notario3corto".
    ''' Direccion, Telefono and Fax follow the same pattern with their own suffixes, and all of them
    ''' read "" when the entry is missing.
    ''' </summary>
    Public Property NombreCorto(ByVal intNumNotario As Integer) As String
        Get
            Return _parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "corto", "")
        End Get
        Set(ByVal Value As String)
            _parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "corto", Value)
        End Set
    End Property
    Public Property Direccion(ByVal intNumNotario As Integer) As String
        Get
            Return _parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "direccion", "")
        End Get
        Set(ByVal Value As String)
            _parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "direccion", Value)
        End Set
    End Property
    Public Property Telefono(ByVal intNumNotario As Integer) As String
        Get
            Return _parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "telefono", "")
        End Get
        Set(ByVal Value As String)
            _parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "telefono", Value)
        End Set
    End Property
    Public Property Fax(ByVal intNumNotario As Integer) As String
        Get
            Return _parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "fax", "")
        End Get
        Set(ByVal Value As String)
            _parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "fax", Value)
        End Set
    End Property
    ''' <summary>
    ''' Uses the separate prefix "sex", so notary 3 maps to the key "sex3" in the same section.
    ''' </summary>
    Public Property Sexo(ByVal intNumNotario As Integer) As String
        Get
            Return _parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "sex" & intNumNotario, "")
        End Get
        Set(ByVal Value As String)
            _parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "sex" & intNumNotario, Value)
        End Set
    End Property
    ''' <summary>
    ''' Looks for "sello&lt;n&gt;.bmp" first in the Textos folder and then in the Fax folder; for
    ''' notary 2 that is "sello2.bmp". The first existing file wins, and an empty string means
    ''' neither folder has it.
    ''' </summary>
    Public ReadOnly Property RutaSello(ByVal intNumNotario As Integer) As String
        Get
            Dim strSello1 As String = ClsPath.Combinar2(_parent.Carpetas.Textos, "sello" & intNumNotario & ".bmp")
            If File.Exists(strSello1) Then
                Return strSello1
            Else
                Dim strSello2 As String = ClsPath.Combinar2(_parent.Carpetas.Fax, "sello" & intNumNotario & ".bmp")
                If File.Exists(strSello2) Then
                    Return strSello2
                End If
            End If
            Return ""
        End Get
    End Property
End Class

''' <summary>
''' Manages the OVC component: it tracks the day of the last check, resolves the installer package
''' in the OVC folder, compares installed and server versions, runs the installer and refreshes the
''' package from the update server. DescargarActualizacion fills the OVC folder that PathInstalador
''' and InstalarActualizar later read.
''' </summary>
<Microsoft.VisualBasic.ComClass(ClsOVC.ClassId, ClsOVC.InterfaceId, ClsOVC.EventsId)> _
Public Class ClsOVC

#Region "Identidades"
    Public Const ClassId As String = "67506a24-3865-4d43-8aae-d11d922abbc6"
    Public Const InterfaceId As String = "d47fc01f-7a7c-4c38-9e1b-a70b522a73f8"
    Public Const EventsId As String = "fa33b7bb-3390-49f6-aaf6-cf24021d41d9"
#End Region

    ''' <summary>
    ''' Fallback installer name, used when version.ini is absent, has no "Archivo" entry, or names a
    ''' file that is not in the OVC folder.
    ''' </summary>
    Private ReadOnly cteNombrePaqueteExe As String = "NtnOVCSrvWeb.exe"
    ''' <summary>
    ''' Name of the descriptor ini, used both for the local copy in CarpetaOVC and for the file
    ''' fetched from the update URL.
    ''' </summary>
    Private ReadOnly cteNombreIni As String = "version.ini"


    Private _parent As EnlaceNotarnet = Nothing
#Region "Constructores"
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
    End Sub
#End Region

#Region "Propiedades Miembro"
    <ComVisible(False)> Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Stored through the parent's Verificaciones object; RevisadaHoy and AsignarRevisionHoy treat
    ''' it as a dd/MM/yyyy string.
    ''' </summary>
    Public Property FechaOvcNotarnet() As String
        Get
            Return _parent.Verificaciones.FechaOvcNotarnet
        End Get
        Set(ByVal Value As String)
            _parent.Verificaciones.FechaOvcNotarnet = Value
        End Set
    End Property

    ''' <summary>
    ''' True only when the stored text parses exactly as dd/MM/yyyy and equals today; an empty or
    ''' malformed value counts as not checked. Both values are midnight dates, so the difference is
    ''' in whole days: a value of yesterday gives 1 and returns False.
    ''' </summary>
    Public Function RevisadaHoy() As Boolean
        Dim fecha As DateTime

        ' With CurrentCulture the "/" in the pattern stands for the culture's date separator, so
        ' the value parses only under a culture with the same separator used when it was written.
        If Not DateTime.TryParseExact(FechaOvcNotarnet, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, fecha) Then
            Return False
        End If
        Dim span As New TimeSpan
        span = DateTime.Today.Subtract(fecha)
        If span.Days = 0 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Ends with today's date in dd/MM/yyyy form stored in FechaOvcNotarnet, after which
    ''' RevisadaHoy returns True for the rest of the day.
    ''' </summary>
    Public Sub AsignarRevisionHoy()
        Dim fecha As DateTime = DateTime.MinValue
        Dim LoAsignamos As Boolean = True
        Dim strFecha As String = FechaOvcNotarnet
        If Not DateTime.TryParseExact(strFecha, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, fecha) Then
            LoAsignamos = True
        Else
            If DateTime.Today.Subtract(fecha).Days <> 0 Then
                LoAsignamos = True
            End If
        End If
        If LoAsignamos Then
            ' ToString also formats with the current culture, so the separator written here
            ' matches what TryParseExact expects under that culture.
            strFecha = DateTime.Today.ToString("dd/MM/yyyy")
            FechaOvcNotarnet = strFecha
        End If
    End Sub
    Public ReadOnly Property CarpetaOVC() As String
        Get
            Return _parent.Carpetas.OVC
        End Get
    End Property


    ''' <summary>
    ''' Resolves the installer file: the "Archivo" entry of the local version.ini is reduced to its
    ''' final name and looked up inside CarpetaOVC. Any missing piece falls back to the default
    ''' name, which is returned even when that file does not exist either.
    ''' </summary>
    Public ReadOnly Property PathInstalador() As String
        Get
            Dim strDefault As String = Path.Combine(Me.CarpetaOVC, Me.cteNombrePaqueteExe)
            Dim strPathIni As String = Path.Combine(Me.CarpetaOVC, Me.cteNombreIni)
            If Not File.Exists(strPathIni) Then Return strDefault
            Dim inifile As New ClsIni(strPathIni)
            Dim strArchivoInstalador As String = inifile.ReadEntry("Principal", "Archivo", "")
            If strArchivoInstalador = "" Then
                Return strDefault
            End If
            ' LastIndexOfAny yields -1 when there is no separator, so Substring(0) keeps the whole
            ' name; "sub/pkg.exe" becomes "pkg.exe".
            Dim strRetorno As String = Path.Combine(CarpetaOVC, strArchivoInstalador.Substring(strArchivoInstalador.LastIndexOfAny({"/"c, "\"c}) + 1))
            If Not File.Exists(strRetorno) Then Return strDefault
            Return strRetorno
        End Get
    End Property
    ''' <summary>
    ''' Obtiene la versión de la OVC instalada en el equipo cliente (se obtiene desde el registro)
    ''' </summary>
    ''' <param name="strVersionInstalada">variable que recibe el número de versión del OVC instalado en el equipo cliente</param>
    ''' <returns>True si el proceso se ha ejecutado correctamente</returns>
    Public Function ObtenerVersionInstalada(ByRef strVersionInstalada As String) As Boolean
        ' The key is opened read-only. A missing key means the component is not installed,
        ' reported as success with an empty version so callers can tell it apart from a failure,
        ' which returns False.
        Try

            'Leemos la versión desde la clave HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\NtnOVCSrvWeb_is1 
            Dim regkeystring As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\NtnOVCSrvWeb_is1"

            Dim registrykey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(regkeystring, False)
            If registrykey Is Nothing Then
                strVersionInstalada = ""
                Return True
            End If

            Dim strKey As String = "DisplayVersion"
            strVersionInstalada = CStr(registrykey.GetValue(strKey))
            registrykey.Close()


            Return True


        Catch ex As Exception
            ' Any exception, such as denied registry access, returns False; InstalarActualizar
            ' then stops with its own message.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the product version embedded in the installer's version resource. A missing installer
    ''' yields an empty string with True; an exception yields an empty string with False.
    ''' </summary>
    Public Function ObtenerVersionServidor(ByRef strVersionServidor As String) As Boolean
        Try

            Dim strPathInstalador As String = Me.PathInstalador
            If Not File.Exists(Me.PathInstalador) Then
                strVersionServidor = ""
                Return True
            End If
            Dim versioninfo As FileVersionInfo
            versioninfo = FileVersionInfo.GetVersionInfo(strPathInstalador)
            strVersionServidor = versioninfo.ProductVersion.Trim
            Return True
        Catch ex As Exception
            strVersionServidor = ""
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Installs or upgrades the component by running the server package. It checks, in order, the
    ''' additional files folder, the OVC folder and the installer file, each failure returning False
    ''' with a message. If a version is installed and is equal to or newer than the server's, it
    ''' returns True without running anything, with strMensajeError explaining why.
    ''' </summary>
    Public Function InstalarActualizar(ByRef strMensajeError As String) As Boolean

        'Verificamos que existe la carpeta de archivos
        If Not Directory.Exists(_parent.Carpetas.ArchivosAdicionales) Then
            strMensajeError = "La carpeta de archivos adicionales en el servidor no existe o no está disponible"
            Return False
        End If
        If Not Directory.Exists(Me.CarpetaOVC) Then
            strMensajeError = "La carpeta del componente Oficina Virtual del Catastro (OVC) en el servidor no existe o no está disponible"
            Return False
        End If

        If Not File.Exists(Me.PathInstalador) Then
            strMensajeError = "El paquete de instalación de la Oficina Virtual del Catastro no existe no no es accesible"
            Return False
        End If

        Dim strverinstalada As String = ""
        If Not Me.ObtenerVersionInstalada(strverinstalada) Then
            strMensajeError = "Error obteniendo la versión del componente instalado en el sistema"
            Return False
        End If

        ' An empty installed version means no registry entry, so the comparison is skipped and the
        ' installer runs directly.
        If strverinstalada <> "" Then
            'El componente está instalado, determinamos si la versión instalada es anterior, igual o posterior a la encontrada en el servidor
            Dim verinstalada As New ClsVersionString(strverinstalada)
            Dim strVerServidor As String = ""
            If Not Me.ObtenerVersionServidor(strVerServidor) Then
                strMensajeError = "Error obteniendo la versión del componente del servidor"
                Return False
            End If
            Dim versservidor As New ClsVersionString(strVerServidor)
            ' Equality and ordering come from the ClsVersionString operators; only an installed
            ' version older than the server's falls through to the installer.
            If verinstalada = versservidor Then
                strMensajeError = "La versión instalada coincide con la almacenada en el servidor"
                Return True
            End If
            If verinstalada > versservidor Then
                strMensajeError = "La versión instalada es posterior a la almacenada en el servidor"
                Return True
            End If
        End If
        'Ejecutamos el proceso de instalación o actualización
        Dim proc As New Process

        proc.StartInfo.FileName = Me.PathInstalador
        proc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        ' The installer receives "/SILENT", and the call blocks on WaitForExit until the process
        ' ends.
        proc.StartInfo.Arguments = "/SILENT"

        proc.Start()
        proc.WaitForExit()
        Dim intExitCode As Integer = proc.ExitCode
        proc.Dispose()
        ' Exit code 0 is success; any other code returns False without setting strMensajeError.
        If intExitCode = 0 Then
            Return True
        Else
            Return False
        End If


    End Function
    ''' <summary>
    ''' Refreshes the OVC folder from the update server: it downloads version.ini to the temp
    ''' folder, decides from its hash whether the local package is current, and if not downloads the
    ''' package and copies both files into CarpetaOVC. Returns True when the package is already
    ''' current or has been replaced.
    ''' </summary>
    Public Function DescargarActualizacion(ByRef strMensajeError As String) As Boolean

        'Verificamos que existe la carpeta de archivos
        If Not Directory.Exists(Me.CarpetaOVC) Then
            strMensajeError = "La carpeta de la oficina virtual de catastro en el servidor no existe o no es accesible"
            Return False
        End If

        Dim strVersionServidor As String = ""

        If File.Exists(Me.PathInstalador) Then
            'Tenemos ya instalado el componente en el servidor
            If Not Me.ObtenerVersionServidor(strVersionServidor) Then
                strMensajeError = "No se ha podido recuperar la versión del componente OVC almacenado en el servidor"
                Return False
            End If
        End If
        'Obtenemos la ruta de descarga:
        Dim strUrlBase As String = ""
        Dim strUrlOVC As String = ""
        ' The base URL and any failure message come from ObtenerUrlActualizaciones on _parent.CV;
        ' on failure its message is passed back unchanged.
        If Not Me._parent.CV.ObtenerUrlActualizaciones(strUrlBase, strMensajeError) Then
            Return False
        End If
        ' Normalised so that "base" and "base/" both become "base/OVC/", and the ini URL becomes
        ' "base/OVC/version.ini".
        If Not strUrlBase.EndsWith("/") Then strUrlBase += "/"
        strUrlBase += "OVC/"
        strUrlOVC = strUrlBase & Me.cteNombreIni
        'Descargamos el archivo Ini
        Dim strPathTempIni As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, Me.cteNombreIni)
        ' A copy left from an earlier run is deleted so that an old file cannot stand in for this
        ' download when the ini is analysed below.
        If File.Exists(strPathTempIni) Then
            File.Delete(strPathTempIni)
        End If
        Dim ftp As New ClsFtp
        ' On failure the message set by DownloadFromFtp is replaced by a generic one naming the
        ' ini.
        If Not ftp.DownloadFromFtp(New System.Uri(strUrlOVC), strPathTempIni, strMensajeError, "", "") Then
            strMensajeError = "No se ha podido descargar el archivo " & Me.cteNombreIni & " que contiene información sobre el componente"
            Return False
        End If
        'Analizamos el archivo Ini obtenido
        Dim iniremoto As New ClsIni(strPathTempIni)
        Dim blnDesacargarPaquete As Boolean = False
        ' With no local installer the package is always fetched; otherwise the SHA-1 of the local
        ' file is compared with the remote "Hash" entry.
        If Not File.Exists(Me.PathInstalador) Then
            blnDesacargarPaquete = True
        Else
            'Comparamos el hash, si han cambiado, tendremos que descargarlo de nuevo

            Dim checksum As String = iniremoto.ReadEntry("Principal", "Hash", "")
            Dim hash As New ClsHash
            Dim hashfile As String = hash.ComputeSha1(Me.PathInstalador)
            'El hash calcula hash sobre el archivo pero en el servidor se ha establecido posteriormente así que por 
            'el mismo motivo agregamos "0" para comparar
            If hashfile <> checksum Then
                ' The package counts as current when the remote checksum equals the local hash or
                ' the local hash followed by "0"; for a local hash "ab12", both "ab12" and "ab120"
                ' match. A missing Hash entry reads as "" and matches neither, forcing a download.
                If checksum <> hashfile & "0" Then
                    blnDesacargarPaquete = True
                End If
            End If
        End If

        If blnDesacargarPaquete Then

            ' The remote path keeps any subfolders of the "Archivo" entry, while the temp and
            ' target names keep only the last segment: "dir/pkg.exe" downloads from
            ' base/OVC/dir/pkg.exe into Temp as pkg.exe.
            Dim strNombreArchivo As String = iniremoto.ReadEntry("Principal", "Archivo", "")

            Dim strPathRemoto As String = strUrlBase
            If Not strUrlBase.EndsWith("/") Then
                strPathRemoto += "/"
            End If
            strPathRemoto += strNombreArchivo

            If strNombreArchivo.Contains("/") OrElse strNombreArchivo.Contains("\") Then
                strNombreArchivo = strNombreArchivo.Substring(strNombreArchivo.LastIndexOfAny({"/"c, "\"c}) + 1)
            End If
            Dim strPathTempInstalador As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, strNombreArchivo)

            Dim isxdl As New ClsIsxdl
            If Not isxdl.DescargarArchivo(strPathRemoto, strPathTempInstalador) Then
                strMensajeError = "No se ha podido descargar el paquete de instalación/Actualización"
                Return False
            End If
            ' The new ini is copied together with the package so that its "Archivo" entry points
            ' PathInstalador at the new file; when no download is needed neither file is copied
            ' and the local ini stays as it was.
            Dim strTargetIni As String = Path.Combine(Me.CarpetaOVC, Me.cteNombreIni)
            Dim strTargetInstalador As String = Path.Combine(Me.CarpetaOVC, strNombreArchivo)
            Dim fileop As New ClsFileOP
            fileop.ConfirmOperation = False
            fileop.AddFiles(strPathTempIni, strTargetIni)
            fileop.AddFiles(strPathTempInstalador, strTargetInstalador)
            If Not fileop.CopyFiles Then
                strMensajeError = "No se han podido copiar los archivos descargados al servidor"
                Return False
            End If
        End If
        Return True
    End Function

End Class




''' <summary>
''' Base for formatting options kept in one section of the Notarnet ini. The section name is fixed
''' at construction, and every property reads or writes a key of the same name there, reading ""
''' when it is absent. It is hidden from COM, and its properties are Overridable so the COM classes
''' below can redeclare them.
''' </summary>
<ComVisible(False)> Public Class ClsFormato
    Protected _parent As EnlaceNotarnet = Nothing
    Protected _Seccion As String = ""

    Friend Sub New(ByVal parent As EnlaceNotarnet, ByVal strNombreSeccion As String)
        _parent = parent
        _Seccion = strNombreSeccion
    End Sub
#Region "Propiedades Miembro"
    <ComVisible(False)> Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property
#End Region
    Public Overridable Property Configurado() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Seccion, "Configurado", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry(_Seccion, "Configurado", Value)
        End Set
    End Property
    Public Overridable Property Mayusculas() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Seccion, "Mayusculas", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry(_Seccion, "Mayusculas", Value)
        End Set
    End Property
    Public Overridable Property Negrita() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Seccion, "Negrita", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry(_Seccion, "Negrita", Value)
        End Set
    End Property
    Public Overridable Property Subrayado() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Seccion, "Subrayado", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry(_Seccion, "Subrayado", Value)
        End Set
    End Property
    Public Overridable Property Cursiva() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Seccion, "Cursiva", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry(_Seccion, "Cursiva", Value)
        End Set
    End Property
End Class

''' <summary>
''' Date formatting options, bound to the "FormatoFecha" section through the base constructor.
''' </summary>
<Microsoft.VisualBasic.ComClass(ClsFormatoFecha.ClassId, ClsFormatoFecha.InterfaceId, ClsFormatoFecha.EventsId)> _
Public Class ClsFormatoFecha
    Inherits ClsFormato

#Region "Identidades"
    Public Const ClassId As String = "7ba7385d-fce0-4a40-b0b2-143e8606e90a"
    Public Const InterfaceId As String = "a7761ad2-3325-476a-9a91-5f56102dfe53"
    Public Const EventsId As String = "2cd55b81-8df3-4457-bba0-f62c5eac291a"
#End Region

#Region "Constructores"
    Public Sub New(ByVal parent As EnlaceNotarnet)
        MyBase.New(parent, "FormatoFecha")
    End Sub
#End Region

    'Seccion FormatoFecha
    Public Overrides Property Configurado() As String
        Get
            ' Each override forwards to the base property unchanged, so values go to the same keys
            ' in "FormatoFecha".
            Return MyBase.Configurado
        End Get
        Set(ByVal Value As String)
            MyBase.Configurado = Value
        End Set
    End Property

    Public Overrides Property Cursiva() As String
        Get
            Return MyBase.Cursiva
        End Get
        Set(ByVal Value As String)
            MyBase.Cursiva = Value
        End Set
    End Property

    Public Overrides Property Mayusculas() As String

        Get
            Return MyBase.Mayusculas
        End Get
        Set(ByVal Value As String)
            MyBase.Mayusculas = Value
        End Set
    End Property

    Public Overrides Property Negrita() As String
        Get
            Return MyBase.Negrita
        End Get
        Set(ByVal Value As String)
            MyBase.Negrita = Value
        End Set
    End Property

    Public Overrides Property Subrayado() As String

        Get
            Return MyBase.Subrayado
        End Get
        Set(ByVal Value As String)
            MyBase.Subrayado = Value
        End Set
    End Property
   

    'Seccion FormatoFecha
    Public Property QuitarAño() As String
        Get
            ' Extra key in the same section, read and written through _Seccion like the inherited
            ' ones.
            Return InisNotarnet.Notarnet.ReadEntry(Me._Seccion, "QuitarAño", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry(Me._Seccion, "QuitarAño", Value)
        End Set
    End Property
End Class
''' <summary>
''' Currency formatting options, bound to the "Formato" section through the base constructor.
''' </summary>
<Microsoft.VisualBasic.ComClass(ClsFormatoMoneda.ClassId, ClsFormatoMoneda.InterfaceId, ClsFormatoMoneda.EventsId)> _
Public Class ClsFormatoMoneda
    Inherits ClsFormato


#Region "Identidades"
    Public Const ClassId As String = "43263632-D57A-410E-ACCF-80518FCDA029"
    Public Const InterfaceId As String = "5817DDBD-2176-42DE-B439-20F556B316A0"
    Public Const EventsId As String = "5E20B2EB-318E-4C11-AE72-91F55A5EC060"
#End Region

#Region "Constructores"
    Public Sub New(ByVal parent As EnlaceNotarnet)
        MyBase.New(parent, "Formato")
    End Sub
#End Region

    'Seccion Formato
    Public Overrides Property Configurado() As String
        Get
            ' As in ClsFormatoFecha, the overrides forward to the base and so use keys in
            ' "Formato".
            Return MyBase.Configurado

        End Get
        Set(ByVal Value As String)
            MyBase.Configurado = Value
        End Set
    End Property
    Public Overrides Property Cursiva() As String

        Get
            Return MyBase.Cursiva

        End Get
        Set(ByVal Value As String)
            MyBase.Cursiva = Value
        End Set
    End Property
    Public Overrides Property Mayusculas() As String

        Get
            Return MyBase.Mayusculas

        End Get
        Set(ByVal Value As String)
            MyBase.Mayusculas = Value
        End Set
    End Property
    Public Overrides Property Negrita() As String

        Get
            Return MyBase.Negrita

        End Get
        Set(ByVal Value As String)
            MyBase.Negrita = Value
        End Set
    End Property
    Public Overrides Property Subrayado() As String

        Get
            Return MyBase.Subrayado

        End Get
        Set(ByVal Value As String)
            MyBase.Subrayado = Value
        End Set
    End Property
 
    'Seccion Formato
    Public Property NoRepetirEuro() As String
        Get
            ' The section name is written literally rather than through _Seccion; it equals the
            ' value the constructor passes, so both routes reach the same section.
            Return InisNotarnet.Notarnet.ReadEntry("Formato", "NoRepetirEuro", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Formato", "NoRepetirEuro", Value)
        End Set
    End Property
End Class
