Public Class AcercaDe

    Private Sub Aceptar_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        Me.Close()
    End Sub

    Private Sub Window_ContentRendered(sender As Object, e As System.EventArgs)
        ' Focus is set only after the content is rendered, when the button can take it.
        Aceptar.Focus()
    End Sub
End Class
