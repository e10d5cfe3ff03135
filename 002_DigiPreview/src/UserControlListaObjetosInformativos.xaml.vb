Imports System.Runtime.CompilerServices
Imports DigiPreview.ModuloImportacion

Public Class UserControlListaObjetosInformativos
	''' <summary>
	''' Chooses the action by the runtime type of the selected item. An output object opens its uri
	''' through the shell, and an original object opens Explorer on its directory. Anything else,
	''' including no selection, opens Explorer on the unprocessed-images folder.
	''' </summary>
	Private Sub _data_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
		Try

			If TypeOf Me._data.SelectedItem Is ObjetosInformativosSalida Then
				Process.Start(Me._data.SelectedItem.uri)
			ElseIf TypeOf Me._data.SelectedItem Is ObjetosInformativosOriginal Then
				Process.Start("Explorer.exe", Me._data.SelectedItem.DirectorioName.ToString())
			Else
                Process.Start("Explorer.exe", RepositorioGarmeViaHelper.RutaCarpetaImagenesSinProcesar)
            End If


		Catch ex As Exception
			' Failures from Process.Start or from the late-bound members are shown to the user
			' instead of propagating.
			System.Windows.MessageBox.Show(ex.Message, "Doble Click. Error", System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Information)
		End Try
	End Sub

	Private Sub _data_SelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs)

	End Sub
End Class
