''' <summary>
''' Holds a hotkey id with flags for delayed and failed registration.
''' </summary>
Public Class HotkeyRegistrationResult
    Public Property HotKeyId As Integer
    Public Property RegistrationDelayed As Boolean
    Public Property RegistrationError As Boolean
End Class
