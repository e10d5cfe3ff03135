' Wraps the shared oGdPictureImaging object's TWAIN calls to choose a scanner source, save its
' name and flatbed flag in a Config, open the driver's setup dialog, and acquire pages as image
' IDs that can also be written to a multipage TIFF. Each public operation follows the same order.
' It calls EstablecerRutaDSM, then OpenScanner, then applies the paper source, pixel format, page
' size and indicators, and finishes with LiberarRecursosEscaner so that nothing stays loaded
' between operations. Failures come back as Resultado code and text instead of exceptions.
' Progress levels go out through m_BackGroundWorker, and several global gl flags steer the
' dialogs.
Imports System.ComponentModel

Friend Class ntnTwainIdentidad
    ''' <summary>
    ''' EstablecerProgreso reports through this worker only when WorkerReportsProgress is set.
    ''' EscanearTwain sends levels 2, 3 and 4 for each document, then 5 plus the running page count.
    ''' </summary>
    Public WithEvents m_BackGroundWorker As New BackgroundWorker

    ''' <summary>
    ''' Read by EscanearTwain and AbrirConfiguracionEscaner and handed to SetEscanerOrigenGetPasadas
    ''' to choose the feeder, flatbed and duplex settings.
    ''' </summary>
    Public Property ePaperSuply As eEscanerOrigenPapel = eEscanerOrigenPapel.Automatico
    Public Property RetardoCamaPlana As Integer = 0
    Public Property RecortePorTamaño As Boolean = False
    ''' <summary>
    ''' This is both an input and an output. SetEscanerFormato reads it to choose the pixel type,
    ''' and EscanearTwain overwrites it after every captured page from that page's real format, so
    ''' later documents are requested in the detected mode.
    ''' </summary>
    Public Property ColorImagen As EnumColorImagen = EnumColorImagen.Color
    ''' <summary>
    ''' In the code shown, this only relabels each captured image's horizontal and vertical
    ''' resolution as 200 before it is classified or saved.
    ''' </summary>
    Public Property ConvertirBN200dpiLexnet As Boolean = False

    ''' <summary>
    ''' Set by SetEscanerTamañoPapel. It becomes True only in the fallback branch where the driver
    ''' offers neither border detection nor auto size.
    ''' </summary>
    Private Property RecortarTamaño As Boolean = False
    ''' <summary>
    ''' Set by SetEscanerTamañoPapel. It is False when the driver reports automatic deskew and True
    ''' otherwise, including the A4 fallback.
    ''' </summary>
    Private Property Enderezar As Boolean = False
    Private Property NombreEscaner As String = ""
    Private Property hwnd As IntPtr = IntPtr.Zero
    ''' <summary>
    ''' Recorded by SetEscanerOrigenGetPasadas: True whenever the feeder was deselected in favour of
    ''' the flatbed.
    ''' </summary>
    Private DesdeCamaPlana As Boolean = False

    ''' <summary>
    ''' Holds the persisted scanner name and flatbed flag. OpenScanner takes the name from here
    ''' rather than from NombreEscaner, so a new name must be saved here before any open.
    ''' </summary>
    Private Property ConfigEscaner As New Config

    ''' <summary>
    ''' The handle becomes the parent window for every TWAIN call. The default value of an IntPtr
    ''' parameter is already IntPtr.Zero.
    ''' </summary>
    Friend Sub New(Optional ByVal Handler As IntPtr = Nothing)
        hwnd = IIf(IsNothing(Handler), IntPtr.Zero, Handler)
    End Sub

    Friend Function SeleccionarEscanerTwainNombre(ByVal NombreScaner As String) As IResultado
        ' The code starts as General, so every early return below counts as a failure unless it is
        ' explicitly set to Correcto.
        Dim res As New Resultado With {.Codigo = EResultado.General}
        ' The comparison is case-insensitive because of ToUpper. This name is rejected before the
        ' configuration is touched.
        If NombreScaner.ToUpper.Contains("TYPE2018") Then
            res.Codigo = EResultado.General
            res.Texto = "El escáner RICOH Aficio 2018 no está soportado por DigiIdentidad"
            Return res
        End If
        Try
            NombreEscaner = NombreScaner
            ' Names containing this text are saved without opening the source. As a result, the
            ' stored flatbed flag is not refreshed for them.
            If NombreEscaner.ToUpper.Contains("SCANSNAP") Then
                ConfigEscaner.EscanerNombre = NombreEscaner
                ConfigEscaner.GuardarCambiosDeConfiguracion()
                res.Codigo = EResultado.Correcto
                Return res
            End If
            ' The DSM path depends on NombreEscaner, so it must be set after the new name is
            ' assigned and before any source is opened.
            EstablecerRutaDSM()
            LiberarRecursosEscaner()

            ' The name is saved before OpenScanner runs because OpenScanner reads it back from
            ' ConfigEscaner.
            ConfigEscaner.EscanerNombre = NombreEscaner
            ConfigEscaner.GuardarCambiosDeConfiguracion()
            Dim resTwain As Resultado = OpenScanner()
            If resTwain.Codigo <> EResultado.Correcto Then
                res.Codigo = EResultado.General
                res.Texto = resTwain.Texto
                Return res
            End If

            'comprueba si es de cama plana
            If oGdPictureImaging.TwainHasFlatBed AndAlso NombreEscaner.ToUpper.IndexOf("BROTHER ADS") < 0 Then
                ' The flag is 1 only when the driver reports a flatbed and the upper-cased name
                ' lacks the excluded model text. For such names, the feeder is used under
                ' Automatico.
                ConfigEscaner.EscanerConCamaPlana = 1
            Else
                ConfigEscaner.EscanerConCamaPlana = 0
            End If
            ConfigEscaner.GuardarCambiosDeConfiguracion()

            ' The source is closed again after probing. Scanning later reopens it through
            ' OpenScanner using the saved name.
            LiberarRecursosEscaner()
            res.Codigo = EResultado.Correcto
        Catch ex As Exception
            res.Codigo = EResultado.General
            res.Texto = ex.Message.ToString
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Shows the TWAIN source selection dialog, opens the chosen default source to read its name
    ''' and flatbed capability, saves both, and leaves everything unloaded.
    ''' </summary>
    Friend Function SeleccionarEscanerTwain() As Resultado
        Dim lasState As Integer
        Dim res As New Resultado With {.Codigo = EResultado.General}
        Dim boolReturn As Boolean = False
        Try
            EstablecerRutaDSM()
            LiberarRecursosEscaner()

            ' When selection returns False, the TWAIN state tells a user cancel apart from a
            ' missing or unloaded manager, through EstablecerResSegunEstatusGDPicture.
            boolReturn = oGdPictureImaging.TwainSelectSource(hwnd)
            If Not boolReturn Then
                lasState = oGdPictureImaging.TwainGetState
                res = EstablecerResSegunEstatusGDPicture(lasState)
                LiberarRecursosEscaner()
                Return res
            End If

            ' Opening the selected default source checks that the device answers, and it is also
            ' needed before its name and flatbed capability can be read.
            boolReturn = oGdPictureImaging.TwainOpenDefaultSource(hwnd)
            If Not boolReturn Then
                res.Codigo = EResultado.RC_FAILURE
                res.Texto = oGdPictureImaging.TwainGetLastResultCode.ToString
                LiberarRecursosEscaner()
                Return res
            End If

            ' The name is only held in memory here. It is written together with the flatbed flag
            ' by the single save below.
            NombreEscaner = oGdPictureImaging.TwainGetDefaultSourceName(hwnd)
            ConfigEscaner.EscanerNombre = NombreEscaner

            'comprueba si es de cama plana
            If oGdPictureImaging.TwainHasFlatBed AndAlso NombreEscaner.ToUpper.IndexOf("BROTHER ADS") < 0 Then
                ConfigEscaner.EscanerConCamaPlana = 1
            Else
                ConfigEscaner.EscanerConCamaPlana = 0
            End If
            ConfigEscaner.GuardarCambiosDeConfiguracion()

            LiberarRecursosEscaner()
            res.Codigo = EResultado.Correcto
        Catch ex As Exception
            res.Codigo = EResultado.General
            res.Texto = ex.Message.ToString
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Acquires glEscanerNumeroDocumentosAProcesar documents, reopening and reconfiguring the
    ''' source for each one. ImageID grows by one slot per page across all documents. With
    ''' ProcesarDocumentos False, the pages are written to strRutaTifOut and then freed. With it
    ''' True, the IDs are left for the caller. Example: two documents of three pages each give
    ''' ImageID indices 0 to 5, imagencapturas ends at 6, and the last progress level is 11.
    ''' </summary>
    Friend Function EscanearTwain(ByRef strRutaTifOut As String, ByVal ProcesarDocumentos As Boolean, ByRef ImageID() As Integer) As Resultado
        Dim res As New Resultado With {.Codigo = EResultado.General}
        ' A temporary file name is generated only when no path is given and pages are to be saved.
        ' In ProcesarDocumentos mode an empty path is accepted because nothing is written.
        If String.IsNullOrEmpty(strRutaTifOut) AndAlso Not ProcesarDocumentos Then
            strRutaTifOut = GetNombreArchivoEliminarTemp(strRutaTifOut)
            If strRutaTifOut = "" Then
                res.Codigo = EResultado.ErrorRutas
                res.Texto = "Error en la configuración de la carpeta Temporal."
                Return res
            End If
        End If

        Dim boolReturn As Boolean
        Dim iindex2 As Integer = 0
        Dim imagencapturas As Integer = 0
        Dim ImageIDAnverso As Integer = 0
        ' If the document count is zero or negative, the loop never runs and the General result is
        ' returned.
        For lCounterMain = 1 To glEscanerNumeroDocumentosAProcesar
            Dim ImageToSave As Integer
            Dim intPasadas As Integer = 1
            Try
                EstablecerProgreso(2)
                ' Each document starts from an unloaded state, so a source left open by the
                ' previous document or an earlier call does not block OpenScanner.
                LiberarRecursosEscaner()

                res = OpenScanner()
                If res.Codigo <> EResultado.Correcto Then
                    ' In save mode, pages already captured are freed before returning. In
                    ' ProcesarDocumentos mode they stay in ImageID for the caller.
                    If Not ProcesarDocumentos AndAlso imagencapturas > 0 Then
                        oGdPictureImaging.ReleaseGdPictureImage(ImageIDAnverso)
                        LiberarImagenes(ImageID)
                    End If
                    LiberarRecursosEscaner()
                    Return res
                End If

                EstablecerProgreso(3)

                ' The settings are applied in a fixed order, and all of them are sent after the
                ' source is opened and before acquisition begins.
                intPasadas = SetEscanerOrigenGetPasadas(ePaperSuply)
                SetEscanerFormato()
                SetEscanerTamañoPapel()
                SetEscanerInterfaz()

                ' The hidden or shown state of the driver UI is set only for the first document.
                ' Later iterations do not call TwainSetHideUI here.
                If lCounterMain = 1 Then
                    oGdPictureImaging.TwainSetHideUI(Not glEscanerMostrarVentanaConfiguracion)
                End If
                EstablecerProgreso(4)

                For inum As Integer = 1 To intPasadas
                    Do
                        ' The array is grown before each acquisition so that the new ID has a
                        ' slot, and Preserve keeps the IDs from earlier pages and documents.
                        ReDim Preserve ImageID(imagencapturas)
                        ' Each pass fetches one page. The Do loop repeats while TwainGetState is
                        ' above 5, which in TWAIN's state numbering means further transfers are
                        ' still pending, such as more sheets in the feeder.
                        ImageID(imagencapturas) = oGdPictureImaging.TwainAcquireToGdPictureImage(hwnd)

                        ' A returned ID of 0 means no image was produced. This is treated as a
                        ' device failure that ends the whole scan.
                        If ImageID(imagencapturas) <> 0 Then
                            If Me.ConvertirBN200dpiLexnet Then
                                oGdPictureImaging.SetHorizontalResolution(ImageID(imagencapturas), 200)
                                oGdPictureImaging.SetVerticalResolution(ImageID(imagencapturas), 200)
                            End If

                            ' A non-bitonal page becomes EscalaGrises when it is grayscale and
                            ' Color otherwise. A bitonal page becomes BlancoyNegro unless it also
                            ' reports grayscale.
                            If Not oGdPictureImaging.IsBitonal(ImageID(imagencapturas)) Then

                                If oGdPictureImaging.IsGrayscale(ImageID(imagencapturas)) Then
                                    Me.ColorImagen = EnumColorImagen.EscalaGrises
                                Else
                                    Me.ColorImagen = EnumColorImagen.Color
                                End If
                            Else
                                If oGdPictureImaging.IsGrayscale(ImageID(imagencapturas)) Then
                                    Me.ColorImagen = EnumColorImagen.EscalaGrises
                                Else
                                    Me.ColorImagen = EnumColorImagen.BlancoyNegro
                                End If

                            End If

                            If Not ProcesarDocumentos Then

                                If imagencapturas = 0 Then
                                    ' The first captured page creates the TIFF and serves as the
                                    ' multipage handle, so later pages are appended to it. This
                                    ' handle is released only after the document loop ends.
                                    ImageIDAnverso = ImageID(imagencapturas)

                                    ' Color and grayscale pages use LZW compression with quality
                                    ' 80, while bilevel pages use CCITT4. The choice depends only
                                    ' on the first page, because later pages are appended to the
                                    ' same file.
                                    If (Me.ColorImagen <> EnumColorImagen.BlancoyNegro) Then
                                        'Salvar a color
                                        oGdPictureImaging.TiffSaveAsMultiPageFile(ImageID(imagencapturas), strRutaTifOut, GdPicture9.TiffCompression.TiffCompressionLZW, 80)
                                    Else
                                        oGdPictureImaging.TiffSaveAsMultiPageFile(ImageID(imagencapturas), strRutaTifOut, GdPicture9.TiffCompression.TiffCompressionCCITT4)
                                    End If
                                Else
                                    oGdPictureImaging.TiffAddToMultiPageFile(ImageIDAnverso, ImageID(imagencapturas))
                                End If
                            End If

                            res.Codigo = EResultado.Correcto
                            imagencapturas += 1
                            ' Progress is offset by 5 so that it continues after the setup levels.
                            ' For example, after the third page the level is 8.
                            EstablecerProgreso(imagencapturas + 5)
                        Else
                            ' The failure path closes the source manager and sets an RC_FAILURE
                            ' result carrying the last TWAIN code. It then raises error 2 so the
                            ' Catch keeps this result instead of replacing its text.
                            oGdPictureImaging.ReleaseGdPictureImage(ImageID(imagencapturas))
                            oGdPictureImaging.ReleaseGdPictureImage(ImageIDAnverso)
                            LiberarRecursosEscaner()
                            oGdPictureImaging.TwainCloseSourceManager(hwnd)
                            res.Codigo = EResultado.RC_FAILURE
                            res.Texto = oGdPictureImaging.TwainGetLastResultCode.ToString
                            Err.Raise(2)
                            Exit For
                        End If
                    Loop While oGdPictureImaging.TwainGetState > 5

                    ' The second-pass branch closes the source and reopens it, then reapplies
                    ' format, paper size and indicators, but not the paper source. Any other case
                    ' leaves after the first pass.
                    If intPasadas > 1 And inum = 1 Then
                        oGdPictureImaging.TwainCloseSource()
                        res = OpenScanner()
                        If res.Codigo <> EResultado.Correcto Then
                            LiberarRecursosEscaner()
                            Return res
                        End If
                        SetEscanerFormato()
                        SetEscanerTamañoPapel()
                        SetEscanerInterfaz()
                        oGdPictureImaging.TwainSetHideUI(Not glEscanerMostrarVentanaConfiguracion)
                    Else
                        'Sólo el lado anverso, el reverso tiene que haber ya introducido las páginas, ya que, el evento realizar las capturas del reverso, ya no vuelve por aquí.
                        Exit For
                    End If
                Next

            Catch ex As Exception
                ' Error number 2 marks the failure raised inside the acquisition loop, so the
                ' result prepared there survives. Only other errors overwrite the code and text.
                If Err.Number <> 2 AndAlso Err.Number <> 0 Then
                    res.Codigo = EResultado.General
                    res.Texto = ex.Message.ToString
                End If
                ' On any exception, every ID in ImageID is released, whichever mode is in use.
                LiberarImagenes(ImageID)
                LiberarRecursosEscaner()
                Return res
            End Try
        Next

        ' This releases the multipage handle taken from the first saved page.
        oGdPictureImaging.ReleaseGdPictureImage(ImageIDAnverso)

        ' In save mode the pages are needed only for the file, so all of them are freed and
        ' GdPicture is cleared. In ProcesarDocumentos mode the caller owns the IDs and must
        ' release them.
        If Not ProcesarDocumentos AndAlso imagencapturas > 0 Then
            LiberarImagenes(ImageID)
            oGdPictureImaging.ClearGdPicture()
        End If

        LiberarRecursosEscaner()
        Return res
    End Function

    ''' <summary>
    ''' Opens the driver's own setup dialog after applying the same source, format, size and
    ''' indicator settings as a scan. EscanerAbierto True skips OpenScanner when the caller already
    ''' has a source open. Every path ends with the manager unloaded.
    ''' </summary>
    Friend Function AbrirConfiguracionEscaner(Optional ByVal EscanerAbierto As Boolean = False) As Resultado
        Dim intPasadas As Integer = 1

        Dim res As New Resultado With {.Codigo = EResultado.Correcto}
        Dim boolReturn As Boolean = False

        Try
            If Not EscanerAbierto Then
                res = OpenScanner()
                If res.Codigo <> EResultado.Correcto Then
                    LiberarRecursosEscaner()
                    Return res
                End If
            End If

            ' Sources that offer no setup dialog return RC_FAILURE with an explanatory text, and
            ' the dialog is not attempted.
            If Not oGdPictureImaging.TwainIsSetupDialogSourceAvailable Then
                res.Codigo = EResultado.RC_FAILURE
                res.Texto = "El modelo de escáner seleccionado, no permite abrir el formulario de Configuración. Solo es necesario para definir caracterísitcas especiales, calibrar ciertos modelos de escáner, etc."
                LiberarRecursosEscaner()
                Return res
            End If

            ' The pass count is not used here. The call is made only to push the feeder and duplex
            ' settings before the dialog opens.
            intPasadas = SetEscanerOrigenGetPasadas(ePaperSuply)
            SetEscanerFormato()
            SetEscanerTamañoPapel()
            SetEscanerInterfaz()

            boolReturn = oGdPictureImaging.TwainShowSetupDialogSource(hwnd)
            If Not boolReturn Then
                res.Codigo = EResultado.RC_FAILURE
                res.Texto = oGdPictureImaging.TwainGetLastResultCode.ToString
                LiberarRecursosEscaner()
                Return res
            End If

        Catch ex As Exception
            res.Codigo = EResultado.General
            res.Texto = ex.Message.ToString
        End Try

        LiberarRecursosEscaner()
        Return res

    End Function

#Region "Funciones Privadas"

    ''' <summary>
    ''' This attribute lets the AccessViolationException raised by a native driver reach the Catch
    ''' below, instead of ending the process under .NET Framework 4 and later.
    ''' </summary>
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions()>
    Private Function OpenScanner() As Resultado
        Dim lasState As Integer
        Dim res As New Resultado With {.Codigo = EResultado.General}
        Dim boolReturn As Boolean

        Try
            ' The name always comes from ConfigEscaner, overwriting any in-memory value. The DSM
            ' path is then chosen from that name.
            NombreEscaner = ConfigEscaner.EscanerNombre
            EstablecerRutaDSM()
            If String.IsNullOrEmpty(NombreEscaner) Then
                'la lectura de datos de la B.D.
                'ha ido mal utiliza el escáner predeterminado

                lasState = oGdPictureImaging.TwainGetState
                ' The default source is opened only while the state is below 4, meaning no source
                ' is open yet. Otherwise boolReturn stays False and the state mapping below
                ' decides the result.
                If lasState < 4 Then
                    boolReturn = oGdPictureImaging.TwainOpenDefaultSource(hwnd)
                    If Not boolReturn Then
                        res.Codigo = EResultado.RC_FAILURE
                        Return res
                    Else
                        NombreEscaner = oGdPictureImaging.TwainGetDefaultSourceName(hwnd)
                        ConfigEscaner.EscanerNombre = NombreEscaner
                        'comprueba si es de cama plana
                        If oGdPictureImaging.TwainHasFlatBed Then
                            ' This flatbed check, unlike the ones in the selection methods,
                            ' applies no exclusion based on the name.
                            ConfigEscaner.EscanerConCamaPlana = 1
                        Else
                            ConfigEscaner.EscanerConCamaPlana = 0
                        End If
                        ConfigEscaner.GuardarCambiosDeConfiguracion()
                    End If
                End If
            Else
                'si tenemos un NombreEscaner hay que
                'abir un escáner específico.

                Try
                    ' An access violation from the driver is turned into an ordinary open failure,
                    ' so it follows the state mapping below.
                    boolReturn = oGdPictureImaging.TwainOpenSource(hwnd, NombreEscaner)
                Catch ex As System.AccessViolationException
                    boolReturn = False
                End Try
            End If
            If boolReturn Then
                res.Codigo = EResultado.Correcto
            Else
                ' The failure code comes from the current TWAIN state, and the manager is unloaded
                ' so the next attempt starts clean.
                lasState = oGdPictureImaging.TwainGetState
                res = EstablecerResSegunEstatusGDPicture(lasState)
                LiberarRecursosEscaner()
            End If
        Catch ex As Exception
            ' The code stays General, and only the exception text is reported.
            res.Texto = ex.Message
            LiberarRecursosEscaner()
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Resolution is always set to 200. The pixel type follows ColorImagen. ConfiguracionEscaner
    ''' leaves the driver's settings untouched, and unknown values fall back to bilevel with no bit
    ''' depth set.
    ''' </summary>
    Private Sub SetEscanerFormato()
        oGdPictureImaging.TwainSetResolution(200)

        Select Case ColorImagen
            Case EnumColorImagen.Color
                'Color
                oGdPictureImaging.TwainSetPixelType(GdPicture9.TwainPixelType.TwainRGB)
                oGdPictureImaging.TwainSetBitDepth(24)
            Case EnumColorImagen.BlancoyNegro
                'Tiene que adaptarlo a lo que necesite el escáner (Con Visioneer era lo siguiente)
                oGdPictureImaging.TwainSetPixelType(GdPicture9.TwainPixelType.TwainBW)
                oGdPictureImaging.TwainSetBitDepth(1)
            Case EnumColorImagen.EscalaGrises
                'EscalaGrises
                oGdPictureImaging.TwainSetPixelType(GdPicture9.TwainPixelType.TwainGray)
                'No me deja establecer bits per pixel
            Case EnumColorImagen.ConfiguracionEscaner
                'Si es la configuración del escáner no entra.
            Case Else
                oGdPictureImaging.TwainSetPixelType(GdPicture9.TwainPixelType.TwainBW)
        End Select

    End Sub

    ''' <summary>
    ''' Under Automatico, the stored flatbed flag decides the source. With a flag of 0, the feeder
    ''' is selected and duplex is enabled if the driver reports a duplex mode above 0. Otherwise the
    ''' flatbed is selected and duplex is disabled. The other modes are fixed. The returned count
    ''' starts at 1, and none of the branches assigns a different value.
    ''' </summary>
    Private Function SetEscanerOrigenGetPasadas(ByVal ePaperSuply As eEscanerOrigenPapel) As Int32
        'Funcion que establece el origen del papel en el escaner
        Dim lintPasadas As Integer = 1
        Select Case ePaperSuply

            Case eEscanerOrigenPapel.Automatico
                If ConfigEscaner.EscanerConCamaPlana = 0 Then
                    If oGdPictureImaging.TwainGetDuplexMode > 0 Then
                        oGdPictureImaging.TwainEnableDuplex(True)
                    End If
                    oGdPictureImaging.TwainSelectFeeder(True)
                    DesdeCamaPlana = False
                Else
                    oGdPictureImaging.TwainEnableDuplex(False)
                    oGdPictureImaging.TwainSelectFeeder(False)
                    DesdeCamaPlana = True
                End If

            Case eEscanerOrigenPapel.ADF
                oGdPictureImaging.TwainEnableDuplex(False)
                oGdPictureImaging.TwainSelectFeeder(True)
                DesdeCamaPlana = False

            ' The flatbed modes deselect the feeder but leave duplex as the driver already had it.
            Case eEscanerOrigenPapel.CamaPlana
                oGdPictureImaging.TwainSelectFeeder(False)
                DesdeCamaPlana = True
            Case eEscanerOrigenPapel.CamaPlana_Manual
                oGdPictureImaging.TwainSelectFeeder(False)
                DesdeCamaPlana = True
            Case eEscanerOrigenPapel.ADF_DUPLEX
                oGdPictureImaging.TwainEnableDuplex(True)
                oGdPictureImaging.TwainSelectFeeder(True)
                DesdeCamaPlana = False
                lintPasadas = 1
            Case Else
                'Alimentador Automático
                oGdPictureImaging.TwainEnableDuplex(True)
                oGdPictureImaging.TwainSelectFeeder(True)
                DesdeCamaPlana = False
        End Select

        Return lintPasadas
    End Function

    ''' <summary>
    ''' Works through three tiers of page handling. Driver border detection, plus auto size and
    ''' deskew when available, comes first. Driver auto size comes next. The last fallback is a
    ''' fixed A4 layout with RecortarTamaño and Enderezar both set.
    ''' </summary>
    Private Sub SetEscanerTamañoPapel()
        If oGdPictureImaging.TwainIsAutomaticBorderDetectionAvailable Then
            oGdPictureImaging.TwainSetAutomaticBorderDetection(True)

            'El EPSON v19 ya no lo implementa. En el v30 si. En el DS-50000 tampoco está implementado (si utilizamos normal)
            If oGdPictureImaging.TwainIsAutoSizeAvailable Then
                oGdPictureImaging.TwainSetAutoSize(True)
            End If

            'El EPSON v19 actualmente (Marzo 2013) no lo implementa.
            If oGdPictureImaging.TwainIsAutomaticDeskewAvailable Then
                ' Deskew is not enabled for names containing any of these model fragments, even
                ' when the driver offers it. Enderezar is still set to False for them.
                If Not NombreEscaner.ToUpper.Contains("FI-60") AndAlso _
                    Not NombreEscaner.ToUpper.Contains("FI60") AndAlso _
                    Not NombreEscaner.ToUpper.Contains("FI-65") AndAlso _
                    Not NombreEscaner.ToUpper.Contains("FI65") AndAlso _
                    Not NombreEscaner.ToUpper.Contains("FI-7160") AndAlso _
                    Not NombreEscaner.ToUpper.Contains("PAPERSTREAM") Then
                    oGdPictureImaging.TwainSetAutomaticDeskew(True)
                End If
                Enderezar = False
            Else
                Enderezar = True
            End If

            RecortarTamaño = False
        ElseIf oGdPictureImaging.TwainIsAutoSizeAvailable Then
            oGdPictureImaging.TwainSetAutoSize(True)
            RecortarTamaño = False
            If oGdPictureImaging.TwainIsAutomaticDeskewAvailable Then
                oGdPictureImaging.TwainSetAutomaticDeskew(True)
                Enderezar = False
            Else
                'Puede,que más adelante haya que enderezarlo.
                Enderezar = True
            End If
        Else
            'Establecer A4 
            Enderezar = True
            RecortarTamaño = True
            ' The image layout is reset first so that a previously set scan area does not clip the
            ' A4 page.
            oGdPictureImaging.TwainResetImageLayout()
            oGdPictureImaging.TwainSetPaperSize(GdPicture9.TwainPaperSize.TwainPaperSizeA4)
        End If
    End Sub

    ''' <summary>
    ''' Errors from turning the indicators off propagate to the caller. Only errors from turning
    ''' them on are swallowed.
    ''' </summary>
    Private Sub SetEscanerInterfaz()
        'Establecemos si queremos mostrar la ventana de progreso del escaner.
        If Not glMostrarVentanaProgresoEscaner Then
            oGdPictureImaging.TwainSetIndicators(False)
        Else
            Try
                oGdPictureImaging.TwainSetIndicators(True)
            Catch ex As Exception
                'No es compatible antes de la versión 3.06
            End Try
        End If
    End Sub

    Private Sub EstablecerProgreso(ByVal NivelDeProgreso As Integer)
        If Not m_BackGroundWorker Is Nothing Then
            If m_BackGroundWorker.WorkerReportsProgress Then
                m_BackGroundWorker.ReportProgress(NivelDeProgreso)

            End If
        End If
    End Sub

    Private Sub EstablecerRutaDSM()
        'Para saber si hay que asignar una ruta específica o dejarlo vacío para que el sistema busque
        If Not String.IsNullOrEmpty(NombreEscaner) AndAlso (NombreEscaner.ToUpper.Contains("TYPE") OrElse NombreEscaner.ToUpper.Contains("RICOH")) Then
            ' If the Windows folder lacks the DLL, RutaTwain32 returns an empty string, so this
            ' branch passes the same value as the else branch.
            Dim rutaDSM As String = RutaTwain32()
            If rutaDSM = "" Then
                oGdPictureImaging.TwainSetDSMPath("")
            Else
                oGdPictureImaging.TwainSetDSMPath(rutaDSM)
            End If
        Else
            oGdPictureImaging.TwainSetDSMPath("") 'Se deja al sistema que busque la ruta para que no haya problemas de discos
        End If
    End Sub

    ''' <summary>
    ''' Builds the Windows folder path with exactly one separator before the file name. For example,
    ''' C:\Windows becomes C:\Windows\twain_32.dll. It returns an empty string when that file does
    ''' not exist.
    ''' </summary>
    Private Function RutaTwain32() As String
        Dim NombreArchivo As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Windows)
        If Not NombreArchivo.EndsWith("\") Then
            NombreArchivo += "\"
        End If

        NombreArchivo += "twain_32.dll"

        If Not IO.File.Exists(NombreArchivo) Then
            NombreArchivo = ""
        End If
        Return NombreArchivo
    End Function

    ''' <summary>
    ''' Converts a TWAIN state into a Resultado. The text defaults to the last result code, and
    ''' every case overrides the initial Correcto code. For example, TwainManagerLoaded with a last
    ''' code of TwainOperationCancelled gives RC_CANCEL.
    ''' </summary>
    Private Function EstablecerResSegunEstatusGDPicture(ByVal status As Integer) As Resultado
        Dim res As New Resultado With {.Codigo = EResultado.Correcto}
        res.Texto = oGdPictureImaging.TwainGetLastResultCode.ToString
        Select Case status
            Case GdPicture9.TwainStatus.TwainLibraryNotFound
                res.Codigo = EResultado.RC_NOT_DS_FJTWAIN
            Case GdPicture9.TwainStatus.TwainNotLoaded
                'Sistema Operativo de 64bits. No soportado.
                res.Codigo = EResultado.RC_FAILURE
            Case GdPicture9.TwainStatus.TwainLoaded
                'Cargar el Data Source Manager
                res.Codigo = EResultado.RC_FAILURE
            Case GdPicture9.TwainStatus.TwainManagerLoaded
                ' With the manager loaded but no source open, the last result code tells a user
                ' cancel apart from a device that cannot be reached.
                If oGdPictureImaging.TwainGetLastResultCode = GdPicture9.TwainResultCode.TwainOperationCancelled Then
                    res.Codigo = EResultado.RC_CANCEL
                Else
                    'Se ha apagado el escáner o está desconectado
                    res.Codigo = EResultado.RC_FAILURE
                    res.Texto = "Escáner apagado o desconectado. Falló la comunicación con el escáner"
                End If
            ' Every other state, including one where a source is open, is reported as a cancel.
            Case Else
                'El usuario ha anulado la selección.
                res.Codigo = EResultado.RC_CANCEL
        End Select

        Return res
    End Function

    Private Sub LiberarImagenes(ByVal ImageID() As Integer)
        ' The loop runs from index 0 up to the upper bound. An empty array has an upper bound of
        ' -1, so nothing is released, and slots holding 0 are passed on as they are.
        Dim lintNumeroImagenes As Integer = ImageID.GetUpperBound(0)
        For loopImages As Integer = 0 To lintNumeroImagenes
            oGdPictureImaging.ReleaseGdPictureImage(ImageID(loopImages))
        Next

    End Sub

    ''' <summary>
    ''' Closes the source only when the state is above 3, meaning a source is open, and then always
    ''' unloads the source manager. It returns True only when the state ends at TwainNotLoaded, and
    ''' returns False on any exception, so it can be called repeatedly.
    ''' </summary>
    Private Function LiberarRecursosEscaner() As Boolean
        'Esta función, por si hay que liberar recursos una vez realizado el acto.
        Try
            Dim intEstadoEscaner As Integer = oGdPictureImaging.TwainGetState()

            If intEstadoEscaner > 3 Then
                oGdPictureImaging.TwainCloseSource()
            End If
            oGdPictureImaging.TwainUnloadSourceManager(hwnd)

            Return (oGdPictureImaging.TwainGetState = GdPicture9.TwainStatus.TwainNotLoaded)
        Catch ex As Exception
            'Control por si no está abierto el escaner
            Return False
        End Try

    End Function

    Private Sub ComprobarCapacidaddelEscaner()
        Dim transportnum As Integer
        Dim tempval As Double
        Dim transportmax As Integer
        ' The capability values are 1-based. Each one is shown in a message box, and the current
        ' value is then set to 0 using the item type the driver reports for that capability.
        transportmax = oGdPictureImaging.TwainGetAvailableCapValuesCount(GdPicture9.TwainCapabilities.CAP_PAPERDETECTABLE)
        For transportnum = 1 To transportmax
            tempval = oGdPictureImaging.TwainGetAvailableCapValueNoNumeric(GdPicture9.TwainCapabilities.CAP_PAPERDETECTABLE, transportnum)
            MsgBox("Supported value no: " + Str(transportnum) + " is: " + Str(tempval))
        Next
        oGdPictureImaging.TwainSetCapCurrentNumeric(GdPicture9.TwainCapabilities.CAP_PAPERDETECTABLE, oGdPictureImaging.TwainGetCapItemType(GdPicture9.TwainCapabilities.CAP_PAPERDETECTABLE), 0)
    End Sub
#End Region

End Class
