Option Compare Text

Imports IBelneTro
Imports ISollaRa
Imports Microsoft.Win32
Imports System.IO
Imports System.Globalization

''' <summary>
''' Fixed COM class, interface and event GUIDs; registered COM clients depend on them.
''' </summary>
<ComClass("5C3B2B20-7403-46AE-B847-AF329577B029", "8FBA8FF4-67B8-44C8-B682-0AF8C1DE5FBF", "8D64ACA9-D349-478F-9D2B-55F75006FA82")> _
Public Class ClsOVC
    Implements ISollaRa.ClsOVC

    Private _parent As ClsEnlaceLorvivex = Nothing
    Friend Sub New(ByVal parent As ClsEnlaceLorvivex)
        _parent = parent
    End Sub
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet As ClsInisNotarnet
        Get
            Return _parent.InisLorvivex
        End Get
    End Property
    <System.Runtime.InteropServices.ComVisible(False)> _
    Public ReadOnly Property NtnLibFactory As ClsVelraNoFactory
        Get
            Return _parent.NtnLibFactory
        End Get
    End Property
    ''' <summary>
    ''' Delegates to the parent's Verificaciones object; RevisadaHoy and AsignarRevisionHoy both
    ''' read and write the review date through this property.
    ''' </summary>
    Public Property FechaOvcNotarnet As String Implements ISollaRa.ClsOVC.FechaOvcNotarnet
        Get
            Return _parent.Verificaciones.FechaOvcNotarnet
        End Get
        Set(ByVal value As String)
            _parent.Verificaciones.FechaOvcNotarnet = value
        End Set
    End Property
    ''' <summary>
    ''' Returns True only when the stored text parses exactly as dd/MM/yyyy and equals today's date;
    ''' an empty or differently formatted value gives False, and a date from yesterday gives a span
    ''' of 1 day, also False.
    ''' </summary>
    Public Function RevisadaHoy() As Boolean Implements ISollaRa.ClsOVC.RevisadaHoy
        Dim dtmFecha As Date
        If (Date.TryParseExact(FechaOvcNotarnet, "dd/MM/yyyy", CultureInfo.CurrentCulture, DateTimeStyles.None, dtmFecha) = False) Then
            Return False
        End If
        Dim ts As TimeSpan = Date.Today.Subtract(dtmFecha)
        If (ts.Days = 0) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub AsignarRevisionHoy() Implements ISollaRa.ClsOVC.AsignarRevisionHoy
        Dim dtmFecha As Date = Date.MinValue
        Dim valor As String
        Dim sinRevision As Boolean = True
        valor = FechaOvcNotarnet
        If (Date.TryParseExact(valor, "dd/MM/yyyy", CultureInfo.CurrentCulture, DateTimeStyles.None, dtmFecha) = False) Then
            sinRevision = True
        Else
            Dim ts As TimeSpan = Date.Today.Subtract(dtmFecha)
            If (ts.Days <> 0) Then
                sinRevision = True
            End If
        End If
        If (sinRevision = False) Then
            Exit Sub
        End If
        ' The / in the pattern stands for the current culture's date separator, both here and in
        ' the TryParseExact calls, so a value written here parses back under the same culture
        ' settings.
        valor = Date.Today.ToString("dd/MM/yyyy")
        FechaOvcNotarnet = valor
    End Sub

    ''' <summary>
    ''' Default installer name, used when version.ini is absent or names no existing file;
    ''' version.ini is also the name of the descriptor downloaded from the update server.
    ''' </summary>
    Private cteNombrePaqueteExe As String = "NtnOVCSrvWeb.exe"
    Private cteNombreIni As String = "version.ini"
    Public ReadOnly Property CarpetaOVC As String Implements ISollaRa.ClsOVC.CarpetaOVC
        Get
            Return _parent.Carpetas.OVC
        End Get
    End Property
    ''' <summary>
    ''' Starts from CarpetaOVC\NtnOVCSrvWeb.exe; if version.ini in that folder has an Archivo entry,
    ''' only its last path segment is used, and only when that file exists. E.g.
    ''' Archivo=setup/OVC_2.exe yields CarpetaOVC\OVC_2.exe if present, otherwise the default.
    ''' </summary>
    Public ReadOnly Property PathInstalador As String Implements ISollaRa.ClsOVC.PathInstalador
        Get
            Dim pathPaquete As String = IO.Path.Combine(CarpetaOVC, cteNombrePaqueteExe)
            Dim pathIni = IO.Path.Combine(CarpetaOVC, cteNombreIni)
            If (IO.File.Exists(pathIni) = True) Then
                Dim paqIni As ClsIni = NtnLibFactory.NewClsIni(pathIni)
                Dim nombreExe As String = paqIni.ReadEntry("Principal", "Archivo", "")
                If (nombreExe <> "") Then
                    ' LastIndexOfAny gives -1 when there is no separator, so the +1 makes it start
                    ' at 0 and keep the whole name.
                    Dim pathExe = IO.Path.Combine(CarpetaOVC, nombreExe.Substring(nombreExe.LastIndexOfAny({"/"c, "\"c}) + 1))
                    If (File.Exists(pathExe) = True) Then
                        pathPaquete = pathExe
                    End If
                End If
            End If
            Return pathPaquete
        End Get
    End Property
    ''' <summary>
    ''' Reads DisplayVersion from the machine-wide uninstall entry NtnOVCSrvWeb_is1, opened
    ''' read-only. A missing key is not an error: it yields an empty version and True, which
    ''' InstalarActualizar treats as not installed. Only an exception, such as denied registry
    ''' access, returns False.
    ''' </summary>
    Public Function ObtenerVersionInstalada(ByRef strVersionInstalada As String) As Boolean Implements ISollaRa.ClsOVC.ObtenerVersionInstalada
        Try
            Dim strUninstallKey = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\NtnOVCSrvWeb_is1"
            Using regUninstallKey = Registry.LocalMachine.OpenSubKey(strUninstallKey, False)
                If (regUninstallKey Is Nothing = True) Then
                    strVersionInstalada = ""
                    Return True
                End If
                Dim entrada As String = "DisplayVersion"
                strVersionInstalada = regUninstallKey.GetValue(entrada)
                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Takes the ProductVersion from the installer file's version resource, trimmed. A missing
    ''' installer yields "" with True; any exception yields "" with False.
    ''' </summary>
    Public Function ObtenerVersionServidor(ByRef strVersionServidor As String) As Boolean Implements ISollaRa.ClsOVC.ObtenerVersionServidor
        Try
            Dim pathInstalador As String = Me.PathInstalador
            If (File.Exists(Me.PathInstalador) = False) Then
                strVersionServidor = ""
                Return True
            End If
            Dim paqInfo = FileVersionInfo.GetVersionInfo(pathInstalador)
            strVersionServidor = paqInfo.ProductVersion.Trim
            Return True
        Catch ex As Exception
            strVersionServidor = ""
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Checks in order that the additional-files folder, the OVC folder and the installer exist,
    ''' each failure returning False with a message. Equal or newer installed versions return True
    ''' without running anything but still fill strMensajeError, so callers must judge success by
    ''' the return value, not by the message.
    ''' </summary>
    Public Function InstalarActualizar(ByRef strMensajeError As String) As Boolean Implements ISollaRa.ClsOVC.InstalarActualizar
        If (Directory.Exists(_parent.Carpetas.ArchivosAdicionales) = False) Then
            strMensajeError = "La carpeta de archivos adicionales en el servidor no existe o no está disponible"
            Return False
        End If
        If (Directory.Exists(Me.CarpetaOVC) = False) Then
            strMensajeError = "La carpeta del componente Oficina Virtual del Catastro (OVC) en el servidor no existe o no está disponible"
            Return False
        End If
        If (File.Exists(PathInstalador) = False) Then
            strMensajeError = "El paquete de instalación de la Oficina Virtual del Catastro no existe no no es accesible"
            Return False
        End If
        Dim strVersion As String = ""
        If (ObtenerVersionInstalada(strVersion) = False) Then
            strMensajeError = "Error obteniendo la versión del componente instalado en el sistema"
            Return False
        End If
        ' An empty installed version means there is no uninstall entry, so the comparison is
        ' skipped and the installer always runs.
        If (strVersion <> "") Then
            Dim verifVersion As ClsVersionString = NtnLibFactory.NewClsVersionString
            Dim strVersionPaquete As String = ""
            If (ObtenerVersionServidor(strVersionPaquete) = False) Then
                strMensajeError = "Error obteniendo la versión del componente del servidor"
                Return False
            End If
            If (verifVersion.IgualQue(strVersion, strVersionPaquete) = True) Then
                strMensajeError = "La versión instalada coincide con la almacenada en el servidor"
                Return True
            End If
            ' Reached only when the versions differ, so this acts as a strictly-newer check.
            If (verifVersion.MayorIgualQue(strVersion, strVersionPaquete) = True) Then
                strMensajeError = "La versión instalada es posterior a la almacenada en el servidor"
                Return True
            End If
        End If
        ' Runs the installer with /SILENT and blocks until it exits; only exit code 0 counts as
        ' success, and no message is set when it fails.
        Using processInfo As New Process()
            processInfo.StartInfo.FileName = PathInstalador
            processInfo.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            processInfo.StartInfo.Arguments = "/SILENT"
            processInfo.Start()
            processInfo.WaitForExit()
            If (processInfo.ExitCode = 0) Then
                Return True
            Else
                Return False
            End If
        End Using
    End Function
    ''' <summary>
    ''' Refreshes the OVC folder from the update server: downloads version.ini, compares its Hash
    ''' with the local installer's SHA-1 and, only when they differ, downloads the package, checks
    ''' it against the same hash and copies both files into CarpetaOVC. Returns True without
    ''' fetching the package when the hashes already match.
    ''' </summary>
    Public Function DescargarActualizacion(ByRef strMensajeError As String) As Boolean Implements ISollaRa.ClsOVC.DescargarActualizacion
        If (Directory.Exists(Me.CarpetaOVC) = False) Then
            strMensajeError = "La carpeta de la oficina virtual de catastro en el servidor no existe o no es accesible"
            Return False
        End If
        Dim strVersionComponente As String = ""
        If (File.Exists(Me.PathInstalador) = True) Then
            If (ObtenerVersionServidor(strVersionComponente) = False) Then
                strMensajeError = "No se ha podido recuperar la versión del componente OVC almacenado en el servidor"
                Return False
            End If
        End If
        Dim strUrlInstalador As String = ""
        Dim strUrlIni As String = ""
        ' The base URL comes from the parent's CV object, which fills strMensajeError itself on
        ' failure.
        If (_parent.CV.ObtenerUrlActualizaciones(strUrlInstalador, strMensajeError) = False) Then
            Return False
        End If
        ' Adds a trailing slash before appending OVC/, so bases .../upd and .../upd/ both give
        ' .../upd/OVC/ and then .../upd/OVC/version.ini.
        If (strUrlInstalador.EndsWith("/") = False) Then
            strUrlInstalador = strUrlInstalador & "/"
        End If
        strUrlInstalador = strUrlInstalador & "OVC/"
        strUrlIni = strUrlInstalador & Me.cteNombreIni
        Dim pathTempIni As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, cteNombreIni)
        ' Removes any earlier copy so that a failed download cannot leave an old descriptor to be
        ' read below.
        If (File.Exists(pathTempIni) = True) Then
            File.Delete(pathTempIni)
        End If
        ' On failure the message filled by the download is replaced with a fixed one naming
        ' version.ini.
        If (NtnLibFactory.NewClsFtp.DownloadFromFtp(New Uri(strUrlIni), pathTempIni, strMensajeError, "", "") = False) Then
            strMensajeError = "No se ha podido descargar el archivo " & cteNombreIni & " que contiene información sobre el componente"
            Return False
        End If
        Dim inipackage As ClsIni = NtnLibFactory.NewClsIni(pathTempIni)
        Dim esPrecisoActualizar As Boolean = False
        ' With no local installer an update is always needed; otherwise the server descriptor's
        ' Hash is compared with the local file's SHA-1.
        Dim hashServidor = inipackage.ReadEntry("Principal", "Hash", "")
        If (File.Exists(PathInstalador) = False) Then
            esPrecisoActualizar = True
        Else
            Dim hashLocal = NtnLibFactory.NewClsHash.ComputeSha1(PathInstalador)
            ' Option Compare Text makes these string comparisons case-insensitive, so hex letter
            ' case does not matter; a server hash equal to the local one followed by a single "0"
            ' is also accepted as a match.
            If (hashLocal <> hashServidor) Then
                If (hashServidor <> hashLocal & "0") Then
                    esPrecisoActualizar = True
                End If
            End If
        End If
        If (esPrecisoActualizar = False) Then
            Return True
        End If
        ' Archivo may include subfolders: the URL keeps the full relative name, while the temp and
        ' server copies use only the last segment, e.g. sub/Setup.exe downloads from
        ' .../OVC/sub/Setup.exe to Temp\Setup.exe.
        Dim strNombreArchivo As String = inipackage.ReadEntry("Principal", "Archivo", "")
        Dim strUrlPaquete As String = strUrlInstalador
        If (strUrlPaquete.EndsWith("/") = False) Then
            strUrlPaquete = strUrlPaquete & "/"
        End If
        strUrlPaquete = strUrlPaquete & strNombreArchivo
        If (strNombreArchivo.Contains("/") = True OrElse strNombreArchivo.Contains("\") = True) Then
            strNombreArchivo = strNombreArchivo.Substring(strNombreArchivo.LastIndexOfAny({"/"c, "\"c}) + 1)
        End If
        Dim pathPaqueteTemp As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, strNombreArchivo)
        If (NtnLibFactory.NewClsIsxdl.DescargarArchivo(strUrlPaquete, pathPaqueteTemp) = False) Then
            strMensajeError = "No se ha podido descargar el paquete de instalación/Actualización"
            Return False
        End If
        Dim hashDescargado = NtnLibFactory.NewClsHash.ComputeSha1(pathPaqueteTemp)
        ' Uses the same match rule as above; a mismatching download is deleted from Temp before
        ' failing, so it cannot be picked up later.
        If (hashDescargado <> hashServidor AndAlso hashServidor <> hashDescargado & "0") Then
            If (File.Exists(pathPaqueteTemp) = True) Then
                File.Delete(pathPaqueteTemp)
            End If
            strMensajeError = "El paquete de instalación/Actualización descargado no coincide con el indicado en " & cteNombreIni
            Return False
        End If
        ' The destinations use only the last segment, which is the name PathInstalador resolves
        ' through the copied version.ini.
        Dim pathPaqueteServidor As String = Path.Combine(Me.CarpetaOVC, strNombreArchivo)
        Dim pathIniServidor As String = Path.Combine(Me.CarpetaOVC, cteNombreIni)
        Dim fileop As ClsFileOP = NtnLibFactory.NewClsFileOP
        ' The ini and the package are queued together and copied by a single CopyFiles call, and a
        ' False result from it aborts with a message.
        fileop.ConfirmOperation = False

        fileop.AddFiles(pathTempIni, pathIniServidor)
        fileop.AddFiles(pathPaqueteTemp, pathPaqueteServidor)
        If (fileop.CopyFiles() = False) Then
            strMensajeError = "No se han podido copiar los archivos descargados al servidor"
            Return False
        End If
        Return True
    End Function
End Class
