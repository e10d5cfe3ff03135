' Builds the program's object graph at start-up and publishes it through the shared Factoria
' slots, so other code can reach each service. Run finds every concrete IBoxSpy in this assembly
' and wraps them in a SpyFactory and a ContentSpy. It hands that ContentSpy, plus two notice
' callbacks from the taskbar controller, to the HotkeysController. It then loads the saved hotkey
' settings, applies the interface language, and asks the configurator to register the four
' hotkeys. Any hotkey types the configurator returns cause the hotkey configuration window to open
' with that list.
Imports System.Reflection
Imports System.Windows
Imports Hardcodet.Wpf.TaskbarNotification

Public Class BootStrap

    Private _configurator As HotkeysConfigurator

    Sub Run(win As Window, TaskBarIcon As TaskbarIcon)
        Dim enumerableSpies As IEnumerable(Of IBoxSpy) = GetSpies()
        Dim sF As New SpyFactory(enumerableSpies)
        Dim cspy As New ContentSpy(sF)
        Dim localizadorVisor As New LocalizadorDelVisor()
        Dim controlador_avisos As New ControladorDeAvisos(TaskBarIcon)
        Dim oControlador As New HotkeysController(cspy, AddressOf controlador_avisos.MostrarAvisoDNILeido, AddressOf controlador_avisos.MostrarAvisoDNINoEncontrado) ' Event processor
        Dim oRegistrador As New HotkeyRegistrator()
        Dim loader As New ConfigLoader()
        Dim loader_idioma As ControladorIdioma
        loader_idioma = New ControladorIdioma
        Dim oC As ConfiguracionHotKeys = loader.Load()
        Dim ControladorDeArranque As New ControladorDeInicioDuranteArranque

        _configurator = New HotkeysConfigurator(oControlador, oRegistrador)

        _configurator.SetWindow(win)
        Factoria.ContentSpy = cspy
        Factoria.SpyFactory = sF
        Factoria.LocalizadorDelVisor = localizadorVisor
        Factoria.HotkeysConfigurator = _configurator
        Factoria.HotkeysController = oControlador
        Factoria.ConfigLoader = loader
        Factoria.HotKeyConfiguration = oC
        Factoria.HotkeyRegistrator = oRegistrador
        Factoria.ControladorDeIdioma = loader_idioma
        Factoria.ControladorDeInicio = ControladorDeArranque

        Dim hkc_ui As New HotKeyConfig

        hkc_ui.HotkeyGetFromClipboard = oC.HotKeyPortapapeles
        hkc_ui.HotkeyGetFromControl = oC.HotKeyControl
        hkc_ui.HotkeySearch = oC.HotKeyBuscar
        hkc_ui.HotKeyDigitalizarPreview = oC.HotKeyDigitalizarPreview
        ' This must run after the Factoria assignments above, because it reads ControladorDeIdioma
        ' back out of Factoria rather than using the local variable.
        Factoria.ControladorDeIdioma.EstablecerIdiomaUI(oC.IdiomaUI)

        Dim lista As List(Of EnumHotKeyType) = _configurator.Configure(hkc_ui)

        If lista.Count > 0 Then
            Factoria.ControladorDeVentanas.AbrirVentanaConfiguradorHotKeys(lista)
        End If

    End Sub

    ''' <summary>
    ''' Creates one instance of each non-interface type in the executing assembly that implements
    ''' IBoxSpy, through its parameterless constructor. A spy type without such a constructor makes
    ''' Activator.CreateInstance throw, and the exception propagates out of Run.
    ''' </summary>
    Private Function GetSpies() As IEnumerable(Of IBoxSpy)
        Dim spyType As Type = GetType(IBoxSpy)
        Dim enumerableSpyType =
          From t In System.Reflection.Assembly.GetExecutingAssembly().GetTypes()
          Where (spyType.IsAssignableFrom(t) And Not t.IsInterface)
                Select t

        Dim lista As New List(Of IBoxSpy)

        For Each tipo As Type In enumerableSpyType
            Dim spy As IBoxSpy = CType(Activator.CreateInstance(tipo), IBoxSpy)
            lista.Add(spy)
        Next

        Return lista

    End Function

End Class
