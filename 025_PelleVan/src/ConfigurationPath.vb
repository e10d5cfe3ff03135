''' <summary>
''' The configuration folder of the parameterless constructors (COM's): RutaConfiguracion of the
''' section Configuracion in %APPDATA%\Lorvivex\LorvivexComun\LorvivexComun.ini, else %windir%.
''' </summary>
Public NotInheritable Class ConfigurationPath

    Private Sub New()
    End Sub

    Public Shared Function GetConfigurationDirectory() As String
        Dim strComun As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Lorvivex\LorvivexComun\LorvivexComun.ini")
        If IO.File.Exists(strComun) Then
            Dim s As String = New ClsIni(strComun).ReadEntry("Configuracion", "RutaConfiguracion", "").Trim()
            If s <> "" Then Return s
        End If
        Return Environment.GetEnvironmentVariable("windir")
    End Function

End Class
