' Turns clicks on a radial task-icon menu into window and hotkey-controller actions without
' running them inside the click. Each item handler attaches a one-shot IsVisibleChanged handler to
' the menu and then closes it. When the menu's visibility next changes, that handler detaches
' itself and performs the action, through either the window controller or
' Factoria.HotkeysController. Loading the control opens the menu, and unloading it closes the
' menu.
Imports System.Windows

Public Class TaskIconPopUpMenu


    ''' <summary>
    ''' Window controller taken from Factoria; it is also the DataContext for bindings, and it opens
    ''' the About and hotkey-configuration windows.
    ''' </summary>
    Private Property WinController As ControladorDeVentanas
    Public Sub New()

        ' Assigned before InitializeComponent so the controller exists before any markup-triggered
        ' handler can use it.
        WinController = Factoria.ControladorDeVentanas

        InitializeComponent()
        ' Starts closed so that UserControl_Loaded produces the opening transition.
        Me.RadialMenu.IsOpen = False
        Me.DataContext = Me.WinController
    End Sub

    Private Sub ConfigurarHoyKeys_Click(sender As Object, e As RoutedEventArgs)


        ' Attached before closing, so the visibility change caused by closing is the event that
        ' runs the action, after the menu has gone.
        AddHandler Me.RadialMenu.IsVisibleChanged, AddressOf NavegarConfigurarHoyKeys


        Me.RadialMenu.IsOpen = False


    End Sub

    Private Sub AbrirConfigurador_Click(sender As Object, e As RoutedEventArgs)

        AddHandler Me.RadialMenu.IsVisibleChanged, AddressOf AbrirConfiguradorGarmeVia
        Me.RadialMenu.IsOpen = False

    End Sub

    Private Sub AbrirPanelControl_Click(sender As Object, e As RoutedEventArgs)

        AddHandler Me.RadialMenu.IsVisibleChanged, AddressOf AbrirPanelControlGarmeVia
        Me.RadialMenu.IsOpen = False

    End Sub

    Private Sub AbrirBuscador_Click(sender As Object, e As RoutedEventArgs)

        AddHandler Me.RadialMenu.IsVisibleChanged, AddressOf AbrirBuscadorGarmeVia
        Me.RadialMenu.IsOpen = False

    End Sub

    Private Sub RadialMenuItem_Click(sender As Object, e As RoutedEventArgs)

        AddHandler Me.RadialMenu.IsVisibleChanged, AddressOf NavegarAcercaDe
        Me.RadialMenu.IsOpen = False

    End Sub

    Private Sub Salir_Click(sender As Object, e As RoutedEventArgs)
        AddHandler Me.RadialMenu.IsVisibleChanged, AddressOf ExitApp
        Me.RadialMenu.IsOpen = False
    End Sub

    ''' <summary>
    ''' Only closes the menu; no handler is attached, so nothing runs afterwards.
    ''' </summary>
    Private Sub RadialMenuCentralItem_Click(sender As Object, e As RoutedEventArgs)

        Me.RadialMenu.IsOpen = False

    End Sub

    Private Sub UserControl_Unloaded(sender As Object, e As RoutedEventArgs)

        Me.RadialMenu.IsOpen = False

    End Sub

    Private Sub UserControl_Loaded(sender As Object, e As RoutedEventArgs)

        Me.RadialMenu.IsOpen = True

    End Sub


    Private Sub ExitApp(ByVal sender As Object, ByVal e As System.Windows.DependencyPropertyChangedEventArgs)
        ' Each action handler removes itself first, making it one-shot; otherwise every later open
        ' or close of the menu would repeat the action.
        RemoveHandler Me.RadialMenu.IsVisibleChanged, AddressOf ExitApp
        System.Windows.Application.Current.Shutdown()
    End Sub

    Private Sub NavegarAcercaDe(ByVal sender As Object, ByVal e As System.Windows.DependencyPropertyChangedEventArgs)
        RemoveHandler Me.RadialMenu.IsVisibleChanged, AddressOf NavegarAcercaDe

        WinController.AbrirVentanaAcecaDe()
    End Sub

    Private Sub NavegarConfigurarHoyKeys(ByVal sender As Object, ByVal e As System.Windows.DependencyPropertyChangedEventArgs)
        RemoveHandler Me.RadialMenu.IsVisibleChanged, AddressOf NavegarConfigurarHoyKeys
        WinController.AbrirVentanaConfiguradorHotKeys()
    End Sub
    Private Sub AbrirConfiguradorGarmeVia(ByVal sender As Object, ByVal e As System.Windows.DependencyPropertyChangedEventArgs)
        RemoveHandler Me.RadialMenu.IsVisibleChanged, AddressOf AbrirConfiguradorGarmeVia
        Factoria.HotkeysController.AbrirConfiguradorGarmeVia()
    End Sub
    Private Sub AbrirPanelControlGarmeVia(ByVal sender As Object, ByVal e As System.Windows.DependencyPropertyChangedEventArgs)
        RemoveHandler Me.RadialMenu.IsVisibleChanged, AddressOf AbrirPanelControlGarmeVia
        ' Passes an empty string as its only argument.
        Factoria.HotkeysController.AbrirPanelControlGarmeVia("")
    End Sub
    Private Sub AbrirBuscadorGarmeVia(ByVal sender As Object, ByVal e As System.Windows.DependencyPropertyChangedEventArgs)
        RemoveHandler Me.RadialMenu.IsVisibleChanged, AddressOf AbrirBuscadorGarmeVia
        Factoria.HotkeysController.Search()
    End Sub
End Class
