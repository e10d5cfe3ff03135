Option Compare Text

Imports System.Runtime.InteropServices
Imports IVelraNo_3_0_2
Imports Microsoft.Win32

Public Class ClsOVC
    ''' <summary>
    ''' Installer file name used in CarpetaOVC when version.ini does not name an existing file.
    ''' </summary>
    Private ReadOnly cteNombrePaqueteExe As String = "NtnOVCSrvWeb.exe"
    ''' <summary>
    ''' The same name is used for the descriptor in CarpetaOVC, in the download URL and in the temp
    ''' folder.
    ''' </summary>
    Private ReadOnly cteNombreIni As String = "version.ini"

    ''' <summary>
    ''' Parent object that supplies the ini handles, the factory, the folders, the stored review
    ''' date and the update URL; it is stored without a null check.
    ''' </summary>
    Private _parent As ClsEnlaceNotarnet = Nothing

    Friend Sub New(parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub

    <ComVisible(False)>
    Friend ReadOnly Property InisNotarnet As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    <ComVisible(False)>
    Public ReadOnly Property NtnLibFactory As ClsFactory
        Get
            Return _parent.NtnLibFactory
        End Get
    End Property

#Region "checkup"   'Revisión de actualizaciones

    ''' <summary>
    ''' Last review date, kept as text in dd/MM/yyyy form by the parent's Verificaciones object.
    ''' </summary>
    Public Property FechaOvcNotarnet As String
        Get
            Return _parent.Verificaciones.FechaOvcNotarnet
        End Get
        Set(value As String)
            _parent.Verificaciones.FechaOvcNotarnet = value
        End Set
    End Property

    Public Function RevisadaHoy() As Boolean
        Dim dFecha As Date
        ' An empty or differently formatted value fails the parse and counts as not reviewed
        ' today.
        If Not DateTime.TryParseExact(FechaOvcNotarnet, "dd/MM/yyyy", System.Globalization.CultureInfo.CurrentCulture, System.Globalization.DateTimeStyles.None, dFecha) Then Return False

        Dim tsAux As TimeSpan = Date.Today.Subtract(dFecha)

        ' The parsed date has no time part, so subtracting it from Date.Today gives whole days: 0
        ' for today, 1 for yesterday and a negative number for a future date. Only 0 returns True.
        If tsAux.Days = 0 Then Return True

        Return False

    End Function

    'Esta rutina establece como fecha de última revisión la del propio día
    Public Sub AsignarRevisionHoy()

        ' bRevisarHoy starts as True and the branches below only ever set it to True, so every
        ' call writes today's date. It uses the same dd/MM/yyyy format that RevisadaHoy parses.
        Dim dFechaUpdt As New Date
        Dim bRevisarHoy As Boolean = True
        Dim strFechaUpdt As String = FechaOvcNotarnet
        If Not DateTime.TryParseExact(strFechaUpdt, "dd/MM/yyyy", System.Globalization.CultureInfo.CurrentCulture, System.Globalization.DateTimeStyles.None, dFechaUpdt) Then
            bRevisarHoy = True
        Else
            Dim tsAux As TimeSpan = Date.Today.Subtract(dFechaUpdt)
            If tsAux.Days <> 0 Then
                bRevisarHoy = True
            End If

        End If

        If bRevisarHoy Then
            strFechaUpdt = Date.Today.ToString("dd/MM/yyyy")
            FechaOvcNotarnet = strFechaUpdt
        End If
    End Sub

