Imports System.Windows.Controls.Primitives
Imports Hardcodet.Wpf.TaskbarNotification
Imports Lorvivex.GarmeVia.Localization

''' <summary>
''' Shows the tray balloons that HotkeysController asks for: the number read, or a number that
''' was not found.
''' </summary>
Public Class ControladorDeAvisos

    Private _TaskBarIcon As TaskbarIcon
    ''' <summary>
    ''' Both balloons stay on screen for 4000 milliseconds, that is, four seconds, and slide in.
    ''' </summary>
    Private Const Duracion As Integer = 4000

    Public Sub New(TaskBarIcon As TaskbarIcon)
        _TaskBarIcon = TaskBarIcon
    End Sub

    Public Sub MostrarAvisoDNILeido(NumeroDocumento As String, EnumHotKeyType As EnumHotKeyType)
        ' The balloon is built for the hotkey type first, and only then given the document number
        ' it shows.
        Dim balloon As New CustomBalloon(EnumHotKeyType)
        balloon.SetNumeroDocumento(NumeroDocumento)
        _TaskBarIcon.ShowCustomBalloon(balloon, PopupAnimation.Slide, Duracion)
    End Sub

    Public Sub MostrarAvisoDNINoEncontrado(NumeroDocumento As String, EnumHotKeyType As EnumHotKeyType)
        ' This balloon takes the number and the localized not-found text from its constructor, and
        ' no hotkey type.
        Dim balloon As New CustomBalloonDocNotFound(NumeroDocumento, HKLocalizeResources.GetString(HKResourceKeys.DocumentoNoEncontrado))
        _TaskBarIcon.ShowCustomBalloon(balloon, PopupAnimation.Slide, Duracion)
    End Sub

End Class
