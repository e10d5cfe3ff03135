' A modal chooser for how new pages join a document: each option button stores a code from 0 to 3
' in Result and highlights itself. The acquire buttons confirm with DialogResult True, and the
' file variant adds 5 to the code. Cancel stores 4 with DialogResult False.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media

Public Class AgregarDesdeModelUserControl
    ''' <summary>
    ''' Holds 0–3 for the chosen option, 4 after cancel, or 5–8 after the file-acquire button.
    ''' </summary>
    Private _result As Int32
    ''' <summary>
    ''' Converts the button selection into a int
    ''' </summary>
    ''' <value>0 = Añadir al final del documento existente, 1 = Insertar páginas delante de la página actual, 2 = Sobrescribir el documento completo, 3 = Añadir páginas al nuevo documento de expediente, 4 = cancel</value>
    Public Property Result As Int32
        Get
            Return _result
        End Get
        Private Set(value As Int32)
            _result = value
        End Set
    End Property
    ''' <summary>
    ''' Remembers the highlighted button so its colour can be reset when another option is picked;
    ''' it is Nothing until the constructor's first highlight.
    ''' </summary>
    Private _lastButton As Button
    Public Sub New(Optional byfile As Boolean = False)
        ' This call is required by the designer.
        InitializeComponent()
        ' Makes the file-acquire button respond to Enter.
        If byfile Then
            AquirirArchivoBtn.IsDefault = True
        End If
        ' Preselects option 0 so confirming without clicking appends at the end.
        Result = 0
        highlightedButton(anadirPaginasFinalExistenteBtn)
        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private Sub anadirPaginasFinalExistenteBtn_Click(sender As Object, e As RoutedEventArgs)
        Result = 0
        highlightedButton(anadirPaginasFinalExistenteBtn)
    End Sub

    Private Sub insertarPaginasDelantePaginaActualBtn_Click(sender As Object, e As RoutedEventArgs)
        Result = 1
        highlightedButton(insertarPaginasDelantePaginaActualBtn)
    End Sub

    Private Sub sobrescribirDocuCompletoBtn_Click(sender As Object, e As RoutedEventArgs)
        Result = 2
        highlightedButton(sobrescribirDocuCompletoBtn)
    End Sub

    Private Sub nuevoDocumentoExpedienteBtn_Click(sender As Object, e As RoutedEventArgs)
        Result = 3
        highlightedButton(nuevoDocumentoExpedienteBtn)
    End Sub

    Private Sub adquirirBtn_Click(sender As Object, e As RoutedEventArgs)
        If Result = 5 Then
            MsgBox("No ha seleccionado ninguna opción, marque una o pulse cancelar para abandonar la pantalla.")
            Exit Sub
        End If
        Me.DialogResult = True
        [Close]()
    End Sub
    ''' <summary>
    ''' Clearing the local Background lets the previous button fall back to its styled colour before
    ''' the new one is painted light blue.
    ''' </summary>
    Private Sub highlightedButton(ByRef btn As Button)
        If Not IsNothing(_lastButton) Then
            _lastButton.ClearValue(Control.BackgroundProperty)
        End If
        btn.Background = New SolidColorBrush(ColorConverter.ConvertFromString("#FF87CEEB"))
        _lastButton = btn
    End Sub

    Private Sub ayudaBtn_Click(sender As Object, e As RoutedEventArgs)

    End Sub


    Private Sub cancelarBtn_Click(sender As Object, e As RoutedEventArgs)
        Me.DialogResult = False
        Result = 4
        [Close]()
    End Sub

    Private Sub AquirirArchivoBtn_Click(sender As Object, e As RoutedEventArgs)
        If Result = 5 Then
            MsgBox("No ha seleccionado ninguna opción, marque una o pulse cancelar para abandonar la pantalla.")
            Exit Sub
        End If
        ' Shifts the code so the file path is distinguishable: option 2 (overwrite) becomes 7.
        Result = Result + 5
        Me.DialogResult = True
        [Close]()
    End Sub
End Class