#End Region

    Public ReadOnly Property CarpetaOVC As String
        Get
            Return _parent.Carpetas.OVC
        End Get
    End Property

    ''' <summary>
    ''' Defaults to NtnOVCSrvWeb.exe in CarpetaOVC. If version.ini there has a non-empty
    ''' Principal/Archivo entry, only the file-name part is kept, and it replaces the default when
    ''' that file exists in CarpetaOVC. The ini is reread on every access, and the returned path may
    ''' not exist.
    ''' </summary>
    Public ReadOnly Property PathInstalador As String
        Get
            Dim strPath As String = IO.Path.Combine(CarpetaOVC, cteNombrePaqueteExe)

            'Lee el nombre del archivo a partir 
            Dim strPathVersionIni As String = IO.Path.Combine(CarpetaOVC, cteNombreIni)
            If IO.File.Exists(strPathVersionIni) Then
                Dim ini As New ClsIni(strPathVersionIni)
                Dim strPathFromIni As String = ini.ReadEntry("Principal", "Archivo", "")
                If strPathFromIni <> "" Then
                    ' Keeps the text after the last slash or backslash, so sub/Setup.exe gives
                    ' Setup.exe. With no separator, LastIndexOfAny returns -1 and the whole value
                    ' is kept.
                    Dim strPathInstalador As String = IO.Path.Combine(CarpetaOVC, strPathFromIni.Substring(strPathFromIni.LastIndexOfAny({"/"c, "\"c}) + 1))
                    If IO.File.Exists(strPathInstalador) Then
                        strPath = strPathInstalador
                    End If
                End If
            End If

            Return strPath
        End Get

    End Property

    'Obtiene la versión del OVC instalada
    Public Function ObtenerVersionInstalada(ByRef strVersionInstalada As String) As Boolean
        ' Reads DisplayVersion from the uninstall key under HKEY_LOCAL_MACHINE. A missing key
        ' gives True with an empty version, which InstalarActualizar treats as not installed. Only
        ' an exception gives False.
        Try
            Dim RegPath As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\NtnOVCSrvWeb_is1"
            Using RegKey As RegistryKey = Registry.LocalMachine.OpenSubKey(RegPath, False)
                If RegKey Is Nothing Then
                    ' Por si el OLS no está instalado, lanzamos el OLS
                    strVersionInstalada = ""
                    Return True
                End If

                Dim RegValue As String = "DisplayVersion"

                ' GetValue returns an Object; if the key exists without DisplayVersion, the result
                ' is Nothing rather than an empty string.
                strVersionInstalada = RegKey.GetValue(RegValue)
                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    'Obtiene la versión del servidor
    'Cuando el OVC está en una instalación desatendida (por ejemplo, en un RDP), el número de versión
    '   del OVC está en un fichero version.ini, que contiene el nombre del ejecutable y su versión.
    'Necesitamos saber en ambos casos si la versión que está publicada en el servidor es posterior o no
    '   a la que tenemos instalada
    Public Function ObtenerVersionServidor(ByRef strVersionServidor As String) As Boolean
        ' The server version is the ProductVersion of the installer file chosen by PathInstalador,
        ' trimmed. A missing installer gives True with an empty string; an exception gives False
        ' with an empty string.
        Try
            Dim strExePath As String = PathInstalador
            If Not IO.File.Exists(PathInstalador) Then
                strVersionServidor = ""
                Return True
            End If
            Dim vi = FileVersionInfo.GetVersionInfo(strExePath)
            strVersionServidor = vi.ProductVersion.Trim
            Return True
        Catch ex As Exception
            strVersionServidor = ""
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks, in order, the additional-files folder, the OVC folder and the installer, then
    ''' decides whether to run the installer. strMensajeError explains every early return, including
    ''' the successful ones where nothing was installed.
    ''' </summary>
    Public Function InstalarActualizar(ByRef strMensajeError As String) As Boolean
        'Comprueba que el servidor de descargas esté disponible y es accesible
        If Not IO.Directory.Exists(_parent.Carpetas.ArchivosAdicionales) Then
            strMensajeError = "La carpeta de archivos adicionales en el servidor no existe o no está disponible"
            Return False
        End If


        If Not IO.Directory.Exists(CarpetaOVC) Then
            strMensajeError = "La carpeta del componente Oficina Virtual del Catastro (OVC) en el servidor no existe o no está disponible"
            Return False
        End If

        If Not IO.File.Exists(PathInstalador) Then
            strMensajeError = "El paquete de instalación de la Oficina Virtual del Catastro no existe no no es accesible"
            Return False
        End If


        ' An empty installed version skips the comparison and goes straight to running the
        ' installer.
        Dim strVersionOVCInstalada As String = ""
        Dim bOk As Boolean = ObtenerVersionInstalada(strVersionOVCInstalada)
        If Not bOk Then
            strMensajeError = "Error obteniendo la versión del componente instalado en el sistema"
            Return False
        ElseIf strVersionOVCInstalada <> "" Then
            Dim verstring As IVersionString = NtnLibFactory.NewClsVersionString
            Dim strVersionServidor As String = ""
            bOk = ObtenerVersionServidor(strVersionServidor)
            If Not bOk Then
                strMensajeError = "Error obteniendo la versión del componente del servidor"
                Return False
            End If
            ' When IgualQue or MayorIgualQue reports the installed version as equal to or not
            ' older than the server's, the method returns True without installing. Otherwise
            ' control falls through to the installer.
            If verstring.IgualQue(strVersionOVCInstalada, strVersionServidor) Then
                strMensajeError = "La versión instalada coincide con la almacenada en el servidor"
                Return True
            ElseIf verstring.MayorIgualQue(strVersionOVCInstalada, strVersionServidor) Then
                strMensajeError = "La versión instalada es posterior a la almacenada en el servidor"
                Return True
            End If
        End If

        ' Runs the installer with /SILENT and blocks until it exits; exit code 0 means success.
        ' Exceptions from Start are not caught here and reach the caller.
        Using pr As New System.Diagnostics.Process
            'Establece las propiedades del programa a ejecutar
            With pr.StartInfo
                .FileName = PathInstalador
                .WindowStyle = ProcessWindowStyle.Normal
                .Arguments = "/SILENT"
            End With


            pr.Start()
            pr.WaitForExit()
            If pr.ExitCode = 0 Then
                Return True
            Else
                Return False
            End If
        End Using

    End Function

    'Descarga del servidor el nuevo paquete de actualizaciones
    Public Function DescargarActualizacion(ByRef strMensajeError As String) As Boolean


        ' Refreshes the installer in CarpetaOVC when the published one differs. It fetches
        ' version.ini from the update URL into the temp folder and compares the published SHA-1
        ' with the current installer's. It then downloads and verifies the new installer and
        ' copies both files into CarpetaOVC.
        If Not IO.Directory.Exists(CarpetaOVC) Then
            strMensajeError = "La carpeta de la oficina virtual de catastro en el servidor no existe o no es accesible"
            Return False
        End If

        ' When an installer is already present, its version must be readable, or the method gives
        ' up with an error.
        Dim strVersionInstalador As String = ""
        If IO.File.Exists(PathInstalador) Then
            If Not ObtenerVersionServidor(strVersionInstalador) Then
                strMensajeError = "No se ha podido recuperar la versión del componente OVC almacenado en el servidor"
                Return False
            End If

        End If


        Dim strBaseUrl As String = ""
        Dim strBaseFtp As String = ""
        ' On failure, the message filled in by the parent's CV object is passed back unchanged.
        If Not _parent.CV.ObtenerUrlActualizaciones(strBaseUrl, strMensajeError) Then
            Return False
        End If

        ' Ensures exactly one slash before OVC/: a base of upd becomes upd/OVC/, so the descriptor
        ' URL is upd/OVC/version.ini.
        If Not strBaseUrl.EndsWith("/") Then
            strBaseUrl &= "/"
        End If

        strBaseUrl &= "OVC/"

        'Obtiene la información del archivo con la información sobre el nuevo componente
        strBaseFtp = strBaseUrl & cteNombreIni
        Dim strPathIniLocal As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, cteNombreIni)
        ' Removes any copy of version.ini left in the temp folder by an earlier run before
        ' downloading a new one.
        If IO.File.Exists(strPathIniLocal) Then
            IO.File.Delete(strPathIniLocal)
        End If

        ' The message set by DownloadFromFtp is replaced by a generic one that names version.ini.
        If Not NtnLibFactory.NewClsFtp().DownloadFromFtp(strBaseFtp, strPathIniLocal, strMensajeError, "", "") Then
            strMensajeError = "No se ha podido descargar el archivo " & cteNombreIni & " que contiene información sobre el componente"
            Return False
        End If

        Dim iniVersion As New ClsIni(strPathIniLocal)

        Dim bDescargar As Boolean = False
        ' Published SHA-1 of the installer, read from Principal/Hash.
        Dim sHsah As String = iniVersion.ReadEntry("Principal", "Hash", "")

        If Not IO.File.Exists(PathInstalador) Then
            bDescargar = True
        Else

            ' Comparación a partir del valor HASH del archivo.
            Dim sHashLocal As String = NtnLibFactory.NewClsHash.ComputeSha1(PathInstalador)

            ' A download is needed unless the published hash equals the local one, or equals it
            ' with a trailing 0. For a local hash H, both H and H0 count as a match.
            If sHashLocal <> sHsah AndAlso sHsah <> sHashLocal & "0" Then
                bDescargar = True
            End If

        End If

        If bDescargar Then
            ' The download URL is the OVC folder URL plus the Archivo entry as written, path
            ' included; only the local file name is shortened below.
            Dim strNombreArchivoIns As String = iniVersion.ReadEntry("Principal", "Archivo", "")
            Dim strUrlArchivoIns As String = strBaseUrl
            If Not strBaseUrl.EndsWith("/") Then
                strUrlArchivoIns &= "/"
            End If
            strUrlArchivoIns &= strNombreArchivoIns

            'Corrige el nombre de archivo a descagar. En el archivo comentado, la entrada contiene el path
            ' Cuando eso ocurre, extrae sólo el nombre del archivo
            If strNombreArchivoIns.Contains("/") OrElse strNombreArchivoIns.Contains("\") Then
                ' Keeps only the text after the last slash or backslash, the same name
                ' PathInstalador derives from this entry.
                strNombreArchivoIns = strNombreArchivoIns.Substring(strNombreArchivoIns.LastIndexOfAny({"/"c, "\"c}) + 1)
            End If

            Dim strPathInstaladorLocal As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, strNombreArchivoIns)
            '*** Descarga el paquete que permite actualizar el sistema
            If Not NtnLibFactory.NewClsIsxdl.DescargarArchivo(strUrlArchivoIns, strPathInstaladorLocal) Then
                strMensajeError = "No se ha podido descargar el paquete de instalación/Actualización"
                Return False
            End If

            '*** Comprueba que el paquete descargado coincide con el valor HASH publicado
            Dim sHashDescargado As String = NtnLibFactory.NewClsHash.ComputeSha1(strPathInstaladorLocal)
            ' An empty published hash rejects the download; otherwise the same H or H0 rule
            ' applies. A rejected file is deleted from the temp folder.
            If sHsah = "" OrElse (sHashDescargado <> sHsah AndAlso sHsah <> sHashDescargado & "0") Then
                If IO.File.Exists(strPathInstaladorLocal) Then
                    IO.File.Delete(strPathInstaladorLocal)
                End If
                strMensajeError = "El paquete de instalación/Actualización descargado no coincide con el publicado en el servidor"
                Return False
            End If

            '*** Copiar los archivos descargados al servidor
            Dim strIniOVCServ As String = IO.Path.Combine(CarpetaOVC, cteNombreIni)
            Dim strPathInstaladorOVC As String = IO.Path.Combine(CarpetaOVC, strNombreArchivoIns)

            Dim fop As IFileOP = NtnLibFactory.NewClsFileOP
            fop.ConfirmOperation = False
            fop.AddFiles(strPathIniLocal, strIniOVCServ)
            fop.AddFiles(strPathInstaladorLocal, strPathInstaladorOVC)
            If Not fop.CopyFiles() Then
                strMensajeError = "No se han podido copiar los archivos descargados al servidor"
                Return False
            End If
        End If


        ' Also reached when the hashes matched and nothing was downloaded.
        Return True
    End Function

End Class
