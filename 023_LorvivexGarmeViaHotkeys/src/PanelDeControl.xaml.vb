' Loads a list of case identifiers ("expedientes") on a background task and binds it to an
' autocomplete box, then runs one of three external operations on the chosen text. The constructor
' starts the fetch so it overlaps window creation, and Window_Loaded waits for its result. The
' scan, archive and view buttons share one pattern. Each hides the window and checks for empty
' input. It then calls the operation and closes on True. Otherwise, or on an exception, it shows
' the window again.
Imports System.Windows
Imports LorvivexAutoCompleteControls.Control
Public Class PanelDeControl


    ''' <summary>
    ''' Started in the constructor and read only in Window_Loaded, so the fetch and the window setup
    ''' run at the same time.
    ''' </summary>
    Dim _lstTask As Task(Of List(Of String))

    Sub New()

        ' Esta llamada es exigida por el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        _lstTask = getExpedientesTask()

    End Sub

    Private Sub Window_Loaded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        Try
            ' Result blocks the UI thread until the fetch ends. An exception thrown inside the
            ' task arrives wrapped in an AggregateException, and GetBaseException recovers the
            ' original message.
            accbStates.ItemsSource = _lstTask.Result
        Catch ex As AggregateException
            MessageBox.Show(ex.GetBaseException().Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
        ' Runs whether or not the load failed. On failure ItemsSource is left as it was.
        accbStates.Focus()
    End Sub

    Private Function getExpedientesTask() As Task(Of List(Of String))
        Dim lstTask As Task(Of List(Of String))
        ' StartNew runs the lambda on a thread-pool thread, so getExpedientes must not touch any
        ' UI element.
        lstTask = Task.Factory.StartNew(
            Function()
                Return Me.getExpedientes(obmezaGarmeViaV3.clsGarmeVia)
            End Function)
        Return lstTask
    End Function

    ''' <summary>
    ''' garmeviaObject is typed Object, so ListaExpedientesNtn is resolved late, at run time. Each
    ''' element is converted to String in the loop, so a non-string item throws and reaches
    ''' Window_Loaded as an AggregateException.
    ''' </summary>
    Private Function getExpedientes(ByVal garmeviaObject As Object) As List(Of String)

        Dim lst As New List(Of String)

        Dim listaExpedientes As Object = garmeviaObject.ListaExpedientesNtn
        For Each s As String In listaExpedientes
            lst.Add(s)
        Next

        Return lst

    End Function

    Private Sub escanerBtn_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        ' The panel stays hidden while the operation runs. Each exit path below either closes it
        ' or makes it Visible again.
        Me.Visibility = Windows.Visibility.Hidden
        Try
            If String.IsNullOrEmpty(accbStates.Text.ToString) Then
                MessageBox.Show("No ha indicado ningún Expediente", "Indique un Expediente", MessageBoxButton.OK, MessageBoxImage.Information)
                Me.Visibility = Windows.Visibility.Visible
                Exit Sub
            End If

            ' True means done and the panel closes. False keeps it open so the user can retry.
            If obmezaGarmeViaV3.DigitalizarconGarmeVia(accbStates.Text.ToString) Then
                Me.Close()
            Else
                Me.Visibility = Windows.Visibility.Visible
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
            Me.Visibility = Windows.Visibility.Visible
        End Try

    End Sub


    Private Sub archivoBtn_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        Me.Visibility = Windows.Visibility.Hidden
        Try
            If String.IsNullOrEmpty(accbStates.Text.ToString) Then
                MessageBox.Show("No ha indicado ningún Expediente", "Indique un Expediente", MessageBoxButton.OK, MessageBoxImage.Information)
                Me.Visibility = Windows.Visibility.Visible
                Exit Sub
            End If

            If obmezaGarmeViaV3.EnviarAGarmevia(accbStates.Text.ToString) Then
                Me.Close()
            Else
                Me.Visibility = Windows.Visibility.Visible
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
            Me.Visibility = Windows.Visibility.Visible
        End Try
    End Sub

    Private Sub visualizarBtn_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        Me.Visibility = Windows.Visibility.Hidden
        Try
            If String.IsNullOrEmpty(accbStates.Text.ToString) Then
                MessageBox.Show("No ha indicado ningún Expediente", "Indique un Expediente", MessageBoxButton.OK, MessageBoxImage.Information)
                Me.Visibility = Windows.Visibility.Visible
                Exit Sub
            End If

            ' An empty string from this lookup is taken as not found, and the view call is
            ' skipped.
            If obmezaGarmeViaV3.clsGarmeVia.ExisteExpedienteNtn(accbStates.Text.ToString) = "" Then
                MessageBox.Show("Expediente no encontrado en el repositorio actual.", "Expediente no encontrado", MessageBoxButton.OK, MessageBoxImage.Information)
                Me.Visibility = Windows.Visibility.Visible
                Exit Sub
            End If

            ' The second argument 1 is passed unchanged. Only a True result closes the panel.
            If obmezaGarmeViaV3.clsGarmeVia.visualizardi(accbStates.Text.ToString, 1) Then
                Me.Close()
            Else
                Me.Visibility = Windows.Visibility.Visible
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, Application.Current.MainWindow.Title, MessageBoxButton.OK, MessageBoxImage.Information)
            Me.Visibility = Windows.Visibility.Visible
        End Try
    End Sub

    Private Sub cancelarBtn_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        Me.Close()
    End Sub
End Class
