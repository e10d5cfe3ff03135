Imports System.IO

''' <summary>
''' Clase que obtiene las rutas de configuración de la aplicación
''' Los configuradores tener la ruta dónde alojar los ficheros de confiración en un entorno de trabajo multientorno. Usados por varios usuarios.
''' las claves para su obtención
''' </summary>
Public Module Configuracion
    ''' <summary>
    ''' Ventana de inicio para abrir los expedientes
    ''' </summary>
    Public Property gHandlerVentana As IntPtr = IntPtr.Zero

    ''' <summary>
    ''' Ruta de la aplicación en C:\Users\USUARIO\AppData\Roaming
    ''' </summary>
    Dim RutaAppdata As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    Private Const cteCarpetaConfiguracion As String = "Lorvivex\GarmeVia\"
    Private Const cteDefaultNombreLog As String = "GarmeVia.log"
    ''' <summary>
    ''' Carpeta donde se guardar datos complementarios del preview.
    ''' </summary>
    Private Const cteCarpetaTemp As String = "TEMP"


    ''' <summary>
    ''' Creates the folder under the roaming AppData of the current user on first use. It returns ""
    ''' if creation fails.
    ''' </summary>
    Public Function RutaCarpetaConfigutacion() As String
        RutaCarpetaConfigutacion = ""
        Try
            RutaCarpetaConfigutacion = Path.Combine(RutaAppdata, cteCarpetaConfiguracion)

            If Not Directory.Exists(RutaCarpetaConfigutacion) Then
                Directory.CreateDirectory(RutaCarpetaConfigutacion)
            End If

        Catch ex As Exception
            RutaCarpetaConfigutacion = ""
        End Try
        Return RutaCarpetaConfigutacion
    End Function

    Public Function RutaDelArchivoDeLog() As String
        RutaDelArchivoDeLog = ""
        Try
            ' If the folder lookup returned "", Path.Combine yields just the file name, which
            ' resolves against the working directory.
            RutaDelArchivoDeLog = Path.Combine(RutaCarpetaConfigutacion(), cteDefaultNombreLog)

        Catch ex As Exception
            RutaDelArchivoDeLog = ""
        End Try
        Return RutaDelArchivoDeLog
    End Function

    ''' <summary>
    ''' There is no Try here, so creation errors reach the caller. The result always ends with "\".
    ''' </summary>
    Public Function RutaCarpetaTemporal() As String
        RutaCarpetaTemporal = ""
        Dim strCarpeta As String = Path.Combine(RutaCarpetaConfigutacion(), cteCarpetaTemp)
        If Not Microsoft.VisualBasic.FileIO.FileSystem.DirectoryExists(strCarpeta) Then
            Microsoft.VisualBasic.FileIO.FileSystem.CreateDirectory(strCarpeta)
        End If
        If Not strCarpeta.EndsWith("\") Then strCarpeta += "\"
        RutaCarpetaTemporal = strCarpeta
        Return RutaCarpetaTemporal
    End Function

    Friend Function RutaCarpetaAplicacion() As String
        ' This folder is under CommonApplicationData, is shared by all users, and is not created
        ' here.
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Lorvivex\Garmevia\"
    End Function

    Friend Function RutaMotorOCRspa() As String
        Return Path.Combine(RutaCarpetaAplicacion(), "OCR")
    End Function


End Module
