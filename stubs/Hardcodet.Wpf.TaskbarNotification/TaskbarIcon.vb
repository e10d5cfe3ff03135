' Compile-time stand-in for Hardcodet's TaskbarIcon (not to be had): the tray icon of 023 as its XAML
' and code use it: the menu and tooltip it shows, and custom balloons. No tray is drawn: a balloon
' handed to it is kept as the one shown.
Imports System.Windows
Imports System.Windows.Controls.Primitives
Imports System.Windows.Markup

<Assembly: XmlnsDefinition("http://www.hardcodet.net/taskbar", "Hardcodet.Wpf.TaskbarNotification")>

Public Class TaskbarIcon
    Inherits FrameworkElement

    Public Property TrayPopup As UIElement

    Public Property TrayToolTip As UIElement

    Public ReadOnly Property CustomBalloon As UIElement

    Public Sub ShowCustomBalloon(balloon As UIElement, animation As PopupAnimation, timeout As Integer?)
        _CustomBalloon = balloon
    End Sub
End Class
