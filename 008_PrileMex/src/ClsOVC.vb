Option Compare Text

Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO
Imports IPrileMex

''' <summary>
''' COM clients bind to this class through the three identifiers below.
''' </summary>
<Microsoft.VisualBasic.ComClass(ClsOVC.ClassId, ClsOVC.InterfaceId, ClsOVC.EventsId)> _
Public Class ClsOVC
    Implements IPrileMex.IOVC

#Region "Interface"
    Public Const ClassId As String = "821B5E84-A51D-49E3-AA5B-F41FE28C81E0"
    Public Const InterfaceId As String = "250A3031-BB3D-46D8-A681-6E1FEC24C317"
    Public Const EventsId As String = "A60F0578-D717-4013-9F6D-F0B422EBD9E0"
#End Region 'COMClass GUID

#Region "Privado"
    <System.Runtime.InteropServices.ComVisible(False)>
    Friend ReadOnly Property InisLorvivex As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property
    ''' <summary>
    ''' Hidden from COM. Unlike ClsNotarios, this class borrows the parent's factory instead of
    ''' creating its own.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)>
    Public ReadOnly Property NtnLibFactory() As ClsVelraNoFactory
        Get
            Return _parent.NtnLibFactory
        End Get
    End Property
    Dim _parent As ClsEnlaceNotarnet = Nothing
#End Region 'Declaraciones privadas

#Region "Constructores"
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        MyBase.New()
        _parent = parent
    End Sub
#End Region 'Constructores

