' Turns launch at logon on or off by writing or removing a value named lorvivexHotKeys under the
' current user's Run registry key; the value holds this executable's path.
' EstablecerInicioEnElArranque dispatches to one of the two private routines.
Imports Microsoft.Win32

Public Class ControladorDeInicioDuranteArranque

    Private ReadOnly _claveRegistro As Object
    Private ReadOnly _applicationPath As String
    Private ReadOnly _appName As Object

    Public Sub New()
        _claveRegistro = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run\"
        _appName = "lorvivexHotKeys"
        _applicationPath = System.Windows.Forms.Application.ExecutablePath
    End Sub

    Public Sub EstablecerInicioEnElArranque(establece As Boolean)
        If establece Then
            ActivarArranque()
            Return
        End If
        DesactivarArranque()
    End Sub

    Private Function ExisteClave() As Boolean
        Return Not IsNothing(Registry.CurrentUser.GetValue(CStr(_claveRegistro + _appName)))
    End Function

    Private Sub ActivarArranque()
        Dim clave As RegistryKey = Registry.CurrentUser.OpenSubKey(CStr(_claveRegistro), True)
        If IsNothing(clave) Then
            ' Creates the Run key if it is absent, so enabling still works on a profile that lacks
            ' the key.
            clave = Registry.CurrentUser.CreateSubKey(CStr(_claveRegistro))
        End If
        clave.SetValue(CStr(_appName), _applicationPath)
        clave.Close()
    End Sub

    Private Sub DesactivarArranque()
        Dim clave As RegistryKey = Registry.CurrentUser.OpenSubKey(CStr(_claveRegistro), True)
        ' There is nothing to remove when the key is absent or the value was never written, so
        ' disabling twice is harmless.
        If IsNothing(clave) Then
            Return
        End If
        If Not IsNothing(clave.GetValue(CStr(_appName))) Then
            clave.DeleteValue(CStr(_appName))
        End If
        clave.Close()
    End Sub

End Class
