Option Compare Text
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.IO
Imports LorvaRa
Imports System.Runtime.InteropServices
Imports System.Uri
Imports Microsoft.Win32
Imports System.Diagnostics
''' <summary>
''' Gestiona la oficina virtual de catastro
''' </summary>
''' <remarks>Tiene las propiedades y métodos para comprobar si el archivo ejecutable o componente de la
''' oficina virtual de catastro está actualizado, y permite actualizarlo o instalarlo en su caso</remarks>
<ComClass(ClsOVC.ClassId, ClsOVC.InterfaceId, ClsOVC.EventsId)> _
Public Class ClsOVC
    ''' <summary>
    ''' The three GUIDs give COM clients the class, interface and events identities through the
    ''' ComClass attribute; changing any of them gives the class a new COM identity that existing
    ''' registrations do not match.
    ''' </summary>
    Public Const ClassId As String = "4997B286-FAB4-416B-B067-524C87037C84"
    Public Const InterfaceId As String = "A9790142-7279-463B-B023-7430C1567A90"
    Public Const EventsId As String = "4410CA59-FFAD-4C5B-ADAC-1214C95DB50E"

    ''' <summary>
    ''' Default installer name in CarpetaOVC, used by PathInstalador unless version.ini names
    ''' another package that exists there.
    ''' </summary>
    Private ReadOnly cteNombrePaqueteExe As String = "NtnOVCSrvWeb.exe"
    ''' <summary>
    ''' The same name is used for the ini in CarpetaOVC, for its copy in the temp folder and for the
    ''' file fetched from the update URL.
    ''' </summary>
    Private ReadOnly cteNombreIni As String = "version.ini"
    ''' <summary>
    ''' Supplies the folders, the stored revision date, the configuration and the update URL; VB
    ''' names are case-insensitive, so _Parent elsewhere is this same field.
    ''' </summary>
    Private _parent As EnlaceNotarnet = Nothing

    ''' <summary>
    ''' Friend constructor, so the class is only built inside this assembly and always gets its
    ''' parent link here.
    ''' </summary>
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _Parent = parent
    End Sub

    ''' <summary>
    ''' Permite acceder a la clase que gestiona el archivo notarnet.ini
    ''' </summary>
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return Me._Parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' The date is kept as text in dd/MM/yyyy form; AsignarRevisionHoy writes it and RevisadaHoy
    ''' reads it back.
    ''' </summary>
    Public Property FechaOvcNotarnet As String
        Get
            Return _Parent.Verificaciones.FechaOvcNotarnet
        End Get
        Set(value As String)
            _Parent.Verificaciones.FechaOvcNotarnet = value
        End Set
    End Property


    ''' <summary>
    ''' Returns True only when the stored text parses exactly and is today; empty or malformed text
    ''' gives False, and yesterday gives Days = 1, so also False.
    ''' </summary>
    Public Function RevisadaHoy() As Boolean
        Dim datFechaOvc As DateTime

        If DateTime.TryParseExact(FechaOvcNotarnet, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, datFechaOvc) = False Then
            Return False
        End If

        Dim DifFechas As TimeSpan = Date.Today.Subtract(datFechaOvc)

        If DifFechas.Days = 0 Then
            Return True
        End If

        Return False

    End Function
    ''' <summary>
    ''' Stores today's date in the same dd/MM/yyyy form, so that a later RevisadaHoy call on the
    ''' same day returns True.
    ''' </summary>
    Public Sub AsignarRevisionHoy()
        Dim datFechaOvc As DateTime = Nothing

        Dim blnCambiar As Boolean = True

        Dim strFechaOvcNotarnet As String = FechaOvcNotarnet

        If DateTime.TryParseExact(strFechaOvcNotarnet, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, datFechaOvc) = False Then
            blnCambiar = True
        Else
            Dim DifFechas As TimeSpan = Date.Today.Subtract(datFechaOvc)

            If DifFechas.Days <> 0 Then
                blnCambiar = True
            End If


        End If

        If blnCambiar = True Then
            strFechaOvcNotarnet = Date.Today.ToString("dd/MM/yyyy")
            FechaOvcNotarnet = strFechaOvcNotarnet
        End If
    End Sub
    ''' <summary>
    ''' devuelve la carpeta donde está el componente OVC
    ''' </summary>
    Public ReadOnly Property CarpetaOVC As String
        Get
            ' Every path in this class is built under this folder, so it must be set on the parent
            ' before any other member is used.
            Return _Parent.Carpetas.OVC
        End Get
    End Property
    ''' <summary>
    ''' Ruta del paquete de instalación
    ''' </summary>
    ''' <value>la ruta del paquete de instalación</value>
    ''' <returns>La ruta del paquete de instalación actualmente configurada</returns>
    Public ReadOnly Property PathInstalador As String
        Get
            ' Starts from the default name; it is replaced only when version.ini exists, its
            ' Principal/Archivo entry is not empty and that file exists in CarpetaOVC.
            Dim strPathExe As String = Path.Combine(CarpetaOVC, cteNombrePaqueteExe)
            Dim strPathIni As String = Path.Combine(CarpetaOVC, cteNombreIni)
            If File.Exists(strPathIni) = True Then ' en el archivo version.ini está indicado el  nombre del ejecutable(instalador)
                Dim objIniVersion As New ClsIni(strPathIni)
                Dim strNombreArchivoIni As String = objIniVersion.ReadEntry("Principal", "Archivo", "")
                If strNombreArchivoIni <> "" Then
                    ' Keeps only the text after the last "/" or "\": "sub/pkg.exe" becomes
                    ' "pkg.exe", and a name with no separator gives index -1 + 1 = 0, keeping it
                    ' whole.
                    Dim strRutaPaquete As String = Path.Combine(CarpetaOVC, strNombreArchivoIni.Substring(strNombreArchivoIni.LastIndexOfAny({"/"c, "\"c}) + 1))
                    If File.Exists(strRutaPaquete) = True Then
                        strPathExe = strRutaPaquete
                    End If
                End If
            End If
            ' The returned path may not exist, so callers test File.Exists before using it.
            Return strPathExe
        End Get
    End Property
    ''' <summary>
    ''' Devuelve la versión instalada en el equipo
    ''' </summary>
    ''' <returns>la versión instalada en el equipo o cadena vacía si no está instalado</returns>
    ''' <param name="strVersionInstalada">Recibe la versión</param>
    ''' <returns>devuelve True si se obtiene la versión correctamente. False en caso de error.</returns>
    Public Function ObtenerVersionInstalada(ByRef strVersionInstalada As String) As Boolean
        Try

            Dim strRutaReg As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\NtnOVCSrvWeb_is1"
            Using RegKey As RegistryKey = Registry.LocalMachine.OpenSubKey(strRutaReg, False)

                If RegKey Is Nothing = True Then
                    strVersionInstalada = ""
                    Return True
                End If

                Dim strClave As String = "DisplayVersion"

                strVersionInstalada = CStr(RegKey.GetValue(strClave))
                Return True
            End Using

        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Devuelve la versión almacenada en el servidor
    ''' </summary>
    ''' <returns>la versión almacenada en el servidor o un string vacío si no lo está / no está disponible</returns>
    ''' <param name="strVersionServidor">Recibe la versión</param>
    ''' <returns>Si la operación ha sido correcta, o False en caso de error</returns>
    Public Function ObtenerVersionServidor(ByRef strVersionServidor As String) As Boolean
        Try


            Dim strPathExeServidor As String = PathInstalador

            If File.Exists(PathInstalador) = False Then
                strVersionServidor = ""
                Return True
            End If


            ' The version is taken from the package file's ProductVersion resource, without
            ' running it, and trimmed so it compares cleanly.
            Dim objInfoVersion As FileVersionInfo = FileVersionInfo.GetVersionInfo(strPathExeServidor)

            strVersionServidor = objInfoVersion.ProductVersion.Trim()
            Return True

        Catch ex As Exception
            strVersionServidor = ""
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Instala o actualiza el componente ovc
    ''' </summary>
    ''' <param name="strMensajeError">Recibe el mensaje de error en su caso</param>
    Public Function InstalarActualizar(ByRef strMensajeError As String) As Boolean
        If Directory.Exists(_Parent.Carpetas.ArchivosAdicionales) = False Then
            strMensajeError = "La carpeta de archivos adicionales en el servidor no existe o no está disponible"
            Return False
        End If

        If Directory.Exists(CarpetaOVC) = False Then
            strMensajeError = "La carpeta del componente Oficina Virtual del Catastro (OVC) en el servidor no existe o no está disponible"
            Return False
        End If

        If File.Exists(PathInstalador) = False Then
            strMensajeError = "El paquete de instalación de la Oficina Virtual del Catastro no existe no no es accesible"
            Return False
        End If
        Dim strVersionInstalada As String = ""

        If ObtenerVersionInstalada(strVersionInstalada) = False Then
            strMensajeError = "Error obteniendo la versión del componente instalado en el sistema"
            Return False
        End If

        ' An empty installed version means the registry key is missing, so the comparison is
        ' skipped and the installer runs.
        If strVersionInstalada <> "" Then
            Dim objVersionInstalada As New ClsVersionString(strVersionInstalada)
            Dim strVersionServidor As String = ""

            If ObtenerVersionServidor(strVersionServidor) = False Then
                strMensajeError = "Error obteniendo la versión del componente del servidor"
                Return False
            End If
            Dim objVersionServidor As New ClsVersionString(strVersionServidor)
            ' Equality and ordering come from ClsVersionString's operators, not from comparing the
            ' raw strings.
            If objVersionInstalada = objVersionServidor Then
                strMensajeError = "La versión instalada coincide con la almacenada en el servidor"
                Return True
            End If

            If objVersionInstalada > objVersionServidor Then
                strMensajeError = "La versión instalada es posterior a la almacenada en el servidor"
                Return True
            End If
        End If

        ' There is no Try here, so an exception from Start reaches the caller; WaitForExit blocks
        ' until the installer ends.
        Using objInstalar As New Process

            With objInstalar.StartInfo
                .FileName = PathInstalador
                .WindowStyle = ProcessWindowStyle.Normal
                .Arguments = "/SILENT"
            End With

            objInstalar.Start()

            objInstalar.WaitForExit()

            ' Any non-zero exit code returns False without setting strMensajeError.
            If objInstalar.ExitCode = 0 Then
                Return True

            End If
        End Using

        Return False
    End Function
    ''' <summary>
    ''' Descarga la actualización de la OVC del servidor
    ''' </summary>
    ''' <param name="strMensajeError">Es el mensaje de error en su caso</param>
    ''' <returns>Si la operación ha sido correcta</returns>
    Function DescargarActualizacion(ByRef strMensajeError As String) As Boolean
        If Directory.Exists(CarpetaOVC) = False Then
            strMensajeError = "La carpeta de la oficina virtual de catastro en el servidor no existe o no es accesible"
            Return False
        End If

        Dim strVersionServidor As String = ""

        ' The server version is only read when a package exists, and a failure to read it stops
        ' the update.
        If File.Exists(PathInstalador) = True Then
            If ObtenerVersionServidor(strVersionServidor) = False Then
                strMensajeError = "No se ha podido recuperar la versión del componente OVC almacenado en el servidor"
                Return False
            End If
        End If

        Dim strUrl As String = ""
        Dim strUrlIni As String = ""

        If _Parent.CV.ObtenerUrlActualizaciones(strUrl, strMensajeError) = False Then
            Return False
        End If
        ' Ensures one separator, so a base URL ".../upd" becomes ".../upd/OVC/".
        If strUrl.EndsWith("/") = False Then
            strUrl = strUrl & "/"
        End If
        strUrl = strUrl & "OVC/"

        strUrlIni = strUrl & cteNombreIni
        Dim strPathIniTemp As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, cteNombreIni)
        ' Deletes the earlier temp copy so that an old ini cannot be read if this download leaves
        ' no file.
        If File.Exists(strPathIniTemp) = True Then
            File.Delete(strPathIniTemp)
        End If

        Dim objFtp As New ClsFtp

        ' User and password are passed as empty strings.
        If objFtp.DownloadFromFtp(New Uri(strUrlIni), strPathIniTemp, _
                                      strMensajeError, "", "") = False Then
            strMensajeError = "No se ha podido descargar el archivo " & cteNombreIni & " que contiene información sobre el componente"
            Return False
        End If

        Dim objINI As New ClsIni(strPathIniTemp)

        Dim blnDescargarInstalador As Boolean = False
        ' An empty Hash is returned when the entry is missing.
        Dim strHashtest As String = objINI.ReadEntry("Principal", "Hash", "")

        If File.Exists(PathInstalador) = False Then
            blnDescargarInstalador = True
        Else
            Dim strHash As String = New ClsHash().ComputeSha1(PathInstalador)
            ' Under Option Compare Text the <> test ignores case, so "ab12" computed against
            ' "AB12" in the ini counts as equal; the ini value may also be the computed hash
            ' followed by "0".
            If strHash <> strHashtest AndAlso strHashtest <> strHash & "0" Then
                blnDescargarInstalador = True
            End If
        End If

        If blnDescargarInstalador = True Then
            Dim strArchivo As String = objINI.ReadEntry("Principal", "Archivo", "")

            Dim strUrlDescargaInstalador As String = strUrl

            If strUrl.EndsWith("/") = False Then
                strUrlDescargaInstalador = strUrlDescargaInstalador & "/"

            End If

            strUrlDescargaInstalador = strUrlDescargaInstalador & strArchivo

            ' The URL keeps the full relative path while the local file keeps only its last part:
            ' "v2/setup.exe" is fetched from ".../OVC/v2/setup.exe" and saved as "setup.exe" in
            ' the temp folder.
            If strArchivo.Contains("/") = True OrElse strArchivo.Contains("\") = True Then
                strArchivo = strArchivo.Substring(strArchivo.LastIndexOfAny({"/"c, "\"c}) + 1)
            End If

            Dim strPathArchivoADescargar As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, strArchivo)

            Dim objClsIsxdl As New ClsIsxdl

            If objClsIsxdl.DescargarArchivo(strUrlDescargaInstalador, strPathArchivoADescargar) = False Then
                strMensajeError = "No se ha podido descargar el paquete de instalación/Actualización"
                Return False
            End If

            'Comprobar que el paquete descargado coincide con el publicado en el archivo "version.ini"
            Dim strHashDescargado As String = New ClsHash().ComputeSha1(strPathArchivoADescargar)
            ' An empty Hash rejects every download; any mismatch deletes the downloaded file so it
            ' is never copied into CarpetaOVC.
            If strHashtest = "" OrElse (strHashDescargado <> strHashtest AndAlso strHashtest <> strHashDescargado & "0") Then
                If File.Exists(strPathArchivoADescargar) = True Then
                    File.Delete(strPathArchivoADescargar)
                End If
                strMensajeError = "El paquete de instalación/Actualización descargado no coincide con el publicado"
                Return False
            End If

            ' Copying the ini next to the package means PathInstalador afterwards resolves to the
            ' new package through its Archivo entry.
            Dim strDestinoIni As String = Path.Combine(CarpetaOVC, cteNombreIni)
            Dim strDestino As String = Path.Combine(CarpetaOVC, strArchivo)

            ' Both source and destination pairs are queued first and then copied in a single
            ' CopyFiles call.
            Dim objFileOp As New ClsFileOP With {.ConfirmOperation = False}

            objFileOp.AddFiles(strPathIniTemp, strDestinoIni)
            objFileOp.AddFiles(strPathArchivoADescargar, strDestino)

            If objFileOp.CopyFiles() = False Then
                strMensajeError = "No se han podido copiar los archivos descargados al servidor"
                Return False
            End If

        End If

        ' Also returned when the local package already matched the published hash and nothing was
        ' downloaded.
        Return True
    End Function

End Class
