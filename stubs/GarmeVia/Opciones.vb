' Stand-in for the GarmeVia document manager (not to be had): its options are the values of the
' registry key HKCU\Software\Lorvivex\GarmeVia on this machine (Mono keeps the registry in files):
' CarpetaSinProcesar, CarpetaImagenes, RutaInstalacion (strings), MostrarConfgEscanerDigiPreview and
' NoUsarNuevaInterfaz (numbers). An option that is not there reads "" or 0.
Imports Microsoft.Win32

Friend Module Opciones
    Friend Const Clave As String = "Software\Lorvivex\GarmeVia"

    Friend Function Leer(ByVal Nombre As String, ByVal Defecto As Object) As Object
        Using registro = Registry.CurrentUser.OpenSubKey(Clave)
            Return If(registro Is Nothing, Defecto, registro.GetValue(Nombre, Defecto))
        End Using
    End Function

    Friend Sub Guardar(ByVal Nombre As String, ByVal Valor As Object)
        Using registro = Registry.CurrentUser.CreateSubKey(Clave)
            registro.SetValue(Nombre, Valor)
        End Using
    End Sub
End Module
