Imports Lorvivex.Data.ScanSnap.Entities
Imports Lorvivex.Services.ScanSnap.Interfaces
Imports System.IO
Imports Microsoft.Win32


Class ScanSnapDigitalizar

    ''' <summary>
    ''' Label given to the scanner window by every profile builder below.
    ''' </summary>
    Const tetituloventananscansnap = "GarmeVia V4 Lexnet"
    ''' <summary>
    ''' Created anew on each DigitalizarScanSnap call and then used for the Scan call.
    ''' </summary>
    Private ScanSnap_ScanningService As IStartScanningService
    Private ScanSnap_RegisterService As IregistryAplicationService

    ''' <summary>
    ''' Profile that the next Scan call sends. Each SetDefaultOptionsTo routine replaces it with a
    ''' new instance, so no setting from an earlier device or call carries over.
    ''' </summary>
    Private ScanSnap_iniProfile As New ScanProfile
    ''' <summary>
    ''' Holds the outcome of the most recent Scan call. Its ResulCode and ScannedFiles decide what
    ''' DigitalizarScanSnap returns.
    ''' </summary>
    Private ScanSnap_resul As New ResulScan
    Private ScanSnap_factory As New ServiceFactory
    ''' <summary>
    ''' Only assigned when the application has to be registered. It is the profile ini path handed
    ''' to the registration service.
    ''' </summary>
    Private RutaIni As String
    ''' <summary>
    ''' Process name without the ".vshost" suffix. Both RegistrarAplicacionLlamante and
    ''' DigitalizarScanSnap set it, and Scan uses it to identify the caller.
    ''' </summary>
    Private StrNomAplication As String


    'recorte por tamaño caja ( impuestos maxxx)
    Public Property RecortePorTamaño As Boolean = False
    ''' <summary>
    ''' Set at the start of each DigitalizarScanSnap call. The profile builders read it for colour
    ''' and paper source, so they must not run before a scan request has set it, or they fail on
    ''' Nothing.
    ''' </summary>
    Private currentScanConfiguration As ScanConfigurationModel

    ''' <summary>
    ''' Makes sure the running executable is listed in the registry as a caller of the scanner
    ''' extension, and registers it only when its key is missing. The key sits under HKLM, with the
    ''' Wow6432Node branch on a 64-bit Windows. The key is only opened for reading here; the write
    ''' is left to ScanSnap_RegisterService.
    ''' </summary>
    Sub RegistrarAplicacionLlamante()

        Dim reg As String = String.Empty
        StrNomAplication = Process.GetCurrentProcess().ProcessName
        ' Removing ".vshost" lets a debug run under the Visual Studio hosting process register
        ' under the same name as the real executable. For example, "MyApp.vshost" becomes "MyApp".
        StrNomAplication = StrNomAplication.Replace(".vshost", String.Empty).Trim()

        If Environment.Is64BitOperatingSystem Then
            reg = "SOFTWARE\Wow6432Node\PFU\ScanSnap Extension\" & StrNomAplication
        Else
            reg = "SOFTWARE\PFU\ScanSnap Extension\" & StrNomAplication
        End If

        Dim newKey As RegistryKey = Registry.LocalMachine.OpenSubKey(reg)

        ' A missing key means this executable has never been registered.
        If IsNothing(newKey) Then
            'no estaba registrado la aplicacion que llama
            Dim strpath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            If Not strpath.EndsWith("\") Then
                strpath += "\"
            End If
            strpath += "Lorvivex\GarmeVia\"
            ' With process name "MyApp" this gives "<roaming
            ' AppData>\Lorvivex\GarmeVia\MyApp.ScanSnapProfile.ini". The trailing backslash check
            ' above keeps the folder and file name from running together.
            RutaIni = strpath & StrNomAplication & ".ScanSnapProfile.ini"
            'Registrar aplicación

            ScanSnap_RegisterService = ScanSnap_factory.CreateRegistryAplicationService()
            ScanSnap_RegisterService.SetAplicationData(RutaIni)
            ' SetAplicationData has to be called before RegistrarAplicacionEnRegistro, because
            ' registration uses the ini path it receives.
            ScanSnap_RegisterService.RegistrarAplicacionEnRegistro()

        Else
            ' The key was only opened to test that it exists, so it is closed straight away.
            newKey.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns the names of the devices the info service reports. Any exception is swallowed, so
    ''' the caller gets an empty or partly filled list instead of an error.
    ''' </summary>
    Function DetectarListaScanSnapEnLinea() As List(Of String)
        Dim Result As New List(Of String)
        Try
            Dim infoService = ScanSnap_factory.CreateInfoScanSnapService
            Dim list As List(Of EnumScanSnapDevices) = infoService.ListAvailablesScanSnapDevices()

            For Each s As EnumScanSnapDevices In list
                Result.Add(s.ToString)
            Next

        Catch ex As Exception

        End Try
        Return Result

    End Function
    ''' <summary>
    ''' Same query as DetectarListaScanSnapEnLinea but returns the enum values. Exceptions from the
    ''' service reach the caller unhandled.
    ''' </summary>
    Function DetectarScanSnapEnLinea() As List(Of EnumScanSnapDevices)
        Dim infoService = ScanSnap_factory.CreateInfoScanSnapService
        Return infoService.ListAvailablesScanSnapDevices()

    End Function

    ''' <summary>
    ''' Runs one scan for the configured scanner model and maps the service result to a Resultado.
    ''' The path is ByRef: on input it names the target file, and on success it is overwritten with
    ''' the first scanned file. Any exception, including those from the profile builders, becomes
    ''' RC_FAILURE with the exception message.
    ''' </summary>
    Function DigitalizarScanSnap(ByRef strProcesarRutaCarpetaOriginales As String, conf As ScanConfigurationModel) As Resultado
        Dim result As New Resultado
        ' Must be stored before the Select below, because each profile builder reads this field.
        currentScanConfiguration = conf
        'tomar el nombre de la aplicacion llamante
        Try

            StrNomAplication = Process.GetCurrentProcess().ProcessName
            StrNomAplication = StrNomAplication.Replace(".vshost", String.Empty)
            ScanSnap_ScanningService = ScanSnap_factory.CreateStartScanningService()

            ' With no target path, the configured temporary folder is used and old temporary
            ' images are deleted first. If that setting is empty too, the call ends with
            ' ErrorRutas before any scanner work.
            If String.IsNullOrEmpty(strProcesarRutaCarpetaOriginales) Then
                strProcesarRutaCarpetaOriginales = TwainGarmeViaPreview.Configuracion.RutaCarpetaTemporal
                If String.IsNullOrEmpty(strProcesarRutaCarpetaOriginales) Then
                    result.Codigo = EResultado.ErrorRutas
                    result.Texto = "No se tiene acceso a la carpeta archivos Temporales"
                    Return result
                End If
                ModEscanerTwain.EliminarImagenesTemporales()
            End If

            ' The configured scanner name is lowercased and the "scansnap_" prefix removed. For
            ' example, "ScanSnap_iX500" becomes "ix500", which picks the IX500 profile below.
            Dim tipoScanSnap As String = TwainGarmeViaPreview.ModEscanerTwain.ConfigEscaner.EscanerNombre.ToLower.Replace("scansnap_", "")

            Select Case tipoScanSnap
                Case "ix500", "s300", "s1500", "s1300"
                    SetDefaultOptionsToIX500ForDigiIdentidad(strProcesarRutaCarpetaOriginales)
                    'cargar perfil ix500
                Case "ix100"
                    SetDefaultOptionsToIx100ForDigiIdentidad(strProcesarRutaCarpetaOriginales)
                Case "sv600"
                    SetDefaultOptionsToSV600ForDigiIdentidad(strProcesarRutaCarpetaOriginales)
                Case "s1100"
                    SetDefaultOptionsToS1100ForDigiIdentidad(strProcesarRutaCarpetaOriginales)

                ' "other" asks the device service for the real model name. Any name containing
                ' "ix1" uses the Ix100 profile, any containing "sv" uses the SV600 profile, and
                ' every other name falls back to the IX500 profile.
                Case "other"
                    'debemos identificar cual es
                    Dim infoService = ScanSnap_factory.CreateInfoScanSnapService

                    Dim tipoOtherscansnap As String = infoService.GetNamesOthersScanSnap.ToLower

                    If tipoOtherscansnap.Contains("ix1") Then
                        SetDefaultOptionsToIx100ForDigiIdentidad(strProcesarRutaCarpetaOriginales)
                    ElseIf tipoOtherscansnap.Contains("sv") Then
                        SetDefaultOptionsToSV600ForDigiIdentidad(strProcesarRutaCarpetaOriginales)
                    Else
                        SetDefaultOptionsToIX500ForDigiIdentidad(strProcesarRutaCarpetaOriginales)
                    End If
                Case Else
                    'ix
                    Select Case tipoScanSnap.Substring(0, 2)
                        Case "ix"
                            SetDefaultOptionsToIX500ForDigiIdentidad(strProcesarRutaCarpetaOriginales)
                            'cargar perfil ix500
                        Case "sv"
                            SetDefaultOptionsToSV600ForDigiIdentidad(strProcesarRutaCarpetaOriginales)
                            'cargar perfil sv600
                        Case Else
                            SetDefaultOptionsToS1100ForDigiIdentidad(strProcesarRutaCarpetaOriginales)
                            'cargar perfil scansnap s1100
                    End Select


            End Select

            ' The profile built by the Select above is only used from this point on, so it must be
            ' fully built before this call.
            Me.ScanSnap_resul = Me.ScanSnap_ScanningService.Scan(Me.StrNomAplication, Me.ScanSnap_iniProfile)

            If (Me.ScanSnap_resul.ResulCode = EnumResulScan.Seccessfull) Then

                result.Codigo = EResultado.Correcto
                ' FirstOrDefault gives Nothing when the service reports success but no files. The
                ' ByRef path then comes back as Nothing even though Codigo is Correcto.
                strProcesarRutaCarpetaOriginales = Me.ScanSnap_resul.ScannedFiles.FirstOrDefault
            ElseIf Me.ScanSnap_resul.ResulCode = EnumResulScan.Cancelled Then
                result.Codigo = EResultado.RC_CANCEL

            Else
                result.Codigo = EResultado.General
                ' Any result code other than success or cancel is reported with the device name
                ' and the service message.
                result.Texto = "Error desconocido al comunicar con " & tipoScanSnap & ". Pruebe a reiniciar el dispositivo" + vbCr + Me.ScanSnap_resul.Message
            End If
        Catch ex As Exception


            result.Codigo = EResultado.RC_FAILURE
            result.Texto = "Error desconocido al comunicar con  ScanSnap. Pruebe a enceder el dispositivo" + vbCr + ex.Message

        End Try

        Return result
    End Function

    ''' <summary>
    ''' Builds a fresh profile for the SV600: searchable Spanish PDF/A, multipage, deskew and
    ''' rotation from EXIF, double-sided. FileName and SaveFolder come from splitting the target
    ''' path.
    ''' </summary>
    Sub SetDefaultOptionsToSV600ForDigiIdentidad(ByVal strProcesarRutaCarpetaOriginales As String)
        Me.ScanSnap_iniProfile = New ScanProfile

        Me.ScanSnap_iniProfile.Scanning.Device = EnumScanSnapDevices.SV600
        Me.ScanSnap_iniProfile.Info.IFVersion = 1
        Me.ScanSnap_iniProfile.Launch.WithoutLaunch = EnumWithoutLaunch.Windows
        Me.ScanSnap_iniProfile.Launch.Label = tetituloventananscansnap
        Me.ScanSnap_iniProfile.Scanning.BlankPageSkip = EnumBlankPageSkip.CategorizeIt
        Me.ScanSnap_iniProfile.Scanning.BWBrightness = EnumBWBrightness.Normal

        ' Grey scale still uses the colour scan mode and only changes ColorMode; black and white
        ' sets both to BW. Any other ColorImagen value leaves both properties as a new ScanProfile
        ' sets them.
        Select Case currentScanConfiguration.ColorImagen
            Case EnumColorImagen.EscalaGrises
                Me.ScanSnap_iniProfile.Scanning.ColorMode = EnumColorMode.Gray
                Me.ScanSnap_iniProfile.Scanning.ScanMode = EnumScanMode.Color
            Case EnumColorImagen.Color
                Me.ScanSnap_iniProfile.Scanning.ColorMode = EnumColorMode.Color
                Me.ScanSnap_iniProfile.Scanning.ScanMode = EnumScanMode.Color
            Case EnumColorImagen.BlancoyNegro
                Me.ScanSnap_iniProfile.Scanning.ColorMode = EnumColorMode.Bw
                Me.ScanSnap_iniProfile.Scanning.ScanMode = EnumScanMode.BW

        End Select
        Me.ScanSnap_iniProfile.Scanning.Compression = EnumCompression.Lexnet
        Me.ScanSnap_iniProfile.Scanning.HighCompression = EnumHighCompression.Normal
        Me.ScanSnap_iniProfile.Scanning.FileNameFormat = EnumFileNameFormat.ReplaceFileName

        Me.ScanSnap_iniProfile.Scanning.Format = EnumFormat.Multipage
        Me.ScanSnap_iniProfile.Scanning.PaperSize = EnumPaperSize.None
        Me.ScanSnap_iniProfile.Scanning.ReduceBleedThrough = EnumReduceBleedThrough.None

        Me.ScanSnap_iniProfile.Scanning.Rotation = EnumRotation.ExifInfo
        Me.ScanSnap_iniProfile.Scanning.Deskew = EnumDeskew.Do_deskew
        Me.ScanSnap_iniProfile.Scanning.PDFA = EnumPDFA.PDFA_standard
        Me.ScanSnap_iniProfile.Scanning.OcrPage = EnumOcrPage.Use_only_text_to_make_pdf_file_searchable
        Me.ScanSnap_iniProfile.Scanning.Searchable = EnumSearchable.CreateSearchablePdf
        Me.ScanSnap_iniProfile.Scanning.SearchableLang = EnumSearchableLang.Spanish
        Me.ScanSnap_iniProfile.Scanning.ScanningSide = EnumScanningSide.Double

        ' ContinueScan follows the module-level flag that controls the scanner progress window.
        If TwainGarmeViaPreview.ModEscanerTwain.glMostrarVentanaProgresoEscaner Then

            Me.ScanSnap_iniProfile.Scanning.ContinueScan = EnumContinueScan.Enable
        Else
            Me.ScanSnap_iniProfile.Scanning.ContinueScan = EnumContinueScan.Disabled
        End If

        Me.ScanSnap_iniProfile.Scanning.MultiPreCorrection = EnumMultiPreCorrection.Disable
        Me.ScanSnap_iniProfile.Scanning.PaperType = EnumPaperType.Normal
        ' The target path is treated as a file path. For example, "C:\tmp\doc.tif" gives FileName
        ' "doc" and SaveFolder "C:\tmp". Replace is case-sensitive here, so "doc.TIF" keeps its
        ' extension.
        Me.ScanSnap_iniProfile.Scanning.FileName = Path.GetFileName(strProcesarRutaCarpetaOriginales).Replace(".tif", String.Empty)
        Me.ScanSnap_iniProfile.Scanning.SaveFolder = Path.GetDirectoryName(strProcesarRutaCarpetaOriginales)

    End Sub

    ''' <summary>
    ''' IX500 profile, which is also the fallback for unrecognised "ix" and "other" devices. It
    ''' differs from the others in multifeed control, reduced quality for text-only pages, OCR off
    ''' for the S1500, and sides depending on paper source.
    ''' </summary>
    Sub SetDefaultOptionsToIX500ForDigiIdentidad(ByVal strProcesarRutaCarpetaOriginales As String)
        Me.ScanSnap_iniProfile = New ScanProfile

        Me.ScanSnap_iniProfile.Scanning.Device = EnumScanSnapDevices.IX500
        Me.ScanSnap_iniProfile.Info.IFVersion = 1
        Me.ScanSnap_iniProfile.Launch.WithoutLaunch = EnumWithoutLaunch.Windows
        Me.ScanSnap_iniProfile.Launch.Label = tetituloventananscansnap
        Me.ScanSnap_iniProfile.Scanning.BlankPageSkip = EnumBlankPageSkip.CategorizeIt
        Me.ScanSnap_iniProfile.Scanning.BWBrightness = EnumBWBrightness.Normal

        Select Case currentScanConfiguration.ColorImagen
            Case EnumColorImagen.EscalaGrises
                Me.ScanSnap_iniProfile.Scanning.ColorMode = EnumColorMode.Gray
                Me.ScanSnap_iniProfile.Scanning.ScanMode = EnumScanMode.Color
            Case EnumColorImagen.Color
                Me.ScanSnap_iniProfile.Scanning.ColorMode = EnumColorMode.Color
                Me.ScanSnap_iniProfile.Scanning.ScanMode = EnumScanMode.Color
            Case EnumColorImagen.BlancoyNegro
                Me.ScanSnap_iniProfile.Scanning.ColorMode = EnumColorMode.Bw
                Me.ScanSnap_iniProfile.Scanning.ScanMode = EnumScanMode.BW

        End Select
        Me.ScanSnap_iniProfile.Scanning.Compression = EnumCompression.Lexnet
        Me.ScanSnap_iniProfile.Scanning.HighCompression = EnumHighCompression.Normal
        Me.ScanSnap_iniProfile.Scanning.MultiFeedControl = EnumMultiFeedControl.Use_together

        Me.ScanSnap_iniProfile.Scanning.FileNameFormat = EnumFileNameFormat.ReplaceFileName

        Me.ScanSnap_iniProfile.Scanning.Format = EnumFormat.Multipage
        Me.ScanSnap_iniProfile.Scanning.PaperSize = EnumPaperSize.None
        Me.ScanSnap_iniProfile.Scanning.ReduceBleedThrough = EnumReduceBleedThrough.None

        Me.ScanSnap_iniProfile.Scanning.Rotation = EnumRotation.ExifInfo
        Me.ScanSnap_iniProfile.Scanning.Deskew = EnumDeskew.Do_deskew
        Me.ScanSnap_iniProfile.Scanning.PDFA = EnumPDFA.PDFA_standard
        Me.ScanSnap_iniProfile.Scanning.TextOnlyDocument = EnumTextOnlyDocument.Reduce_the_quality
        ' Exact, case-sensitive comparison on the raw configured name, unlike the lowercased name
        ' used for device selection. Only this exact value turns OCR off.
        If TwainGarmeViaPreview.ModEscanerTwain.ConfigEscaner.EscanerNombre = "ScanSnap_S1500" Then
            Me.ScanSnap_iniProfile.Scanning.OcrPage = EnumOcrPage.Disable
        Else
            Me.ScanSnap_iniProfile.Scanning.OcrPage = EnumOcrPage.Use_only_text_to_make_pdf_file_searchable
        End If


        Me.ScanSnap_iniProfile.Scanning.Searchable = EnumSearchable.CreateSearchablePdf
        Me.ScanSnap_iniProfile.Scanning.SearchableLang = EnumSearchableLang.Spanish


        ' Only the ADF source scans both sides. Every other paper source scans a single side,
        ' whereas the other builders always use Double.
        Select Case currentScanConfiguration.EpaperSuply
            Case eEscanerOrigenPapel.ADF
                Me.ScanSnap_iniProfile.Scanning.ScanningSide = EnumScanningSide.Double

            Case Else
                Me.ScanSnap_iniProfile.Scanning.ScanningSide = EnumScanningSide.Single
        End Select

        If TwainGarmeViaPreview.ModEscanerTwain.glMostrarVentanaProgresoEscaner Then

            Me.ScanSnap_iniProfile.Scanning.ContinueScan = EnumContinueScan.Enable
        Else
            Me.ScanSnap_iniProfile.Scanning.ContinueScan = EnumContinueScan.Disabled
        End If
        ' Lowercases before removing ".tif", so "Doc.TIF" becomes "doc". The generated file name
        ' is therefore always lowercase for this profile.
        Me.ScanSnap_iniProfile.Scanning.FileName = Path.GetFileName(strProcesarRutaCarpetaOriginales).ToLower().Replace(".tif", String.Empty)
        Me.ScanSnap_iniProfile.Scanning.SaveFolder = Path.GetDirectoryName(strProcesarRutaCarpetaOriginales)

    End Sub

    ''' <summary>
    ''' S1100 profile, used for "s1100" and for unrecognised names that start with neither "ix" nor
    ''' "sv". It has multifeed control disabled, always scans both sides, and has the same PDF and
    ''' OCR settings as the SV600 profile.
    ''' </summary>
    Sub SetDefaultOptionsToS1100ForDigiIdentidad(ByVal strProcesarRutaCarpetaOriginales As String)
        Me.ScanSnap_iniProfile = New ScanProfile

        Me.ScanSnap_iniProfile.Scanning.Device = EnumScanSnapDevices.S1100
        Me.ScanSnap_iniProfile.Info.IFVersion = 1
        Me.ScanSnap_iniProfile.Launch.WithoutLaunch = EnumWithoutLaunch.Windows
        Me.ScanSnap_iniProfile.Launch.Label = tetituloventananscansnap
        Me.ScanSnap_iniProfile.Scanning.BlankPageSkip = EnumBlankPageSkip.CategorizeIt
        Me.ScanSnap_iniProfile.Scanning.BWBrightness = EnumBWBrightness.Normal

        Select Case currentScanConfiguration.ColorImagen
            Case EnumColorImagen.EscalaGrises
                Me.ScanSnap_iniProfile.Scanning.ColorMode = EnumColorMode.Gray
                Me.ScanSnap_iniProfile.Scanning.ScanMode = EnumScanMode.Color
            Case EnumColorImagen.Color
                Me.ScanSnap_iniProfile.Scanning.ColorMode = EnumColorMode.Color
                Me.ScanSnap_iniProfile.Scanning.ScanMode = EnumScanMode.Color
            Case EnumColorImagen.BlancoyNegro
                Me.ScanSnap_iniProfile.Scanning.ColorMode = EnumColorMode.Bw
                Me.ScanSnap_iniProfile.Scanning.ScanMode = EnumScanMode.BW

        End Select
        Me.ScanSnap_iniProfile.Scanning.Compression = EnumCompression.Lexnet
        Me.ScanSnap_iniProfile.Scanning.HighCompression = EnumHighCompression.Normal
        ' Multifeed control is disabled here, while the IX500 profile uses it.
        Me.ScanSnap_iniProfile.Scanning.MultiFeedControl = EnumMultiFeedControl.Disable

        Me.ScanSnap_iniProfile.Scanning.FileNameFormat = EnumFileNameFormat.ReplaceFileName

        Me.ScanSnap_iniProfile.Scanning.Format = EnumFormat.Multipage
        Me.ScanSnap_iniProfile.Scanning.PaperSize = EnumPaperSize.None
        Me.ScanSnap_iniProfile.Scanning.ReduceBleedThrough = EnumReduceBleedThrough.None

        Me.ScanSnap_iniProfile.Scanning.Rotation = EnumRotation.ExifInfo
        Me.ScanSnap_iniProfile.Scanning.Deskew = EnumDeskew.Do_deskew
        Me.ScanSnap_iniProfile.Scanning.PDFA = EnumPDFA.PDFA_standard
        Me.ScanSnap_iniProfile.Scanning.OcrPage = EnumOcrPage.Use_only_text_to_make_pdf_file_searchable
        Me.ScanSnap_iniProfile.Scanning.Searchable = EnumSearchable.CreateSearchablePdf
        Me.ScanSnap_iniProfile.Scanning.SearchableLang = EnumSearchableLang.Spanish


        If TwainGarmeViaPreview.ModEscanerTwain.glMostrarVentanaProgresoEscaner Then

            Me.ScanSnap_iniProfile.Scanning.ContinueScan = EnumContinueScan.Enable
        Else
            Me.ScanSnap_iniProfile.Scanning.ContinueScan = EnumContinueScan.Disabled
        End If

        Me.ScanSnap_iniProfile.Scanning.ScanningSide = EnumScanningSide.Double
        Me.ScanSnap_iniProfile.Scanning.FileName = Path.GetFileName(strProcesarRutaCarpetaOriginales).Replace(".tif", String.Empty)
        Me.ScanSnap_iniProfile.Scanning.SaveFolder = Path.GetDirectoryName(strProcesarRutaCarpetaOriginales)

    End Sub
    ''' <summary>
    ''' Ix100 profile, chosen for "ix100" and for "other" devices whose name contains "ix1". Its
    ''' settings match the S1100 profile except for the Device value.
    ''' </summary>
    Sub SetDefaultOptionsToIx100ForDigiIdentidad(ByVal strProcesarRutaCarpetaOriginales As String)
        Me.ScanSnap_iniProfile = New ScanProfile

        Me.ScanSnap_iniProfile.Scanning.Device = EnumScanSnapDevices.IX100
        Me.ScanSnap_iniProfile.Info.IFVersion = 1
        Me.ScanSnap_iniProfile.Launch.WithoutLaunch = EnumWithoutLaunch.Windows
        Me.ScanSnap_iniProfile.Launch.Label = tetituloventananscansnap
        Me.ScanSnap_iniProfile.Scanning.BlankPageSkip = EnumBlankPageSkip.CategorizeIt
        Me.ScanSnap_iniProfile.Scanning.BWBrightness = EnumBWBrightness.Normal

        Select Case currentScanConfiguration.ColorImagen
            Case EnumColorImagen.EscalaGrises
                Me.ScanSnap_iniProfile.Scanning.ColorMode = EnumColorMode.Gray
                Me.ScanSnap_iniProfile.Scanning.ScanMode = EnumScanMode.Color
            Case EnumColorImagen.Color
                Me.ScanSnap_iniProfile.Scanning.ColorMode = EnumColorMode.Color
                Me.ScanSnap_iniProfile.Scanning.ScanMode = EnumScanMode.Color
            Case EnumColorImagen.BlancoyNegro
                Me.ScanSnap_iniProfile.Scanning.ColorMode = EnumColorMode.Bw
                Me.ScanSnap_iniProfile.Scanning.ScanMode = EnumScanMode.BW

        End Select

        Me.ScanSnap_iniProfile.Scanning.Compression = EnumCompression.Lexnet
        Me.ScanSnap_iniProfile.Scanning.HighCompression = EnumHighCompression.Normal
        Me.ScanSnap_iniProfile.Scanning.MultiFeedControl = EnumMultiFeedControl.Disable

        Me.ScanSnap_iniProfile.Scanning.FileNameFormat = EnumFileNameFormat.ReplaceFileName
        Me.ScanSnap_iniProfile.Scanning.Format = EnumFormat.Multipage
        Me.ScanSnap_iniProfile.Scanning.PaperSize = EnumPaperSize.None
        Me.ScanSnap_iniProfile.Scanning.ReduceBleedThrough = EnumReduceBleedThrough.None
        Me.ScanSnap_iniProfile.Scanning.Rotation = EnumRotation.ExifInfo
        Me.ScanSnap_iniProfile.Scanning.Deskew = EnumDeskew.Do_deskew
        Me.ScanSnap_iniProfile.Scanning.PDFA = EnumPDFA.PDFA_standard
        Me.ScanSnap_iniProfile.Scanning.OcrPage = EnumOcrPage.Use_only_text_to_make_pdf_file_searchable
        Me.ScanSnap_iniProfile.Scanning.Searchable = EnumSearchable.CreateSearchablePdf
        Me.ScanSnap_iniProfile.Scanning.SearchableLang = EnumSearchableLang.Spanish


        If TwainGarmeViaPreview.ModEscanerTwain.glMostrarVentanaProgresoEscaner Then

            Me.ScanSnap_iniProfile.Scanning.ContinueScan = EnumContinueScan.Enable
        Else
            Me.ScanSnap_iniProfile.Scanning.ContinueScan = EnumContinueScan.Disabled
        End If
        Me.ScanSnap_iniProfile.Scanning.ScanningSide = EnumScanningSide.Double
        ' Same case-sensitive extension removal as the SV600 and S1100 profiles.
        Me.ScanSnap_iniProfile.Scanning.FileName = Path.GetFileName(strProcesarRutaCarpetaOriginales).Replace(".tif", String.Empty)
        Me.ScanSnap_iniProfile.Scanning.SaveFolder = Path.GetDirectoryName(strProcesarRutaCarpetaOriginales)
    End Sub

    ''' <summary>
    ''' Copies each scanned file into the debug folder. The folder path is joined to the file name
    ''' by plain concatenation, so it needs a trailing separator for the copy to land inside it.
    ''' </summary>
    Private Sub GestionarModoDebug(list As List(Of String))
        Dim index As Integer = 0
        For Each rutaEnTemp As String In list
            Dim rutaDebug = TwainGarmeViaPreview.ModEscanerTwain.GetNombreRutaTemp_DEBUG
            ' An empty debug path ends the whole loop, not just the current file.
            If String.IsNullOrEmpty(rutaDebug) Then
                Return
            End If
            Dim carpetaConfigTemp = Path.GetDirectoryName(rutaEnTemp)
            Dim nombreArchivo = Path.GetFileName(rutaEnTemp)
            Dim rutaDestinoDebug = rutaDebug + nombreArchivo
            Try
                ' File.Copy here does not overwrite, so an existing file with the same name makes
                ' it throw. That error, like any other copy error, is ignored and the loop moves
                ' on.
                File.Copy(rutaEnTemp, rutaDestinoDebug)
            Catch ex As Exception

            End Try

            index += 1

        Next

    End Sub


End Class
