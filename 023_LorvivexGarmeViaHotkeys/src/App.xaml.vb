Imports System.Windows
Class Application


#Region " Fields "

    Private _TaskBarIcon As Hardcodet.Wpf.TaskbarNotification.TaskbarIcon ' TaskbarIcon
    ''' <summary>
    ''' These field initializers run when Application is constructed, before the single-instance
    ''' check, so a duplicate copy also creates them.
    ''' </summary>
    Private _MainWindow As New MainWindow
    Private _BootStrap As New BootStrap

#End Region

#Region " Methods "

    Protected Overrides Sub OnStartup(ByVal e As System.Windows.StartupEventArgs)
        ' The count includes this process. Matching is by process name only, so more than one
        ' means another copy is already running.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            ' Ya hay una instancia ejecutándose
            MessageBox.Show("La aplicación ya se esta ejecutando", "Lorvivex GarmeVia", MessageBoxButton.OK, MessageBoxImage.Information)
            ' Kill ends the process at once, so OnExit never runs for this copy, which has
            ' registered no hotkeys yet.
            Process.GetCurrentProcess.Kill()
            Exit Sub
        Else
            ' No hay otra instancia iniciada
        End If

        ' Main window has to be initialized via Show/Hide, because weird things start to happen 
        ' otherwise (for example: MenuItem's commands stopped working).
        _MainWindow.Show()
        _MainWindow.Hide()
        ControladorDeVentanas.VentanaMain = _MainWindow

        ' Set the taskbar icon
        _TaskBarIcon = CType(Me.FindResource("MyNotifyIcon"), Hardcodet.Wpf.TaskbarNotification.TaskbarIcon)

        ' Initialize BootStrap to run tasks.
        _BootStrap.Run(_MainWindow, _TaskBarIcon)

        ' Handle the startup event by overriding.
        MyBase.OnStartup(e)

    End Sub

    Protected Overrides Sub OnExit(e As System.Windows.ExitEventArgs)

        ' Unregister all hot keys; otherwise they will remain also
        ' after the application terminates.
        Factoria.HotkeyRegistrator.UnregisterAllHotkeys()

        ' Handle the exit event by overriding.
        MyBase.OnExit(e)

    End Sub

#End Region

End Class
