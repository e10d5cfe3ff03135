' Compile-time stand-in for the RadialMenu library (not to be had): a menu of buttons with a central
' one, opened and closed through IsOpen, as 023's tray menu uses it. Drawn as a plain items list.
Imports System.Windows
Imports System.Windows.Controls

Namespace Controls
    Public Class RadialMenu
        Inherits ItemsControl

        Public Property CentralItem As RadialMenuCentralItem

        Public Property IsOpen As Boolean
            Get
                Return Visibility = Visibility.Visible
            End Get
            Set(value As Boolean)
                Visibility = If(value, Visibility.Visible, Visibility.Hidden)
            End Set
        End Property
    End Class

    Public Class RadialMenuItem
        Inherits Button
    End Class

    Public Class RadialMenuCentralItem
        Inherits Button
    End Class
End Namespace
