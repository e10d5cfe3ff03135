' Shows the hotkey settings window. On construction it fills a ConfigurarHotKeysVM with the
' settings returned by ConfigLoader.Load and sets that view model as the DataContext. It can also
' mark hotkeys that failed to register. The view model's setters act as soon as a value is
' assigned, so loading the settings also applies the saved startup and language choices. Language
' clicks go through the view model, and the restore button starts an external helper process.
Imports System.ComponentModel
Imports System.Windows

Public Class ConfigurarHotKeys

    'Atributos

    Public Property ViewModel As ConfigurarHotKeysVM = New ConfigurarHotKeysVM

    Private Property ConfigLoader As ConfigLoader = Factoria.ConfigLoader

    'Constructor

    Public Sub New()

        ' Llamada necesaria para diseñador.
        Me.InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        CargarViewModel(ViewModel)

        Me.DataContext = ViewModel

    End Sub

    Public Sub New(ByVal Errors As List(Of EnumHotKeyType))

        'Llamada necesaria para el diseñador.
        Me.InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        CargarViewModel(ViewModel)

        Me.DataContext = ViewModel

        'Notificamos los errores.

        Errors.ForEach(Sub(e) ViewModel.SetError(e))

    End Sub

    'Eventos.
    Private Sub Aceptar_Click(sender As System.Object, e As System.Windows.RoutedEventArgs)

        ' Cerramos la ventana.
        Me.Close()

    End Sub

    ''' <summary>
    ''' e.Cancel is never set here, so the window closes whatever HasNoErrors reports.
    ''' </summary>
    Protected Overrides Sub OnClosing(e As CancelEventArgs)

        MyBase.OnClosing(e)

        Dim validate = ViewModel.HasNoErrors

    End Sub

    'Métodos.

    Private Sub CargarViewModel(model As ConfigurarHotKeysVM)

        ' Each assignment runs a view model setter. A hotkey equal to the one in
        ' Factoria.HotKeyConfiguration is only stored, not registered again. Startup and
        ' ActiveLang save the configuration and reapply the startup and language settings every
        ' time the window opens.
        Dim Configuration = ConfigLoader.Load

        model.HotkeyGetFromClipboard = Configuration.HotKeyPortapapeles
        model.HotkeyGetFromControl = Configuration.HotKeyControl
        model.HotkeySearch = Configuration.HotKeyBuscar
        model.HotkeyScanPreview = Configuration.HotKeyDigitalizarPreview
        model.Startup = Configuration.ArrancarAlInicio
        model.ActiveLang = Configuration.IdiomaUI

    End Sub

    Private Sub LangES_MouseDown(sender As System.Object, e As System.Windows.Input.MouseButtonEventArgs)

        ' The culture name is saved by the ActiveLang setter and passed to ControladorIdioma.
        ViewModel.ActiveLang = "es-ES"

    End Sub

    Private Sub LangUK_MouseDown(sender As System.Object, e As System.Windows.Input.MouseButtonEventArgs)

        ViewModel.ActiveLang = "en-GB"

    End Sub

    Private Sub Button_Click(sender As System.Object, e As System.Windows.RoutedEventArgs)

        Dim message = "Se van a restaurar los accesos directos del programa. ¿Desea continuar?"

        ' Only Yes continues; No and Cancel both leave the shortcuts as they are.
        If System.Windows.MessageBox.Show(message,
                                          "Aviso",
                                          MessageBoxButton.YesNoCancel,
                                          MessageBoxImage.Information) = MessageBoxResult.Yes Then

            ' The runas verb asks Windows to start the helper with elevation; -i is passed to it
            ' unchanged.
            Dim shortCutCreator As New Process() With {.StartInfo = New ProcessStartInfo() With {.FileName = "GarmeviaShortCutCreator.exe",
                                                       .Verb = "runas",
                                                       .Arguments = "-i"}}

            ' Process.Start reports launch failures, such as a missing file or a refused elevation
            ' prompt, as Win32Exception, and its message is shown to the user.
            Try
                shortCutCreator.Start()
            Catch ex As Win32Exception
                System.Windows.MessageBox.Show(ex.Message,
                                               "Aviso",
                                               MessageBoxButton.OK,
                                               MessageBoxImage.Warning)
            End Try
        End If

    End Sub

End Class
