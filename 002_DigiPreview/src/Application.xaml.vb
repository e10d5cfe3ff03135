' Startup hooks a text-selecting focus handler onto every TextBox, runs the normal WPF startup,
' then migrates user settings. updateConfig checks four settings classes for a flag requesting an
' Upgrade; for each one it upgrades, clears the flag and saves. It then applies a separate
' one-time change to the parallel-processing options. Info builds assembly metadata for the
' running code.
Imports System.Windows
Imports System.Windows.Controls

Class Application

    Protected Overrides Sub OnStartup(ByVal e As StartupEventArgs)
        ' A class handler on GotFocusEvent applies to every TextBox in the application, including
        ' ones created later, without wiring each control.
        EventManager.RegisterClassHandler(GetType(TextBox), UIElement.GotFocusEvent, New RoutedEventHandler(AddressOf TextBox_CogerFoco))
        MyBase.OnStartup(e)
        updateConfig()
    End Sub

    Private Sub updateConfig()
        ' The flag is cleared and saved straight after Upgrade so the upgrade runs once. Without
        ' the Save the flag would stay True and Upgrade would repeat on every launch.
        If ApplicationZoom.Default.EsNecesarioActualizarConfiguracion Then
            ApplicationZoom.Default.Upgrade()
            ApplicationZoom.Default.EsNecesarioActualizarConfiguracion = False
            ApplicationZoom.Default.Save()
        End If
        If ColorsSetting.Default.EsNecesarioActualizarConfiguracion Then
            ColorsSetting.Default.Upgrade()
            ColorsSetting.Default.EsNecesarioActualizarConfiguracion = False
            ColorsSetting.Default.Save()
        End If
        If PrincipalSettings.Default.EsNecesarioActualizarConfiguracion Then
            PrincipalSettings.Default.Upgrade()
            PrincipalSettings.Default.EsNecesarioActualizarConfiguracion = False
            PrincipalSettings.Default.Save()
        End If
        If VentanaSettings.Default.EsNecesarioActualizarConfiguracion Then
            VentanaSettings.Default.Upgrade()
            VentanaSettings.Default.EsNecesarioActualizarConfiguracion = False
            VentanaSettings.Default.Save()
        End If
        ' This runs after the PrincipalSettings upgrade, so it overwrites the upgraded values. It
        ' switches from ProcesarParaleloMaximo to ProcesarParaleloBueno exactly once.
        If PrincipalSettings.Default.EsNecesarioCambiarElProcesamientoEnParalelo Then
            PrincipalSettings.Default.ProcesarParaleloMaximo = False
            PrincipalSettings.Default.ProcesarParaleloBueno = True
            PrincipalSettings.Default.EsNecesarioCambiarElProcesamientoEnParalelo = False
            PrincipalSettings.Default.Save()
        End If
    End Sub

    Private Sub TextBox_CogerFoco(ByVal Sender As Object, ByVal e As RoutedEventArgs)
        ' The cast holds because the handler is registered only for the TextBox class.
        CType(Sender, TextBox).SelectAll()
    End Sub

    Friend ReadOnly Property Info() As Microsoft.VisualBasic.ApplicationServices.AssemblyInfo
        <System.Diagnostics.DebuggerHidden()>
        Get
            ' A new AssemblyInfo is built on every read, from the assembly that contains this
            ' code.
            Return New Microsoft.VisualBasic.ApplicationServices.AssemblyInfo(System.Reflection.Assembly.GetExecutingAssembly())
        End Get
    End Property

End Class