#Region "Interface pública"

    ''' <summary>
    ''' The revision date is stored as text by the parent's Verificaciones object. RevisadaHoy and
    ''' AsignarRevisionHoy read and write it in "dd/MM/yyyy" form.
    ''' </summary>
    Public Property FechaOvcLorvivex As String Implements IOVC.FechaOvcNotarnet
        Get
            Return _parent.Verificaciones.FechaOvcNotarnet
        End Get
        Set(value As String)
            _parent.Verificaciones.FechaOvcNotarnet = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True only when the stored text parses exactly as "dd/MM/yyyy" and equals today. Both
    ''' dates carry midnight as their time, so ts.Days is a whole-day difference: yesterday gives 1
    ''' and a future date gives a negative number, and both return False. Empty or malformed text
    ''' also returns False.
    ''' </summary>
    Public Function RevisadaHoy() As Boolean Implements IOVC.RevisadaHoy
        Dim daFechaActualizacionOVC As Date
        Dim ts As TimeSpan

        If Not Date.TryParseExact(FechaOvcLorvivex, "dd/MM/yyyy", System.Globalization.CultureInfo.CurrentCulture, System.Globalization.DateTimeStyles.None, daFechaActualizacionOVC) Then
            RevisadaHoy = False
            Exit Function
        End If

        ts = Date.Today.Subtract(daFechaActualizacionOVC)
        If ts.Days = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub AsignarRevisionHoy() Implements IOVC.AsignarRevisionHoy
        ' blnRevision starts as True and no branch sets it to False. Every call therefore writes
        ' today's date, whatever was stored before.
        Dim daFechaActualizacionOVC As Date = Nothing
        Dim blnRevision As Boolean = True
        Dim strFechaRevisionOVC As String

        strFechaRevisionOVC = FechaOvcLorvivex
        If Not Date.TryParseExact(strFechaRevisionOVC, "dd/MM/yyyy", System.Globalization.CultureInfo.CurrentCulture, System.Globalization.DateTimeStyles.None, daFechaActualizacionOVC) Then
            blnRevision = True
        Else
            If Date.Today.Subtract(daFechaActualizacionOVC).Days <> 0 Then
                blnRevision = True
            End If
        End If
        If blnRevision Then
            strFechaRevisionOVC = Date.Today.ToString("dd/MM/yyyy")
            FechaOvcLorvivex = strFechaRevisionOVC
        End If
    End Sub

    ''' <summary>
    ''' The folder of the OVC component, taken from the parent's Carpetas. PathInstalador,
    ''' InstalarActualizar and DescargarActualizacion all resolve their paths against it.
    ''' </summary>
    Public ReadOnly Property CarpetaOVC As String Implements IOVC.CarpetaOVC
        Get
            Return _parent.Carpetas.OVC
        End Get
    End Property


    ''' <summary>
    ''' The default installer name, used when version.ini gives no usable package.
    ''' DescargarActualizacion copies version.ini into CarpetaOVC next to the package.
    ''' </summary>
    Private cteNombrePaqueteExe As String = "NtnOVCSrvWeb.exe"
    Private cteNombreIni As String = "version.ini"
    ''' <summary>
    ''' Prefers the package named by Principal/Archivo in CarpetaOVC\version.ini, keeping only the
    ''' part after the last slash or backslash. For example, "sub/pkg.exe" becomes
    ''' CarpetaOVC\pkg.exe, and a name without separators is kept whole because LastIndexOfAny gives
    ''' -1. If the ini file, the entry or that package is missing, the default path is returned even
    ''' if that file is absent too.
    ''' </summary>
    Public ReadOnly Property PathInstalador As String Implements IOVC.PathInstalador
        Get
            Dim strPathDef As String = IO.Path.Combine(CarpetaOVC, cteNombrePaqueteExe)
            Dim strPathVersionIni As String = IO.Path.Combine(CarpetaOVC, cteNombreIni)
            Dim oIni As IBelneTro.ClsIni
            Dim strPaquete As String
            Dim strPathPaquete As String

            If IO.File.Exists(strPathVersionIni) Then
                oIni = NtnLibFactory.NewClsIni(strPathVersionIni)
                strPaquete = oIni.ReadEntry("Principal", "Archivo", "")
                If strPaquete <> "" Then
                    strPathPaquete = IO.Path.Combine(CarpetaOVC, strPaquete.Substring(strPaquete.LastIndexOfAny({"/"c, "\"c}) + 1))
                    If IO.File.Exists(strPathPaquete) Then
                        Return strPathPaquete
                    End If
                End If
            End If
            Return strPathDef
        End Get
    End Property

    ''' <summary>
    ''' Reads DisplayVersion from the NtnOVCSrvWeb_is1 uninstall key under HKEY_LOCAL_MACHINE,
    ''' opened read-only. A missing key means not installed: the value becomes the empty string and
    ''' the result is still True. False signals only an exception, and in that case the value is
    ''' left as the caller passed it.
    ''' </summary>
    Public Function ObtenerVersionInstalada(ByRef strVersionInstalada As String) As Boolean Implements IOVC.ObtenerVersionInstalada

        Try
            Dim key As Microsoft.Win32.RegistryKey
            Dim KeyPath, sValue As String

            KeyPath = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\NtnOVCSrvWeb_is1"
            key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(KeyPath, False)
            If key Is Nothing Then
                strVersionInstalada = ""
                Return True
            End If
            Using key
                sValue = "DisplayVersion"
                strVersionInstalada = CStr(key.GetValue(sValue))
            End Using
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Reports the product version stored in the installer file, trimmed. A missing installer
    ''' yields the empty string with True; any exception clears the value and returns False.
    ''' </summary>
    Public Function ObtenerVersionServidor(ByRef strVersionServidor As String) As Boolean Implements IOVC.ObtenerVersionServidor
        Try
            Dim strPathInstalador As String = PathInstalador

            If Not IO.File.Exists(PathInstalador) Then
                strVersionServidor = ""
                Return True
            End If
            Dim fv As FileVersionInfo
            fv = FileVersionInfo.GetVersionInfo(strPathInstalador)
            strVersionServidor = fv.ProductVersion.Trim
            Return True
        Catch ex As Exception
            strVersionServidor = ""
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Checks the ArchivosAdicionales folder, CarpetaOVC and the installer file in that order,
    ''' failing with a message at the first one missing. If nothing is installed, the comparison is
    ''' skipped and the installer runs; otherwise it runs only when the server version is newer.
    ''' </summary>
    Public Function InstalarActualizar(ByRef strMensajeError As String) As Boolean Implements IOVC.InstalarActualizar

        Dim strVersionInstalada As String
        Dim strVersionServidor As String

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

        'Obtener versión instalada en el sistema
        strVersionInstalada = ""
        If Not ObtenerVersionInstalada(strVersionInstalada) Then
            strMensajeError = "Error obteniendo la versión del componente instalado en el sistema"
            Return False
        End If

        If strVersionInstalada <> "" Then
            Dim oVer As IBelneTro.ClsVersionString
            oVer = NtnLibFactory.NewClsVersionString

            'Obtener versión almacenada en el servidor
            strVersionServidor = ""
            If Not ObtenerVersionServidor(strVersionServidor) Then
                strMensajeError = "Error obteniendo la versión del componente del servidor"
                Return False
            End If

            'La versión instalada es la de la última versión
            If oVer.IgualQue(strVersionInstalada, strVersionServidor) Then
                strMensajeError = "La versión instalada coincide con la almacenada en el servidor"
                Return True
            End If

            'No es necesario actualizar porque la versión instalada es mayor que la del servidor
            If oVer.MayorIgualQue(strVersionInstalada, strVersionServidor) Then
                ' Reached only when the versions differ, so the installed version is strictly
                ' newer here. strMensajeError carries informational text even on True.
                strMensajeError = "La versión instalada es posterior a la almacenada en el servidor"
                Return True
            End If
        End If

        'Instalar/actualizar. Ejecutar el paquete de instalación de la carpeta OVC
        Dim oProcess As Process
        ' Runs the installer with /SILENT and blocks until it exits, treating exit code 0 as the
        ' only success. On failure strMensajeError is not set, and exceptions from Start reach the
        ' caller.
        oProcess = New Process
        Using oProcess

            oProcess.StartInfo.FileName = PathInstalador
            oProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            oProcess.StartInfo.Arguments = "/SILENT"
            oProcess.Start()
            oProcess.WaitForExit()

            If oProcess.ExitCode = 0 Then
                Return True
            Else
                Return False
            End If
        End Using
    End Function


    ''' <summary>
    ''' Downloads version.ini to the temp folder and uses its SHA-1 to decide whether the package
    ''' must be fetched. A fetched package is verified against that hash before both files are
    ''' copied into CarpetaOVC.
    ''' </summary>
    Public Function DescargarActualizacion(ByRef strMensajeError As String) As Boolean Implements IOVC.DescargarActualizacion
        Dim strVersionServidor As String
        Dim strUrl As String
        Dim strUrlArchivo As String
        Dim strPathArchivoIniTmp As String
        Dim oFtp As IBelneTro.ClsFtp
        Dim oHash As IBelneTro.ClsHash
        Dim oFileOp As IBelneTro.ClsFileOP
        Dim oIni As IBelneTro.ClsIni
        Dim blnDescargarPaquete As Boolean
        Dim strHash As String
        Dim strHashDescargada As String
        Dim strArchivo As String
        Dim strPathDestino As String
        Dim strPathArchivoTmp As String
        Dim strUrlComponenteNtn As String
        Dim pathcteHashCTV As String


        If Not IO.Directory.Exists(CarpetaOVC) Then
            strMensajeError = "La carpeta de la oficina virtual de catastro en el servidor no existe o no es accesible"
            Return False
        End If

        strVersionServidor = ""
        If IO.File.Exists(PathInstalador) Then
            If Not ObtenerVersionServidor(strVersionServidor) Then
                strMensajeError = "No se ha podido recuperar la versión del componente OVC almacenado en el servidor"
                Return False
            End If
        End If


        strUrl = ""
        strUrlArchivo = ""
        ' The base URL comes from the parent's CV object, which fills strMensajeError on failure.
        ' "OVC/" is appended after making sure the base ends in a slash.
        If Not _parent.CV.ObtenerUrlActualizaciones(strUrl, strMensajeError) Then Return False
        If Not strUrl.EndsWith("/") Then strUrl += "/"
        strUrl += "OVC/"
        strUrlArchivo = strUrl & cteNombreIni
        strPathArchivoIniTmp = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, cteNombreIni)
        ' An old temp copy is deleted so that the ini read below comes from this download.
        If IO.File.Exists(strPathArchivoIniTmp) Then IO.File.Delete(strPathArchivoIniTmp)

        ' The FTP download passes empty user and password strings, and on failure its error text
        ' is replaced by a fixed message.
        oFtp = NtnLibFactory.NewClsFtp

        'Descargar el archivo "version.ini"
        If Not oFtp.DownloadFromFtp(New Uri(strUrlArchivo), strPathArchivoIniTmp, strMensajeError, "", "") Then
            strMensajeError = "No se ha podido descargar el archivo " & cteNombreIni & " que contiene información sobre el componente"
            Return False
        End If

        oIni = NtnLibFactory.NewClsIni(strPathArchivoIniTmp)
        strHash = oIni.ReadEntry("Principal", "Hash", "")
        oHash = NtnLibFactory.NewClsHash

        blnDescargarPaquete = False
        ' The package is fetched if no installer exists, or if the local SHA-1 matches neither the
        ' published hash nor the published hash minus a trailing "0". Option Compare Text makes
        ' these comparisons case-insensitive, so "AB12" equals "ab12", and a published "ab120"
        ' also matches a local "ab12".
        If Not IO.File.Exists(PathInstalador) Then blnDescargarPaquete = True
        If Not blnDescargarPaquete Then
            strHashDescargada = oHash.ComputeSha1(PathInstalador)
            If strHashDescargada <> strHash Then
                If strHash <> strHashDescargada & "0" Then
                    'El archivo es distinto al publicado en el FTP y debe descargarse
                    blnDescargarPaquete = True
                End If
            End If
        End If

        If blnDescargarPaquete Then
            'Bajar el archivo ejecutable
            strArchivo = oIni.ReadEntry("Principal", "Archivo", "")
            strUrlComponenteNtn = strUrl
            If Not strUrlComponenteNtn.EndsWith("/") Then strUrlComponenteNtn += "/"
            strUrlComponenteNtn += strArchivo

            ' The URL keeps any subpath from Archivo, but the local names keep only the last
            ' segment. For example, "pkg/setup.exe" is fetched from .../OVC/pkg/setup.exe and
            ' saved as setup.exe.
            If strArchivo.Contains("/") OrElse strArchivo.Contains("\") Then
                strArchivo = strArchivo.Substring(strArchivo.LastIndexOfAny({"/"c, "\"c}) + 1)
            End If

            strPathArchivoTmp = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, strArchivo)
            'Descargar el paquete
            If Not NtnLibFactory.NewClsIsxdl.DescargarArchivo(strUrlComponenteNtn, strPathArchivoTmp) Then
                strMensajeError = "No se ha podido descargar el paquete de instalación/Actualización"
                Return False
            End If

            'Comprobar que el paquete descargado coincide con el publicado en el archivo "version.ini"
            strHashDescargada = oHash.ComputeSha1(strPathArchivoTmp)
            ' Applies the same hash rule as above and also rejects an empty published hash. The
            ' temp file is deleted so that a mismatched package is never copied.
            If strHash = "" OrElse (strHashDescargada <> strHash AndAlso strHash <> strHashDescargada & "0") Then
                If IO.File.Exists(strPathArchivoTmp) Then IO.File.Delete(strPathArchivoTmp)
                strMensajeError = "El paquete de instalación/Actualización descargado no coincide con el publicado"
                Return False
            End If

            'Copiar los archivos temporales: el paquete y el archivo "version.ini" a su ubicación definitiva en el servidor
            strPathDestino = IO.Path.Combine(CarpetaOVC, cteNombreIni)
            ' Copying version.ini next to the package makes PathInstalador resolve to the new
            ' package name afterwards.
            pathcteHashCTV = IO.Path.Combine(CarpetaOVC, strArchivo)
            oFileOp = NtnLibFactory.NewClsFileOP
            oFileOp.ConfirmOperation = False
            oFileOp.AddFiles(strPathArchivoIniTmp, strPathDestino)
            oFileOp.AddFiles(strPathArchivoTmp, pathcteHashCTV)
            If Not oFileOp.CopyFiles() Then
                strMensajeError = "No se han podido copiar los archivos descargados al servidor"
                Return False
            End If

        End If
        ' True also covers the case where the local package already matched and nothing was
        ' downloaded.
        Return True
    End Function


#End Region 'Interface pública

End Class
