Imports Microsoft.Win32
Imports System.IO

Public Class LocalizadorDelVisor
    Private Property ProcessName As String = "GarmeVia_Visor.exe"

    ''' <summary>
    ''' Searches in order: the application folder, then the registry path, then the development
    ''' build folder. Returns an empty string when none holds the viewer, so callers must check
    ''' before launching.
    ''' </summary>
    Public Function GetPath() As String

        '14/06/2018 - Visor al mismo nivel que el resto de las Apps.

        Dim PathDelVisor As String

        'Buscamos el visor en su ubicación actual ( si es instalación VSTO )
        PathDelVisor = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ProcessName)
        If File.Exists(PathDelVisor) Then Return PathDelVisor


        '7/8/2020: Busqueda parametrizada.
        'Si la hay grabada en el registro, seguro que existe, ya que
        'es dada de alta por la instalación MSI.
        Dim oRegHklm As RegistryKey
        oRegHklm = Registry.LocalMachine
        ' A missing key or a missing PATH value skips straight to the development fallback.
        Dim oREgKey As RegistryKey = oRegHklm.OpenSubKey("Software\LORVIVEX\GarmeVia")


        If Not IsNothing(oREgKey) Then
            Dim PathGuardadoEnElRegistro As String = oREgKey.GetValue("PATH")
            'Comprobamos que existe la key
            If Not IsNothing(PathGuardadoEnElRegistro) Then
                'Comprobamos que existe el ejecutable
                PathDelVisor = Path.Combine(PathGuardadoEnElRegistro, ProcessName)
                If File.Exists(PathDelVisor) Then Return PathDelVisor
            End If
        End If


        'Buscamos el visor en la ruta de desarrollo.
        PathDelVisor = Path.Combine(Path.Combine(Path.GetDirectoryName(Path.GetDirectoryName(Directory.GetCurrentDirectory)), "..\..\", "Lorvivex.GarmeVia.Visor\bin\x86\Debug"), ProcessName)
        If File.Exists(PathDelVisor) Then Return PathDelVisor

        Return String.Empty
    End Function
End Class
