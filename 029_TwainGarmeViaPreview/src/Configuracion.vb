' Builds the per-user and machine-wide folder paths used by the scanner preview, and reads or
' writes the interface language. The per-user configuration folder lives under roaming AppData and
' is created on demand. The log path and the TEMP subfolder are both built from it, so each call
' to them checks the folder again and may create it. Path failures are mostly swallowed and
' returned as an empty string. The language is held in the Digitalizar.Default settings object and
' is not saved here.
Imports System.IO

Public Module Configuracion

#Region "Variables"
    Private RutaAppdata As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    Public Property gHandlerVentana As IntPtr = IntPtr.Zero

#End Region

#Region "Funciones"
    Private Const cteCarpetaConfiguracion As String = "Lorvivex\GarmeVia\"
    Private Const cteDefaultNombreLog As String = "GarmeVia.log"
    Private Const cteCarpetaTemp As String = "TEMP"
    ''' <summary>
    ''' Returns the folder with a trailing "\", because the constant ends in one, and creates it if
    ''' it is missing; any exception, such as access denied, gives "".
    ''' </summary>
    Public Function RutaCarpetaConfigutacion() As String
        Dim strRuta As String = ""
        Try
            strRuta = System.IO.Path.Combine(RutaAppdata, cteCarpetaConfiguracion)
            If Not Directory.Exists(strRuta) Then Directory.CreateDirectory(strRuta)
        Catch ex As Exception
            strRuta = ""
        End Try
        Return strRuta
    End Function

    Public Function RutaDelArchivoDeLog() As String
        Dim strNombreLog As String = ""
        Try
            ' If the configuration folder is "", Combine gives just "GarmeVia.log", which is
            ' relative to the current directory.
            strNombreLog = System.IO.Path.Combine(RutaCarpetaConfigutacion(), cteDefaultNombreLog)
        Catch ex As Exception
            strNombreLog = ""
        End Try
        Return strNombreLog
    End Function

    ''' <summary>
    ''' Has no Try, so a failure to create the folder reaches the caller. If the configuration
    ''' folder comes back as "", this becomes a relative "TEMP\".
    ''' </summary>
    Public Function RutaCarpetaTemporal() As String
        Dim ruta As String = ""
        Dim RutaTEMP = System.IO.Path.Combine(RutaCarpetaConfigutacion, cteCarpetaTemp)
        If Not Microsoft.VisualBasic.FileIO.FileSystem.DirectoryExists(RutaTEMP) Then
            Microsoft.VisualBasic.FileIO.FileSystem.CreateDirectory(RutaTEMP)
        End If
        ' Callers rely on this trailing "\": RutaArchivoTemporal appends a file prefix directly,
        ' and GetNombreRutaTemp_DEBUG appends "DEBUG".
        If Not RutaTEMP.EndsWith("\") Then RutaTEMP += "\"
        ruta = RutaTEMP
        Return ruta
    End Function

    Friend Function RutaCarpetaAplicacion() As String
        Dim cteRutaDLLs As String
        ' Machine-wide folder shared by all users; it is built by concatenation, so it ends in
        ' "\", and it is not created here.
        cteRutaDLLs = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & "\Lorvivex\Garmevia\"
        Return cteRutaDLLs
    End Function


    ''' <summary>
    ''' This OCR folder is machine-wide, unlike strpathOCR in ntnGdPicture, which sits beside the
    ''' executable.
    ''' </summary>
    Friend Function RutaMotorOCRspa() As String
        Return System.IO.Path.Combine(RutaCarpetaAplicacion, "OCR")
    End Function

    Public Sub SetLocalizacionEnIngles()
        SetLocalizacion("EN")
    End Sub

    Public Sub SetLocalizacionEnCastellano()
        SetLocalizacion("ES")
    End Sub

    Public Function GetLocalizacion() As String
        Return Digitalizar.Default.Lenguaje
    End Function

    ''' <summary>
    ''' Reached only through the "EN" and "ES" wrappers; the value persists only when
    ''' Digitalizar.Default.Save runs.
    ''' </summary>
    Private Sub SetLocalizacion(lang As String)
        Digitalizar.Default.Lenguaje = lang
    End Sub

#End Region
End Module
