''' <summary>
''' Holds application-wide shared objects as static properties, so any class can reach them without
''' being handed references. The auto-properties stay Nothing until some code assigns them.
''' ControladorDeVentanas alone builds its own instance the first time it is read, and later reads
''' return that same object.
''' </summary>
Public Class Factoria

#Region "Properties"

    Public Shared Property LocalizadorDelVisor As LocalizadorDelVisor
    Public Shared Property ContentSpy As ContentSpy
    Public Shared Property SpyFactory As SpyFactory

    Public Shared Property HotkeysConfigurator As HotkeysConfigurator
    Public Shared Property HotkeysController As HotkeysController
    Public Shared Property HotKeyConfiguration As ConfiguracionHotKeys
    Public Shared Property ConfigLoader As ConfigLoader
    Public Shared Property HotkeyRegistrator As HotkeyRegistrator
    Public Shared Property ControladorDeInicio As ControladorDeInicioDuranteArranque
    Public Shared Property ControladorDeIdioma As ControladorIdioma


    Private Shared _ControladorDeVentanas As ControladorDeVentanas
    Public Shared Property ControladorDeVentanas As ControladorDeVentanas

        Get
            If IsNothing(_ControladorDeVentanas) Then
                _ControladorDeVentanas = New ControladorDeVentanas
            End If

            Return _ControladorDeVentanas
        End Get
        Set(value As ControladorDeVentanas)
            ' Assigning Nothing here makes the next read build a fresh instance.
            _ControladorDeVentanas = value
        End Set
    End Property
#End Region
End Class
