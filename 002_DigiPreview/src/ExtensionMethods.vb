' Refresh lets a busy UI thread repaint an element by synchronously invoking an empty delegate at
' Render priority.
Imports System.Windows
Imports System.Windows.Threading
Module ExtensionMethods
    Private EmptyDelegate As Action = Sub()
                                      End Sub

    <System.Runtime.CompilerServices.Extension> _
    Public Sub Refresh(ByVal uiElement As UIElement)
        uiElement.Dispatcher.Invoke(DispatcherPriority.Render, EmptyDelegate)
    End Sub
End Module
