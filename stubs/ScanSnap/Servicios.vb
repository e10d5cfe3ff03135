' Stand-in for the ScanSnap wrapper's services (not to be had; no ScanSnap here). The ScanSnaps
' "connected" are the subfolders of the folder that the environment variable SCANSNAP_DEVICES names,
' each named after its model (IX500, SV600, ...; any other name is an Other device); the image files
' of a device's folder, read in name order, are the pages it scans, written as one multi-page TIFF.
Imports GdPicture9
Imports Lorvivex.Data.ScanSnap.Entities
Imports Lorvivex.Services.ScanSnap.Interfaces
Imports Microsoft.Win32

Namespace Lorvivex.Services.ScanSnap.Interfaces

    Public Interface IStartScanningService
        Function Scan(ByVal AplicationName As String, ByVal Profile As ScanProfile) As ResulScan
    End Interface

    Public Interface IregistryAplicationService
        Sub SetAplicationData(ByVal RutaIni As String)
        Sub RegistrarAplicacionEnRegistro()
    End Interface

    Public Interface IInfoScanSnapService
        Function ListAvailablesScanSnapDevices() As List(Of EnumScanSnapDevices)
        Function GetNamesOthersScanSnap() As String
    End Interface

End Namespace

Namespace Lorvivex.Services.ScanSnap

    Public Class ServiceFactory

        Public Function CreateStartScanningService() As IStartScanningService
            Return New ScanSnapDispositivos
        End Function

        Public Function CreateRegistryAplicationService() As IregistryAplicationService
            Return New ScanSnapRegistro
        End Function

        Public Function CreateInfoScanSnapService() As IInfoScanSnapService
            Return New ScanSnapDispositivos
        End Function

    End Class

    Friend Class ScanSnapDispositivos
        Implements IStartScanningService, IInfoScanSnapService

        ''' <summary>The devices' folders in name order; none when SCANSNAP_DEVICES names no folder.</summary>
        Private Shared Function Carpetas() As List(Of String)
            Dim carpeta = Environment.GetEnvironmentVariable("SCANSNAP_DEVICES")
            If String.IsNullOrEmpty(carpeta) OrElse Not Directory.Exists(carpeta) Then Return New List(Of String)
            Return Directory.GetDirectories(carpeta).OrderBy(Function(d) d, StringComparer.OrdinalIgnoreCase).ToList()
        End Function

        Private Shared Function Modelo(ByVal Carpeta As String) As EnumScanSnapDevices
            Dim dispositivo As EnumScanSnapDevices
            If [Enum].TryParse(Path.GetFileName(Carpeta), True, dispositivo) Then Return dispositivo
            Return EnumScanSnapDevices.Other
        End Function

        Public Function ListAvailablesScanSnapDevices() As List(Of EnumScanSnapDevices) Implements IInfoScanSnapService.ListAvailablesScanSnapDevices
            Return Carpetas().Select(AddressOf Modelo).ToList()
        End Function

        Public Function GetNamesOthersScanSnap() As String Implements IInfoScanSnapService.GetNamesOthersScanSnap
            Return String.Join(";", Carpetas().Where(Function(c) Modelo(c) = EnumScanSnapDevices.Other).Select(Function(c) Path.GetFileName(c)))
        End Function

        ''' <summary>
        ''' Scans the pages of the profile's device (else of the first device) into
        ''' SaveFolder\FileName.tif, black and white (CCITT G4) in colour mode Bw, else LZW.
        ''' </summary>
        Public Function Scan(ByVal AplicationName As String, ByVal Profile As ScanProfile) As ResulScan Implements IStartScanningService.Scan
            Dim resultado As New ResulScan With {.ResulCode = EnumResulScan.Error}
            Dim dispositivos = Carpetas()
            Dim carpeta = If(dispositivos.FirstOrDefault(Function(c) Modelo(c) = Profile.Scanning.Device), dispositivos.FirstOrDefault())
            If carpeta Is Nothing Then
                resultado.Message = "No hay ningún ScanSnap conectado"
                Return resultado
            End If
            Dim paginas = Directory.GetFiles(carpeta).OrderBy(Function(f) f, StringComparer.OrdinalIgnoreCase).ToList()
            If paginas.Count = 0 Then
                resultado.Message = "No hay papel en el ScanSnap"
                Return resultado
            End If
            Dim imaging As New GdPictureImaging
            Dim documento = imaging.CreateGdPictureImageFromFile(paginas(0))
            For Each pagina In paginas.Skip(1)
                imaging.TiffAppendPageFromGdPictureImage(documento, imaging.CreateGdPictureImageFromFile(pagina))
            Next
            Dim archivo = Path.Combine(Profile.Scanning.SaveFolder, Profile.Scanning.FileName & ".tif")
            Dim compresion = If(Profile.Scanning.ColorMode = EnumColorMode.Bw, TiffCompression.TiffCompressionCCITT4, TiffCompression.TiffCompressionLZW)
            Dim estado = If(documento = 0, imaging.GetStat(), imaging.TiffSaveMultiPageToFile(documento, archivo, compresion))
            imaging.ClearGdPicture()
            If estado <> GdPictureStatus.OK Then
                resultado.Message = estado.ToString()
                Return resultado
            End If
            resultado.ResulCode = EnumResulScan.Seccessfull
            resultado.ScannedFiles.Add(archivo)
            Return resultado
        End Function

    End Class

    ''' <summary>Registers the calling program with ScanSnap: its key under HKLM\SOFTWARE\PFU\ScanSnap Extension names its profile file.</summary>
    Friend Class ScanSnapRegistro
        Implements IregistryAplicationService

        Private RutaIni As String = ""

        Public Sub SetAplicationData(ByVal RutaIni As String) Implements IregistryAplicationService.SetAplicationData
            Me.RutaIni = RutaIni
        End Sub

        Public Sub RegistrarAplicacionEnRegistro() Implements IregistryAplicationService.RegistrarAplicacionEnRegistro
            Dim programa = Process.GetCurrentProcess().ProcessName.Replace(".vshost", String.Empty).Trim()
            Dim clave = If(Environment.Is64BitOperatingSystem, "SOFTWARE\Wow6432Node\PFU\ScanSnap Extension\", "SOFTWARE\PFU\ScanSnap Extension\") & programa
            Using registro = Registry.LocalMachine.CreateSubKey(clave)
                registro.SetValue("ProfileIni", RutaIni)
            End Using
        End Sub

    End Class

End Namespace
