' A small input dialog. Ok stores the trimmed text in Result and Back stores an empty string.
' Either one fades the window out over 0.3 seconds and closes it when the fade completes.
Imports System.Windows
Public Class SearchWindow

    Public Property Result As String
    ''' <summary>
    ''' Stops a second click from starting another fade and close, although Result is still
    ''' overwritten first.
    ''' </summary>
    Dim AlreadyFaded As Boolean = False

    Public Sub New()
        InitializeComponent()
        Opacity = 0
        txtValue.Focus()
    End Sub

    Private Sub Back_Click(ByVal sender As Object, ByVal e As Windows.RoutedEventArgs)
        Result = String.Empty
        If Not AlreadyFaded Then
            AlreadyFaded = True
            e.Handled = True

            ' From is left unset, so the fade starts at the current opacity. Completed triggers
            ' CloseWindow.
            Dim da As New Animation.DoubleAnimation(0, TimeSpan.FromSeconds(0.3))
            AddHandler da.Completed, AddressOf CloseWindow
            BeginAnimation(OpacityProperty, da)

        End If
    End Sub

    Private Sub Ok_Click(ByVal sender As Object, ByVal e As Windows.RoutedEventArgs)
        Result = txtValue.Text.Trim
        If Not AlreadyFaded Then
            AlreadyFaded = True
            e.Handled = True

            Dim da As New Animation.DoubleAnimation(0, TimeSpan.FromSeconds(0.3))
            AddHandler da.Completed, AddressOf CloseWindow
            BeginAnimation(OpacityProperty, da)

        End If
    End Sub

    Private Sub CloseWindow(ByVal sender As Object, ByVal e As EventArgs)
        Close()
    End Sub

End Class
