' Runs one scan job from the options held on Procesar. A job copies those options into shared
' globals and into a new ntnTwainIdentidad built from gHandlerVentana. It may override them from
' an options window, and then sends the scan either to the ScanSnap path or to Twain, based on the
' configured scanner name. Each public scan method reports a Resultado and turns any exception
' into EResultado.General with the exception's message. An optional BackgroundWorker receives
' progress 1 before the scan and 100 after it.
Imports System.ComponentModel
Imports GdPicture9
Imports Lorvivex.Data.ScanSnap.Entities

''' <summary>
''' Each scan call builds a fresh ntnTwainIdentidad, so only the properties and shared globals carry
''' settings from one call to the next.
''' </summary>
<Runtime.InteropServices.Guid("7C741E84-D8DE-45E7-BEB3-839A8BDB96C4")> _
Public Class Procesar
    Implements IProcesar

    Private _HandlerVentana As IntPtr = IntPtr.Zero
    ''' <summary>
    ''' The setter also copies the handle into gHandlerVentana. Every scan method builds its
    ''' obmezaTwainIdentidad from that shared value, so set this before calling a scan method.
    ''' </summary>
    Public Property HandlerVentana As IntPtr Implements IProcesar.HandlerVentana
        Get
            Return _HandlerVentana
        End Get
        Set(value As IntPtr)
            _HandlerVentana = value
            gHandlerVentana = value
        End Set
    End Property
    ''' <summary>
    ''' These are defaults. Each scan copies them into the shared globals and the Twain identity.
    ''' When EscanerMostrarFormulario is True, the options window replaces the color, the paper
    ''' source and the driver/progress window flags for that scan.
    ''' </summary>
    Public Property EscanerMostrarFormulario() As Boolean = True Implements IProcesar.EscanerMostrarFormulario
    Public Property EscanerOrigenPapel() As eEscanerOrigenPapel = eEscanerOrigenPapel.ADF_DUPLEX Implements IProcesar.EscanerOrigenPapel
    Public Property EscanerIntercalarVariosDocumentos() As Boolean = False Implements IProcesar.EscanerIntercalarVariosDocumentos
    Public Property EscanerMostrarVentanaProgreso() As Boolean = True Implements IProcesar.EscanerMostrarVentanaProgreso
    Public Property EscanerNumeroDocumentosAProcesar() As Integer = 1 Implements IProcesar.EscanerNumeroDocumentosAProcesar
    Public Property EscanerMostrarVentanaConfiguracion() As Boolean = False Implements IProcesar.EscanerMostrarVentanaConfiguracion
    Public Property EscanerColorImagen() As EnumColorImagen = EnumColorImagen.BlancoyNegro Implements IProcesar.EscanerColorImagen
    Public Property EscanerConvertirBN200dpi() As Boolean = False Implements IProcesar.EscanerConvertirBN200dpi
    Public Property ProcesarRutaCarpetaOriginales() As String = "" Implements IProcesar.ProcesarRutaCarpetaOriginales

    Public Event ProcesoCompletado As IProcesar.ProcesoCompletadoEventHandler Implements IProcesar.ProcesoCompletado
    Public Event ProcesoIniciado As IProcesar.ProcesoIniciadoEventHandler Implements IProcesar.ProcesoIniciado

    ''' <summary>
    ''' Used only when set and WorkerReportsProgress is True; it is then also passed to the identity
    ''' object.
    ''' </summary>
    <Runtime.InteropServices.ComVisible(False)> Public Property sBackgroundWorker() As BackgroundWorker Implements IProcesar.sBackgroundWorker
    ''' <summary>
    ''' Set by DigitalizarMultiTIFF and DigitalizarEnArrayIdGdPicture to record which path the last
    ''' scan took.
    ''' </summary>
    Public Property ScanSnapScanners() As Boolean Implements IProcesar.ScanSnapScanners

    Public Sub New()
        ' The GdPicture unlock runs on every construction, before any scan method can use the
        ' imaging library.
        ntnGdPicture.DesbloquearGdPicture()
    End Sub

    Public Function Digitalizar() As IResultado
        Dim oResultado As New Resultado()
        Return oResultado
    End Function

    ''' <summary>
    ''' strRutaTiff goes by reference to whichever scan path is chosen. If MostrarFijarOpciones does
    ''' not return Correcto (for example RC_CANCEL from the options window), the method returns
    ''' before any progress is reported.
    ''' </summary>
    Public Function DigitalizarMultiTIFF(ByRef strRutaTiff As String) As IResultado Implements IProcesar.DigitalizarMultiTIFF
        Dim oObmezaTwainIdentidad As New ntnTwainIdentidad(gHandlerVentana)
        Dim oResultado As New Resultado()

        oResultado.Codigo = EResultado.Correcto
        Try
            oResultado = Me.MostrarFijarOpciones(oObmezaTwainIdentidad)
            If oResultado.Codigo <> EResultado.Correcto Then Return oResultado
            If Me.sBackgroundWorker IsNot Nothing AndAlso Me.sBackgroundWorker.WorkerReportsProgress Then
                Me.sBackgroundWorker.ReportProgress(1)
                oObmezaTwainIdentidad.m_BackGroundWorker = Me.sBackgroundWorker
            End If

            ' The match ignores case because the name is upper-cased first: a name such as
            ' "Scansnap X" becomes "SCANSNAP X" and takes this path.
            If ConfigEscaner.EscanerNombre.ToUpper.Contains("SCANSNAP") Then
                Me.ScanSnapScanners = True
                Dim oScanSnapDigitalizar As New ScanSnapDigitalizar
                Dim oScanSnapConfigModel As New ScanConfigurationModel
                ' Only color and paper source, as possibly changed by the options window, are
                ' carried into the ScanSnap configuration.
                oScanSnapConfigModel.ColorImagen = oObmezaTwainIdentidad.ColorImagen
                oScanSnapConfigModel.EpaperSuply = oObmezaTwainIdentidad.ePaperSuply
                oResultado = oScanSnapDigitalizar.DigitalizarScanSnap(strRutaTiff, oScanSnapConfigModel)
            Else
                Me.ScanSnapScanners = False
                ' The empty array and the False flag here contrast with the True flag and array
                ' that the other two methods use.
                oResultado = oObmezaTwainIdentidad.EscanearTwain(strRutaTiff, False, Nothing)
            End If

            If sBackgroundWorker IsNot Nothing AndAlso sBackgroundWorker.WorkerReportsProgress Then sBackgroundWorker.ReportProgress(100)
        Catch ex As Exception
            oResultado.Codigo = EResultado.General
            oResultado.Texto = ex.Message
        End Try
        Return oResultado
    End Function
    ''' <summary>
    ''' ArrayIdGdPicture is filled by reference with the GdPicture image IDs from the Twain scan.
    ''' This method does not release them, so the caller does.
    ''' </summary>
    Public Function DigitalizarEnArrayIdGdPicture(ByRef ArrayIdGdPicture() As Integer) As IResultado Implements IProcesar.DigitalizarEnArrayIdGdPicture
        Dim oObmezaTwainIdentidad As New ntnTwainIdentidad(gHandlerVentana)
        Dim oResultado As New Resultado()

        oResultado.Codigo = EResultado.Correcto
        Try
            oResultado = Me.MostrarFijarOpciones(oObmezaTwainIdentidad)
            If oResultado.Codigo <> EResultado.Correcto Then Return oResultado
            If Me.sBackgroundWorker IsNot Nothing AndAlso Me.sBackgroundWorker.WorkerReportsProgress Then
                Me.sBackgroundWorker.ReportProgress(1)
                oObmezaTwainIdentidad.m_BackGroundWorker = Me.sBackgroundWorker
            End If
            If ConfigEscaner.EscanerNombre.ToUpper.Contains("SCANSNAP") Then
                ' The options window and the progress-1 report have already happened by this
                ' point; this path returns without reporting 100.
                oResultado.Codigo = EResultado.RC_NOT_DS_FJTWAIN
                oResultado.Texto = "Esta función no está disponible para ScanSnap"
                Me.ScanSnapScanners = True
                Return oResultado
            Else
                Dim stringvacio As String = String.Empty
                Me.ScanSnapScanners = False
                oResultado = oObmezaTwainIdentidad.EscanearTwain(stringvacio, True, ArrayIdGdPicture)
            End If
            If sBackgroundWorker IsNot Nothing AndAlso sBackgroundWorker.WorkerReportsProgress Then sBackgroundWorker.ReportProgress(100)
        Catch ex As Exception
            oResultado.Codigo = EResultado.General
            oResultado.Texto = ex.Message
        End Try
        Return oResultado
    End Function

    ''' <summary>
    ''' Scans without showing the options window and appends each scanned image as a page to the
    ''' TIFF image ImageIDOriigen. The scanned images are released before returning.
    ''' </summary>
    Public Function DigitalizarAgregarPaginasTifImageID(ImageIDOriigen As Integer) As IResultado Implements IProcesar.DigitalizarAgregarPaginasTifImageID
        Dim oImageID() As Integer = Nothing
        Dim oObmezaTwainIdentidad As New ntnTwainIdentidad(gHandlerVentana)
        Dim oResultado As New Resultado()

        oResultado.Codigo = EResultado.Correcto
        Try
            FijarVariablesconPropiedaes()
            If Me.sBackgroundWorker IsNot Nothing AndAlso Me.sBackgroundWorker.WorkerReportsProgress Then
                Me.sBackgroundWorker.ReportProgress(1)
                oObmezaTwainIdentidad.m_BackGroundWorker = Me.sBackgroundWorker
            End If

            ' This is the same option copy that MostrarFijarOpciones does, without the window, so
            ' the properties are used exactly as set.
            oObmezaTwainIdentidad.ePaperSuply = EscanerOrigenPapel
            oObmezaTwainIdentidad.ColorImagen = EscanerColorImagen
            oObmezaTwainIdentidad.ConvertirBN200dpiLexnet = EscanerConvertirBN200dpi

            If ConfigEscaner.EscanerNombre.ToUpper.Contains("SCANSNAP") Then
                Dim oScanSnapDigitalizar As New ScanSnapDigitalizar
            Else
                Dim stringvacio As String = String.Empty
                oResultado = oObmezaTwainIdentidad.EscanearTwain(stringvacio, True, oImageID)
                If oResultado.Codigo <> EResultado.Correcto Then Return oResultado
                Dim estadoGdPicture As GdPictureStatus
                ' For example, with three scanned IDs, if the second append fails, all three are
                ' released and the result is ErrorImagen with the status name as text. That return
                ' skips the release below, so nothing is released twice.
                For i As Integer = 0 To oImageID.GetUpperBound(0)
                    estadoGdPicture = oGdPictureImaging.TiffAppendPageFromGdPictureImage(ImageIDOriigen, oImageID(i))
                    If estadoGdPicture <> GdPictureStatus.OK Then
                        Call LiberarImagenes(oImageID)
                        oResultado.Codigo = EResultado.ErrorImagen
                        oResultado.Texto = estadoGdPicture.ToString
                        Return oResultado
                    End If
                Next
            End If
            If Me.sBackgroundWorker IsNot Nothing AndAlso Me.sBackgroundWorker.WorkerReportsProgress Then Me.sBackgroundWorker.ReportProgress(100)
        Catch ex As Exception
            oResultado.Codigo = EResultado.General
            oResultado.Texto = ex.Message
        End Try
        ' This runs after both success and a caught exception, so the scanned images do not
        ' outlive the call.
        Call LiberarImagenes(oImageID)
        Return oResultado
    End Function
    Private Sub LiberarImagenes(ImageID() As Integer)
        ' Accepts Nothing so callers can release whether or not a scan produced images.
        If ImageID Is Nothing Then Exit Sub
        For i As Integer = 0 To ImageID.GetUpperBound(0)
            oGdPictureImaging.ReleaseGdPictureImage(ImageID(i))
        Next
    End Sub
    ''' <summary>
    ''' Copies the instance properties into the shared gl* globals. It must run before a scan, and
    ''' MostrarFijarOpciones may overwrite two of these values afterwards from its window.
    ''' </summary>
    Private Sub FijarVariablesconPropiedaes()
        glMostrarVentanaProgresoEscaner = Me.EscanerMostrarVentanaProgreso
        glIntercalarVariosDocumentos = Me.EscanerIntercalarVariosDocumentos
        glEscanerMostrarVentanaConfiguracion = Me.EscanerMostrarVentanaConfiguracion
        glEscanerNumeroDocumentosAProcesar = Me.EscanerNumeroDocumentosAProcesar
        glEscanerMostrarFormulario = EscanerMostrarFormulario
    End Sub
    ''' <summary>
    ''' Returns Correcto when the options are applied, RC_CANCEL when the window is not confirmed,
    ''' and General with the message on any exception.
    ''' </summary>
    Private Function MostrarFijarOpciones(EscanerControl As ntnTwainIdentidad) As Resultado
        Dim Resultado As New Resultado
        Resultado.Codigo = EResultado.Correcto
        Try
            FijarVariablesconPropiedaes()
            EscanerControl.ePaperSuply = Me.EscanerOrigenPapel
            EscanerControl.ColorImagen = Me.EscanerColorImagen
            EscanerControl.ConvertirBN200dpiLexnet = Me.EscanerConvertirBN200dpi

            If EscanerMostrarFormulario Then
                Dim LocalWindow As New MainWindow
                ' ShowDialog returns a nullable Boolean. Anything other than an explicit True,
                ' including closing the window, counts as cancellation.
                If LocalWindow.ShowDialog() <> True Then
                    Resultado.Codigo = EResultado.RC_CANCEL
                    Return Resultado
                End If
                ' The order gives precedence to grayscale, then color; with neither checked the
                ' result is black and white.
                If LocalWindow.OpcionEscalaGrises.IsChecked Then
                    EscanerControl.ColorImagen = EnumColorImagen.EscalaGrises
                ElseIf LocalWindow.OpcionColor.IsChecked Then
                    EscanerControl.ColorImagen = EnumColorImagen.Color
                Else
                    EscanerControl.ColorImagen = EnumColorImagen.BlancoyNegro
                End If
                Dim iNumeroDocumentoAProcesar As Integer = 0
                ' Simplex gives ADF, lamp gives flatbed, and any other choice falls back to duplex
                ' ADF.
                If LocalWindow.OpcSimplex.IsChecked Then
                    EscanerControl.ePaperSuply = eEscanerOrigenPapel.ADF
                ElseIf LocalWindow.OpcionLampara.IsChecked Then
                    EscanerControl.ePaperSuply = eEscanerOrigenPapel.CamaPlana
                Else
                    EscanerControl.ePaperSuply = eEscanerOrigenPapel.ADF_DUPLEX
                End If

                ' IsChecked.Value needs a definite check state. The driver-window choice is also
                ' written back to the property, so later calls on this instance keep it, while the
                ' progress choice only updates the global.
                glEscanerMostrarVentanaConfiguracion = LocalWindow.chkMostrarDriverTwain.IsChecked.Value
                EscanerMostrarVentanaConfiguracion = glEscanerMostrarVentanaConfiguracion
                glMostrarVentanaProgresoEscaner = LocalWindow.chkMostrarProgresoEscanaer.IsChecked.Value
                ConfigEscaner.GuardarCambiosDeConfiguracion()
                LocalWindow.Close()
            End If
        Catch ex As Exception
            Resultado.Codigo = EResultado.General
            Resultado.Texto = ex.Message
        End Try

        Return Resultado
    End Function

End Class
