' Runs the work behind each hotkey. The lookup hotkeys read an identifier from the spied control
' or from the clipboard and check it with obmezaGarmeViaV3. A known record is displayed; otherwise
' the control panel dialog opens with the identifier filled in. Other hotkeys start helper
' executables from the application folder or open the options. Each public action catches its own
' errors and shows them in a message box instead of passing them on. The callbacks given at
' construction are reached only through the two private notification methods.
Imports System.IO
Imports System.Windows

''' <summary>
''' Clase que contiene la lógica que se ejecuta tras pulsar una HotKey
''' </summary>
Public Class HotkeysController

    Dim _contentSpy As ContentSpy
    Dim _OnReadSuccess As Action(Of String, EnumHotKeyType)
    Dim _OnNotDocumentFound As Action(Of String, EnumHotKeyType)
    ''' <summary>
    ''' Reading the Factoria property here creates the shared window controller if none exists yet,
    ''' so this field holds whatever instance Factoria had when this object was built.
    ''' </summary>
    Dim _WinController As ControladorDeVentanas = Factoria.ControladorDeVentanas

    ''' <summary>
    ''' Helper executables are located in the application's install folder, not the current working
    ''' directory.
    ''' </summary>
    Private strpathEjecutable As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "PasarelaHotKeysNet.exe")
    Private strpathDigitalizarGarmeViaPreview As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "DigitalizarGarmeViaPreview.exe")
    Private strpathDigitalizarGarmeViaPreviewNuevo As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "DigitalizacionGarmeViaPreview.exe")
    Private strpathDraveZa As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "DraveZa.exe")
    Private NoUsarNuevaInterfaz As Boolean = False


    ''' <summary>
    ''' Either callback may be Nothing; the notification helpers check before invoking.
    ''' </summary>
    Public Sub New(ContentSpy As ContentSpy, OnReadSuccess As Action(Of String, EnumHotKeyType), OnNotDocumentFound As Action(Of String, EnumHotKeyType))
        _contentSpy = ContentSpy
        _OnReadSuccess = OnReadSuccess
        _OnNotDocumentFound = OnNotDocumentFound
    End Sub

    Public Sub GetFromControl()
        Try
            Dim LecturaActual As String = _contentSpy.tryGetText()
            Dim LecturaAcualValida As Boolean = ValidarLectura(LecturaActual)
            ' An empty reading or one over 256 characters opens the panel with no identifier and
            ' skips the lookup.
            If Not LecturaAcualValida Then
                AbrirPanelControlGarmeVia()
                Return
            End If
            Dim DiGenDocumentado As Object = obmezaGarmeViaV3.clsGarmeVia.ExisteExpedienteNtn(LecturaActual)
            ' An empty lookup result means no matching record, so the panel opens with the reading
            ' prefilled; any other result shows the record instead.
            If (DiGenDocumentado = "") Then
                AbrirPanelControlGarmeVia(LecturaActual)

            Else
                obmezaGarmeViaV3.clsGarmeVia.visualizardi(LecturaActual, 1)

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "GarmeVia HotKeys GetFromControl", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

    End Sub


    Public Sub GetFromClipboard()
        Dim strClip As String = String.Empty
        Try
            ' Clipboard access can throw while another process holds the clipboard. With no text
            ' present, strClip stays empty, validation fails, and the panel opens blank.
            If Clipboard.ContainsText Then
                strClip = Clipboard.GetText
            End If
        Catch
            ' A locked clipboard is reported through the not-found callback with a fixed message,
            ' and no lookup follows.
            MostrarAvisoDocumentoNoEncontrado("Portapapeles Bloqueado", EnumHotKeyType.GetFromClipboard)
            Exit Sub
        End Try
        Try
            Dim LecturaActualValida As Boolean = ValidarLectura(strClip)
            If Not LecturaActualValida Then
                AbrirPanelControlGarmeVia()
            Else
                Dim DiGenDocumentado As Object = obmezaGarmeViaV3.clsGarmeVia.ExisteExpedienteNtn(strClip)
                If (DiGenDocumentado = "") Then
                    AbrirPanelControlGarmeVia(strClip)

                Else
                    obmezaGarmeViaV3.clsGarmeVia.visualizardi(strClip, 1)


                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GarmeVia HotKeys GetFromClipboard", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try

    End Sub
    Public Sub Search()
        Try
            ' Starts the gateway executable with the single argument "b".
            System.Diagnostics.Process.Start(strpathEjecutable, "b")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GarmeVia HotKeys ScanPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub
    Public Sub ScanPreview()
        Try
            Dim strClip As String = _contentSpy.tryGetText()
            ' Rebuilds the path from the application folder on every call before launching.
            strpathDigitalizarGarmeViaPreviewNuevo = IO.Path.Combine(My.Application.Info.DirectoryPath, "DigitalizacionGarmeViaPreview.exe")
            ' A non-empty reading is passed as "/I " followed by the reading; an empty one
            ' launches with no arguments.
            If String.IsNullOrEmpty(strClip) Then
                System.Diagnostics.Process.Start(strpathDigitalizarGarmeViaPreviewNuevo)
            Else
                System.Diagnostics.Process.Start(strpathDigitalizarGarmeViaPreviewNuevo, "/I " & strClip)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GarmeVia HotKeys ScanPreview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub
    Public Sub AbrirConfiguradorGarmeVia()
        Try
            obmezaGarmeViaV3.opcGarmeVia.AbrirOpciones()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GarmeVia HotKeys AbrirConfiguradorGarmeVia", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub
    Public Sub AbrirPanelControlGarmeVia(Optional ByVal IdExpediente As String = "")
        Try
            Dim PanelDeControl As New PanelDeControl
            PanelDeControl.ShowActivated = True
            If Not String.IsNullOrEmpty(IdExpediente) Then
                PanelDeControl.accbStates.Text = IdExpediente
            End If
            ' ShowDialog blocks the hotkey handler until the panel is dismissed; an empty
            ' IdExpediente leaves the panel's own initial text in accbStates.
            PanelDeControl.ShowDialog()
            PanelDeControl.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GarmeVia HotKeys AbrirPanelControlGarmeVia", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub

    Private Function ValidarLectura(ByVal Lectura As String) As Boolean
        ' A valid reading has 1 to 256 characters: "ABC" passes, while Nothing, "" or a
        ' 257-character string fail.
        If (String.IsNullOrEmpty(Lectura) OrElse Lectura.Length > 256) Then
            Return False
        End If
        Return True
    End Function

    Private Sub MostrarAvisoLecturaCorrecta(Str As String, EnumHotKeyType As EnumHotKeyType)
        If Not IsNothing(_OnReadSuccess) Then
            _OnReadSuccess.Invoke(Str, EnumHotKeyType)
        End If
    End Sub

    Private Sub MostrarAvisoDocumentoNoEncontrado(Str As String, EnumHotKeyType As EnumHotKeyType)
        ' Does nothing when no not-found callback was supplied.
        If Not IsNothing(_OnNotDocumentFound) Then
            _OnNotDocumentFound.Invoke(Str, EnumHotKeyType)
        End If
    End Sub
    Public Function ObtenerNoUsarNuevaInterfaz() As Integer
        Dim valor As Integer = 0
        Try
            valor = obmezaGarmeViaV3.opcGarmeVia.GetNoUsarNuevaInterfazNtn
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GarmeVia HotKeys AbrirPanelControlGarmeVia", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
        ' Returns 0 when the options call throws, after showing the error.
        ObtenerNoUsarNuevaInterfaz = valor
    End Function
End Class
