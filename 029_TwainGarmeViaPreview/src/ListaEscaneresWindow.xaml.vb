' Lets the user pick a scanner from the list returned by ConfigEscaner.ObtenerListaEscaneres and
' records the choice with ConfigEscaner.EscanerSeleccionarPorNombre. The window closes with a True
' result only after a selection is stored; cancelling, or finding no scanners, closes it without
' one.
Imports System.Windows
Imports Lorvivex.Services.ScanSnap

Public Class ListaEscaneresWindow

    Private Sub Window_Closed(sender As Object, e As EventArgs)

    End Sub
    Private Sub BtnCancelar_Click(sender As Object, e As RoutedEventArgs)
        Me.DialogResult = False
        Me.Close()
    End Sub

    Private Sub Window_Loaded(sender As Object, e As RoutedEventArgs)
        Dim ui As System.Threading.Tasks.TaskScheduler = System.Threading.Tasks.TaskScheduler.FromCurrentSynchronizationContext()
        ' Both the load and its continuation run on the UI scheduler, so the list and button can
        ' be touched directly. A failure is shown as its innermost exception message, and the
        ' empty check then runs either way.
        System.Threading.Tasks.Task.Factory.StartNew(Sub() loadScanList(), System.Threading.CancellationToken.None,
                                                     System.Threading.Tasks.TaskCreationOptions.None, ui).ContinueWith(
                                                     Sub(t)
                                                         If t.IsFaulted Then MessageBox.Show(t.Exception.GetBaseException().Message)
                                                         checkScanListIsEmpty()
                                                     End Sub, ui)
    End Sub

    Private Sub checkScanListIsEmpty()
        ' When the load failed, ItemsSource stays unset and the count is 0, so the window also
        ' closes in that case.
        If Me.ListaEscaneres.Items.Count = 0 Then
            MessageBox.Show("No se ha podido obtener ningún escaner, asegurese que el dispositivo a usar esté conectado.")
            Me.Close()
        End If
    End Sub

    Private Sub loadScanList()
        Me.AceptarBtn.IsEnabled = False

        Me.ListaEscaneres.ItemsSource = ConfigEscaner.ObtenerListaEscaneres()

        Me.AceptarBtn.IsEnabled = True
    End Sub

    Private Sub AceptarBtn_Click(sender As Object, e As RoutedEventArgs)
        Dim oListaEscasnersSeleccionado As Object = Me.ListaEscaneres.SelectedValue
        If IsNothing(oListaEscasnersSeleccionado) = False Then
            ' The selected item's ToString() is used as the scanner name for the lookup.
            Dim strNombreEscaner As String = oListaEscasnersSeleccionado.ToString()
            ConfigEscaner.EscanerSeleccionarPorNombre(strNombreEscaner)
            Me.DialogResult = True
            Me.Close()
        Else
            MessageBox.Show("No ha seleccionado ningun escáner, para continuar, seleccione algún dispositivo o pulse cancelar.")
        End If
    End Sub


End Class
