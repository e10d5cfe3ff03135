' Edits the application's configuration in a window whose controls are loaded from
' PrincipalSettings.Default and a few ntnGarmeViaV3 and RepositorioGarmeViaHelper calls. Numeric
' fields are checked as they are typed or when they lose focus, and valid values are written
' straight into PrincipalSettings.Default, while radio-button groups are only copied into the
' settings when Aceptar is pressed. Aceptar persists everything with Save and then stores the two
' folder paths through ntnGarmeViaV3. Cancelar calls Reload, which throws away the values that the
' field handlers already wrote. The _configuracionModificada flag is shared by every handler and
' decides whether either button asks for confirmation.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input

Public Class ConfigModelWindow

#Region "Eventos y manejadores"
    Public Property Main As MainWindow
    ''' <summary>
    ''' Set to True by any handler that changes a value, and read by Aceptar and Cancelar to decide
    ''' whether to ask before closing. It must stay False after loading, so that merely opening and
    ''' closing the window does not prompt.
    ''' </summary>
    Private _configuracionModificada As Boolean = False

    ''' <summary>
    ''' Fills each control from the stored settings. Any exception is shown in a message box, and
    ''' the window is left with whatever was loaded up to that point.
    ''' </summary>
    Public Sub New()
        ' Cargar la configuracion guardada
        Try
            ' Inicializar el componente
            InitializeComponent()
            indiceTextbox.Text = PrincipalSettings.Default.IndiceConfianzaCarasEnBlanco
            LimteMbTextbox.Text = PrincipalSettings.Default.LimiteArchivoMb
            TxtAltoFirma.Text = PrincipalSettings.Default.AltoFirma.ToString
            TxtAnchoFirma.Text = PrincipalSettings.Default.AnchoFirma.ToString
            TxtCoordVer.Text = PrincipalSettings.Default.CoordFirmaVer.ToString
            TxtCoordHor.Text = PrincipalSettings.Default.CoordFirmaHor.ToString
            TxtNumPagFirma.Text = PrincipalSettings.Default.PagFirmaFijaNumero
            ' Each radio group is mutually exclusive in the UI, but the settings store one Boolean
            ' per option. The first True flag in this order wins, and when none is set the first
            ' option of the group is used as the default.
            If PrincipalSettings.Default.ProcesarParaleloMaximo Then
                OpcProcesarParaleloMaximo.IsChecked = True
            ElseIf PrincipalSettings.Default.ProcesarParaleloBueno Then
                OpcProcesarParaleloBueno.IsChecked = True
            ElseIf PrincipalSettings.Default.ProcesarParaleloBajo Then
                OpcProcesarParaleloBajo.IsChecked = True
            ElseIf PrincipalSettings.Default.ProcesarSecuencial Then
                OpcProcesarSecuencial.IsChecked = True
            Else
                OpcProcesarParaleloMaximo.IsChecked = True
            End If
            ' Setting OpcFija.IsChecked here raises OpcFija_Checked through its Handles clause,
            ' which writes PosFirmaFija and marks the configuration as modified.
            If PrincipalSettings.Default.PosFirmaAuto Then
                OpcAuto.IsChecked = True
            ElseIf PrincipalSettings.Default.PosFirmaManual Then
                OpcManual.IsChecked = True
            ElseIf PrincipalSettings.Default.PosFirmaFija Then
                OpcFija.IsChecked = True
            Else
                OpcAuto.IsChecked = True
            End If
            If PrincipalSettings.Default.PagFirmaPrimera Then
                OpcPrimera.IsChecked = True
            ElseIf PrincipalSettings.Default.PagFirmaUltima Then
                OpcUltima.IsChecked = True
            ElseIf PrincipalSettings.Default.PagFirmaFija Then
                OpcNumero.IsChecked = True
            Else
                OpcPrimera.IsChecked = True
            End If

            If PrincipalSettings.Default.VisualizarNo Then
                OpcNoVisualiza.IsChecked = True
            ElseIf PrincipalSettings.Default.VisualizarDocumento Then
                OpcAplicacionDefecto.IsChecked = True
            ElseIf PrincipalSettings.Default.VisualizarExpediente Then
                OpcVisorExpediente.IsChecked = True
            ElseIf PrincipalSettings.Default.VisualizarCarpetaExp Then
                OpcCarpetaExpediente.IsChecked = True
            Else
                OpcNoVisualiza.IsChecked = True
            End If

            ' The two path boxes are not filled from PrincipalSettings. When they are still empty
            ' after InitializeComponent, they take the folders reported by
            ' RepositorioGarmeViaHelper.
            If String.IsNullOrEmpty(RutaExpdientesTextBox.Text) Then
                RutaExpdientesTextBox.Text = RepositorioGarmeViaHelper.RutaCarpetaExpedientes()
            End If

            If String.IsNullOrEmpty(RutaImagenesTextBox.Text) Then
                RutaImagenesTextBox.Text = RepositorioGarmeViaHelper.RutaCarpetaImagenesSinProcesar()
            End If

            ntnGarmeViaV3.ObtenerMostarEscnaerFormPreview()
            ' Resets the flag after loading, because loading itself raises change handlers such as
            ' OpcFija_Checked, which set it to True.
            _configuracionModificada = False
        Catch ex As Exception
            System.Windows.MessageBox.Show(ex.Message, "Lorvivex.DigiPreview", MessageBoxButton.OK, MessageBoxImage.Asterisk)
            Return
        End Try

    End Sub

    'Elegir la ruta para almacenar los archivos generados
    Private Sub SeleccionarRutaImagenesbutton_Click(sender As Object, e As RoutedEventArgs)
        ' SeleccionarCarpeta starts from the folder currently in the box. An empty result means no
        ' folder was chosen, so the box and the flag are left untouched.
        Try
            Dim Ruta As String = String.Empty
            Ruta = MainWindowsFilesHelper.SeleccionarCarpeta(RutaImagenesTextBox.Text, "Seleccionar Carpeta imágenes sin procesar")
            If Not String.IsNullOrEmpty(Ruta) Then
                RutaImagenesTextBox.Text = Ruta
                _configuracionModificada = True
            End If
        Catch ex As Exception
            System.Windows.MessageBox.Show(ex.Message, "Lorvivex.DigiPreview", MessageBoxButton.OK, MessageBoxImage.Asterisk)
            Return
        End Try
    End Sub
    ''' <summary>
    ''' Saves and closes. An empty path blocks saving, while a path whose folder does not exist only
    ''' produces a warning and saving continues. When something changed, answering No to the
    ''' confirmation keeps the window open without saving.
    ''' </summary>
    Private Sub Aceptarbutton_Click(sender As Object, e As RoutedEventArgs)

        If String.IsNullOrEmpty(RutaImagenesTextBox.Text) Then
            MessageBox.Show("Carpeta Lexnet. Indique una carpeta para para guardar los archivos creados, que serán subidos a Lexnet.",
                            "Lorvivex.DigiPreview. Error de Rutas", MessageBoxButton.OK, MessageBoxImage.Asterisk)
            Return
        End If

        If String.IsNullOrEmpty(RutaExpdientesTextBox.Text) Then

            MessageBox.Show("Indique una carpeta de Expedientes, para guardar los documentos indexados.",
                            "Lorvivex.DigiPreview. Error de Rutas", MessageBoxButton.OK, MessageBoxImage.Asterisk)
            Return

        End If

        If Not System.IO.Directory.Exists(RutaImagenesTextBox.Text) Then
            MessageBox.Show("Carpeta Lexnet. La carpeta indicada, no se encunetra. Solucione el problema. La aplicación no funcionará correctamente hasta que solvente el problema",
                            "Lorvivex.DigiPreview. Error de Rutas", MessageBoxButton.OK, MessageBoxImage.Asterisk)
        End If

        If Not System.IO.Directory.Exists(RutaExpdientesTextBox.Text) Then
            MessageBox.Show("La carpeta de Expedientes, indicada, no se encunetra.  La aplicación no funcionará correctamente hasta que solvente el problema.",
                           "Lorvivex.DigiPreview. Error de Rutas", MessageBoxButton.OK, MessageBoxImage.Asterisk)
        End If

        If _configuracionModificada Then
            If MessageBox.Show(
                "¿Desea guardar los  cambios en la configuración y salir",
                "Salir Guardando Cambios",
                MessageBoxButton.YesNo,
                MessageBoxImage.Question,
                MessageBoxResult.Yes) = MessageBoxResult.No Then
                Return
            End If
        End If

        ' IsChecked is a nullable Boolean, so an unset (Nothing) state falls into the Else branch
        ' and stores False. Each option of a group is written separately, so exactly one flag per
        ' group ends up True when one radio button is checked.
        If OpcProcesarParaleloMaximo.IsChecked Then
            PrincipalSettings.Default.ProcesarParaleloMaximo = True
        Else
            PrincipalSettings.Default.ProcesarParaleloMaximo = False
        End If
        If OpcProcesarParaleloBueno.IsChecked Then
            PrincipalSettings.Default.ProcesarParaleloBueno = True
        Else
            PrincipalSettings.Default.ProcesarParaleloBueno = False
        End If
        If OpcProcesarParaleloBajo.IsChecked Then
            PrincipalSettings.Default.ProcesarParaleloBajo = True
        Else
            PrincipalSettings.Default.ProcesarParaleloBajo = False
        End If
        If OpcProcesarSecuencial.IsChecked Then
            PrincipalSettings.Default.ProcesarSecuencial = True
        Else
            PrincipalSettings.Default.ProcesarSecuencial = False
        End If
        If OpcAuto.IsChecked Then
            PrincipalSettings.Default.PosFirmaAuto = True
        Else
            PrincipalSettings.Default.PosFirmaAuto = False
        End If
        If OpcManual.IsChecked Then
            PrincipalSettings.Default.PosFirmaManual = True
        Else
            PrincipalSettings.Default.PosFirmaManual = False
        End If
        If OpcFija.IsChecked Then
            PrincipalSettings.Default.PosFirmaFija = True
        Else
            PrincipalSettings.Default.PosFirmaFija = False
        End If
        If OpcNoVisualiza.IsChecked Then
            PrincipalSettings.Default.VisualizarNo = True
        Else : PrincipalSettings.Default.VisualizarNo = False
        End If
        If OpcAplicacionDefecto.IsChecked Then
            PrincipalSettings.Default.VisualizarDocumento = True
        Else
            PrincipalSettings.Default.VisualizarDocumento = False
        End If
        If OpcVisorExpediente.IsChecked Then
            PrincipalSettings.Default.VisualizarExpediente = True
        Else
            PrincipalSettings.Default.VisualizarExpediente = False
        End If
        If OpcCarpetaExpediente.IsChecked Then
            PrincipalSettings.Default.VisualizarCarpetaExp = True
        Else
            PrincipalSettings.Default.VisualizarCarpetaExp = False
        End If
        If OpcPrimera.IsChecked Then
            PrincipalSettings.Default.PagFirmaPrimera = True
        Else
            PrincipalSettings.Default.PagFirmaPrimera = False
        End If
        If OpcUltima.IsChecked Then
            PrincipalSettings.Default.PagFirmaUltima = True
        Else
            PrincipalSettings.Default.PagFirmaUltima = False
        End If
        If OpcNumero.IsChecked Then
            PrincipalSettings.Default.PagFirmaFija = True
        Else
            PrincipalSettings.Default.PagFirmaFija = False
        End If
        ' NombreProfesional is copied from its box only here. The constructor does not load it.
        PrincipalSettings.Default.NombreProfesional = NombreProfesional.Text
        ' Save persists the options set above, together with the numeric values that the field
        ' handlers already wrote into PrincipalSettings.Default while the window was open.
        PrincipalSettings.Default.Save()

        ' The display option and both folder paths are stored through ntnGarmeViaV3, after the
        ' settings file has been saved.
        ntnGarmeViaV3.GuardarMostarEscnaerFormPreview()
        ntnGarmeViaV3.GuardarRutaSinProcesar(RutaImagenesTextBox.Text)
        ntnGarmeViaV3.GuardarRutaExpedientesDigigGen(RutaExpdientesTextBox.Text)

        Me.Close()
    End Sub
    ''' <summary>
    ''' Checks the paths already stored by RepositorioGarmeViaHelper rather than the text boxes,
    ''' because on cancel the stored values are the ones that remain in effect. Missing or empty
    ''' folders only produce warnings and never stop the window from closing.
    ''' </summary>
    Private Sub Cancelarbutton_Click(sender As Object, e As RoutedEventArgs)


        ' Hay que comprobar que existan ambas carpetas, aunque no se hayan modificado
        ' Pero antes hay que comprobar que las rutas esten informadas

        If String.IsNullOrEmpty(RepositorioGarmeViaHelper.RutaCarpetaImagenesSinProcesar()) Then

            MessageBox.Show("Carpeta Lexnet. Indique una carpeta para para guardar los archivos creados, que serán subidos a Lexnet.",
                            "Lorvivex.DigiPreview. Error de Rutas", MessageBoxButton.OK, MessageBoxImage.Asterisk)

        ElseIf Not System.IO.Directory.Exists(RepositorioGarmeViaHelper.RutaCarpetaImagenesSinProcesar()) Then
            MessageBox.Show("Carpeta Lexnet. La carpeta indicada, no se encunetra. Solucione el problema. La aplicación no funcionará correctamente hasta que solvente el problema",
                                "Lorvivex.DigiPreview. Error de Rutas", MessageBoxButton.OK, MessageBoxImage.Asterisk)
        End If

        ' Comprobar seguidadmante que si existen
        If String.IsNullOrEmpty(RepositorioGarmeViaHelper.RutaCarpetaExpedientes()) Then

            MessageBox.Show("Indique una carpeta de Expedientes, para guardar los documentos indexados.",
                            "Lorvivex.DigiPreview. Error de Rutas", MessageBoxButton.OK, MessageBoxImage.Asterisk)

        ElseIf Not IO.Directory.Exists(RepositorioGarmeViaHelper.RutaCarpetaExpedientes()) Then
            MessageBox.Show("La carpeta de Expedientes, indicada, no se encunetra.  La aplicación no funcionará correctamente hasta que solvente el problema.",
                                "Lorvivex.DigiPreview. Error de Rutas", MessageBoxButton.OK, MessageBoxImage.Asterisk)
        End If

        ' Advertir sobre la perdidad de cambios, antes de salir
        If _configuracionModificada Then
            If MessageBox.Show(
                    "¿Desea descartar los cambios en la configuración y salir?",
                    "Salir sin guardar Cambios",
                    MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.Yes) = MessageBoxResult.No Then
                Return
            End If
        End If

        ' Si hay algun cambio en la configuracion se restablece el que estaba
        'En caso de no haber modificaciones se conserva el mismo
        PrincipalSettings.Default.Reload()

        Me.Close()
    End Sub
    ''' <summary>
    ''' Clicking a label moves keyboard focus to the control named in its Target, as its access key
    ''' would.
    ''' </summary>
    Private Sub Label_MouseUp(sender As Object, e As MouseButtonEventArgs)
        Dim etiqueta = CType(sender, Label)
        Keyboard.Focus(etiqueta.Target)
    End Sub
    Private Sub AbrirOpcionesEndorserButton_Click(sender As Object, e As RoutedEventArgs)
        Try
            ntnDiGiEndorserGarmeVia.AbrirConfiguradpr()
        Catch ex As Exception
            System.Windows.MessageBox.Show(ex.Message, "Lorvivex.DigiPreview", MessageBoxButton.OK, MessageBoxImage.Asterisk)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' The configuration is marked as modified only when the selection screen reports that a
    ''' certificate was chosen.
    ''' </summary>
    Private Sub Button_Click(sender As Object, e As RoutedEventArgs)
        ' Seleccionar Certificado
        Dim CerntificadoSeleccionado = ntnGarmeViaV3.AbrirPantallaSeleccionCertificado()
        If CerntificadoSeleccionado Then
            _configuracionModificada = True
        End If
    End Sub

    ''' <summary>
    ''' Works like the images-folder selector, but for the folders where indexed documents are
    ''' stored.
    ''' </summary>
    Private Sub SeleccionarRutaExpedientesbutton_Click(sender As Object, e As RoutedEventArgs)
        Try
            Dim Ruta As String = String.Empty
            Ruta = MainWindowsFilesHelper.SeleccionarCarpeta(RutaExpdientesTextBox.Text, "Seleccionar Carpeta Expedientes.")
            If Not String.IsNullOrEmpty(Ruta) Then
                RutaExpdientesTextBox.Text = Ruta
                _configuracionModificada = True
            End If
        Catch ex As Exception
            System.Windows.MessageBox.Show(ex.Message, "Lorvivex.DigiPreview", MessageBoxButton.OK, MessageBoxImage.Asterisk)
            Return
        End Try
    End Sub
    ''' <summary>
    ''' Validates the confidence index on every keystroke. A whole number from 1 to 99 is stored at
    ''' once. Anything else puts back the stored value, so typing "150" turns the box back to the
    ''' previous number.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As TextChangedEventArgs)

        Dim valorAntiguo As Integer = PrincipalSettings.Default.IndiceConfianzaCarasEnBlanco
        Dim box As TextBox
        box = CType(sender, TextBox)
        Dim textoNuevo As String = box.Text
        Dim valorNuevo As Integer = 0

        ' An empty box is allowed without any change, so that the user can delete the old number
        ' before typing a new one.
        If textoNuevo = String.Empty Then
            Return
        End If

        If Integer.TryParse(textoNuevo, valorNuevo) Then
            If valorNuevo >= 1 And valorNuevo <= 99 Then
                ' Writing the parsed number back normalises the text, so "007" becomes "7".
                box.Text = valorNuevo
                PrincipalSettings.Default.IndiceConfianzaCarasEnBlanco = valorNuevo
                _configuracionModificada = True
            Else
                box.Text = valorAntiguo
            End If
        Else
            box.Text = valorAntiguo
        End If

    End Sub
    ''' <summary>
    ''' Commas are typed as the decimal separator. When a second comma is typed at the end, as in
    ''' "12,,", it is removed so that the text reads "12,", and the caret returns to the end of the
    ''' text.
    ''' </summary>
    Private Sub TxtCoordHor_TextChanged(sender As Object, e As TextChangedEventArgs)
        Dim hre As TextBox = e.Source

        If hre.Text.EndsWith(",") Then

            If hre.Text.EndsWith(",,") Then

                hre.Text = hre.Text.Remove(hre.Text.Length - 1, 1)
                hre.CaretIndex = hre.Text.Length
                _configuracionModificada = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Validation runs when focus leaves the box, so a partly typed number such as "12," is not
    ''' rejected while the user is still typing. Single.TryParse uses the current culture, so
    ''' whether a comma is read as the decimal separator depends on that culture.
    ''' </summary>
    Private Sub TxtCoordHor_LostFocus(sender As Object, e As RoutedEventArgs)

        Dim hre As TextBox = e.Source
        Dim valorAntiguo As Single = PrincipalSettings.Default.CoordFirmaHor
        Dim textoNuevo As String = hre.Text
        Dim valorNuevo As Single = 0

        If textoNuevo = String.Empty Then
            Return
        End If

        If Single.TryParse(textoNuevo, valorNuevo) Then
            ' The value is accepted only when it is greater than 0 and less than 451. Typing "0"
            ' shows the range message and restores the stored value.
            If valorNuevo > 0.0 And valorNuevo < 451 Then
                ' Assigning the Single to Text converts it back to a string in the current
                ' culture, so the box shows the number as it was parsed.
                hre.Text = valorNuevo
                PrincipalSettings.Default.CoordFirmaHor = valorNuevo
                _configuracionModificada = True
            Else
                System.Windows.MessageBox.Show("El valor introducido debe estar entre 1,0 y 450,0")
                hre.Text = valorAntiguo
            End If
        Else
            System.Windows.MessageBox.Show("El valor introducido no es correcto")
            hre.Text = valorAntiguo
        End If

    End Sub
    ''' <summary>
    ''' Handles the vertical coordinate in the same way as TxtCoordHor_TextChanged handles the
    ''' horizontal one.
    ''' </summary>
    Private Sub TxtCoordVer_TextChanged(sender As Object, e As TextChangedEventArgs)
        Dim hre As TextBox = e.Source

        If hre.Text.EndsWith(",") Then

            If hre.Text.EndsWith(",,") Then

                hre.Text = hre.Text.Remove(hre.Text.Length - 1, 1)
                hre.CaretIndex = hre.Text.Length
                _configuracionModificada = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same bounds and the same restore-on-error behaviour as the horizontal coordinate,
    ''' but stores into CoordFirmaVer.
    ''' </summary>
    Private Sub TxtCoordVer_LostFocus(sender As Object, e As RoutedEventArgs)

        Dim hre As TextBox = e.Source
        Dim valorAntiguo As Single = PrincipalSettings.Default.CoordFirmaVer
        Dim textoNuevo As String = hre.Text
        Dim valorNuevo As Single = 0

        If textoNuevo = String.Empty Then
            Return
        End If

        If Single.TryParse(textoNuevo, valorNuevo) Then
            If valorNuevo > 0.0 And valorNuevo < 451 Then
                hre.Text = valorNuevo
                PrincipalSettings.Default.CoordFirmaVer = valorNuevo
                _configuracionModificada = True
            Else
                System.Windows.MessageBox.Show("El valor introducido debe estar entre 1,0 y 450,0")
                hre.Text = valorAntiguo
            End If
        Else
            System.Windows.MessageBox.Show("El valor introducido no es correcto")
            hre.Text = valorAntiguo
        End If

    End Sub
    ''' <summary>
    ''' Strips a doubled trailing comma in the same way as the coordinate boxes. Unlike those boxes,
    ''' it does not mark the configuration as modified; the flag is set only when the value is
    ''' accepted on lost focus.
    ''' </summary>
    Private Sub TxtAnchoFirma_TextChanged(sender As Object, e As TextChangedEventArgs)
        Dim hre As TextBox = e.Source

        If hre.Text.EndsWith(",") Then

            If hre.Text.EndsWith(",,") Then

                hre.Text = hre.Text.Remove(hre.Text.Length - 1, 1)
                hre.CaretIndex = hre.Text.Length
            End If
        End If
    End Sub
    Private Sub TxtAnchoFirma_LostFocus(sender As Object, e As RoutedEventArgs)

        Dim hre As TextBox = e.Source
        Dim valorAntiguo As Single = PrincipalSettings.Default.AnchoFirma
        Dim textoNuevo As String = hre.Text
        Dim valorNuevo As Single = 0

        If textoNuevo = String.Empty Then
            Return
        End If

        If Single.TryParse(textoNuevo, valorNuevo) Then
            ' El valor minimo de anchura de firma 15 puntos = 5.28 mm
            If valorNuevo > 5.28 And valorNuevo < 451 Then
                hre.Text = valorNuevo
                PrincipalSettings.Default.AnchoFirma = valorNuevo
                _configuracionModificada = True
            Else
                System.Windows.MessageBox.Show("El valor introducido debe estar entre 5,29 y 450,0")
                hre.Text = valorAntiguo
            End If
        Else
            System.Windows.MessageBox.Show("El valor introducido no es correcto")
            hre.Text = valorAntiguo
        End If

    End Sub
    Private Sub TxtAltoFirma_TextChanged(sender As Object, e As TextChangedEventArgs)
        Dim hre As TextBox = e.Source

        If hre.Text.EndsWith(",") Then

            If hre.Text.EndsWith(",,") Then

                hre.Text = hre.Text.Remove(hre.Text.Length - 1, 1)
                hre.CaretIndex = hre.Text.Length
                _configuracionModificada = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Both bounds are inclusive for the height, so values from 1.78 through 450 are accepted.
    ''' </summary>
    Private Sub TxtAltoFirma_LostFocus(sender As Object, e As RoutedEventArgs)

        Dim hre As TextBox = e.Source
        Dim valorAntiguo As Single = PrincipalSettings.Default.AltoFirma
        Dim textoNuevo As String = hre.Text
        Dim valorNuevo As Single = 0

        If textoNuevo = String.Empty Then
            Return
        End If

        If Single.TryParse(textoNuevo, valorNuevo) Then
            'El Valor mínimo de altura de firma 5 puntos  = 1.78 mm
            If valorNuevo >= 1.78 And valorNuevo <= 450 Then
                hre.Text = valorNuevo
                PrincipalSettings.Default.AltoFirma = valorNuevo
                _configuracionModificada = True
            Else
                System.Windows.MessageBox.Show("El valor introducido debe estar entre 1,78 y 450,0")
                hre.Text = valorAntiguo
            End If
        Else
            System.Windows.MessageBox.Show("El valor introducido no es correcto")
            hre.Text = valorAntiguo
        End If

    End Sub
    ''' <summary>
    ''' Wired with a Handles clause, so this also runs when the constructor checks OpcFija, and it
    ''' writes the setting immediately instead of waiting for Aceptar.
    ''' </summary>
    Private Sub OpcFija_Checked(sender As Object, e As RoutedEventArgs) Handles OpcFija.Checked

        PrincipalSettings.Default.PosFirmaFija = True
        _configuracionModificada = True
    End Sub
    Private Sub OpcFija_UnChecked(sender As Object, e As RoutedEventArgs) Handles OpcFija.Unchecked
        PrincipalSettings.Default.PosFirmaFija = False
        _configuracionModificada = True
    End Sub
    ''' <summary>
    ''' Follows the same keystroke validation as the confidence index, but the allowed page number
    ''' runs from 1 to 999.
    ''' </summary>
    Private Sub TxtNumPagFirma_TextChanged(sender As Object, e As TextChangedEventArgs)
        Dim valorAntiguo As Integer = PrincipalSettings.Default.PagFirmaFijaNumero
        Dim box As TextBox
        box = CType(sender, TextBox)
        Dim textoNuevo As String = box.Text
        Dim valorNuevo As Integer = 0

        If textoNuevo = String.Empty Then
            Return
        End If

        If Integer.TryParse(textoNuevo, valorNuevo) Then
            If valorNuevo >= 1 And valorNuevo <= 999 Then
                box.Text = valorNuevo
                PrincipalSettings.Default.PagFirmaFijaNumero = valorNuevo
                _configuracionModificada = True
            Else
                box.Text = valorAntiguo
            End If
        Else
            box.Text = valorAntiguo
        End If

    End Sub
    ''' <summary>
    ''' Only an answer of Yes starts the shortcut tool, while No and Cancel both do nothing. The
    ''' runas verb asks Windows for elevation. If the user declines, or the executable cannot be
    ''' found in the working directory, Start throws, and the message is shown.
    ''' </summary>
    Private Sub restaurarAccesos_Click(sender As Object, e As RoutedEventArgs)

        Dim respuestaAccesos As MessageBoxResult = MessageBox.Show("Se van a restaurar los accesos directos del programa. ¿Desea continuar?", "Aviso",
                                                            MessageBoxButton.YesNoCancel,
                                                            MessageBoxImage.Asterisk)
        If respuestaAccesos = MessageBoxResult.Yes Then
            Dim accesos As New Process
            accesos.StartInfo.FileName = "GarmeviaShortCutCreator.exe"
            accesos.StartInfo.Verb = "runas"
            accesos.StartInfo.Arguments = "-i"
            Try
                accesos.Start()
            Catch ex As Exception
                System.Windows.MessageBox.Show(ex.Message, "Lorvivex.DigiPreview", MessageBoxButton.OK, MessageBoxImage.Asterisk)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Checking this box forces chkNoPreguntarNombre to checked and locks it.
    ''' </summary>
    Private Sub chkNoIndexarGarmeVia_Checked(sender As Object, e As RoutedEventArgs)

        chkNoPreguntarNombre.IsChecked = True
        chkNoPreguntarNombre.IsEnabled = False
        _configuracionModificada = True
    End Sub
    ''' <summary>
    ''' Unchecking clears chkNoPreguntarNombre and unlocks it, so the state it had before the lock
    ''' is not restored.
    ''' </summary>
    Private Sub chkNoIndexarGarmeVia_Unchecked(sender As Object, e As RoutedEventArgs)
        chkNoPreguntarNombre.IsChecked = False
        chkNoPreguntarNombre.IsEnabled = True
        _configuracionModificada = True
    End Sub

    ''' <summary>
    ''' Shared handler for controls whose only effect is to mark the configuration as modified.
    ''' </summary>
    Private Sub CambiadoChechek(sender As Object, e As RoutedEventArgs)
        _configuracionModificada = True
    End Sub
    ''' <summary>
    ''' Writes PagFirmaFija immediately on click. Aceptar later writes the same flag again from
    ''' OpcNumero.IsChecked.
    ''' </summary>
    Private Sub OpcNumero_Click(sender As Object, e As RoutedEventArgs)

        If OpcNumero.IsChecked Then
            PrincipalSettings.Default.PagFirmaFija = True
        Else
            PrincipalSettings.Default.PagFirmaFija = False
        End If
        _configuracionModificada = True
    End Sub
    Private Sub NombreProfesional_TextChanged(sender As Object, e As TextChangedEventArgs)
        _configuracionModificada = True
    End Sub
    ''' <summary>
    ''' Validates the file-size limit in megabytes in the same way as the confidence index: a whole
    ''' number from 1 to 99 is stored, and any other text is replaced with the stored value.
    ''' </summary>
    Private Sub LimteMbTextbox_TextChanged(sender As Object, e As TextChangedEventArgs)
        Dim valorAntiguo As Integer = PrincipalSettings.Default.LimiteArchivoMb
        Dim box As TextBox
        box = CType(sender, TextBox)
        Dim textoNuevo As String = box.Text
        Dim valorNuevo As Integer = 0

        If textoNuevo = String.Empty Then
            Return
        End If

        If Integer.TryParse(textoNuevo, valorNuevo) Then
            If valorNuevo >= 1 And valorNuevo <= 99 Then
                box.Text = valorNuevo
                PrincipalSettings.Default.LimiteArchivoMb = valorNuevo
                _configuracionModificada = True
            Else
                box.Text = valorAntiguo
            End If
        Else
            box.Text = valorAntiguo
        End If
    End Sub

#End Region

End Class
