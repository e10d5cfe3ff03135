' WPF dialog where the user picks a TWAIN scanner and its options before scanning. Choosing a
' scanner opens ListaEscaneresWindow modally, then adjusts the option checkboxes for that device;
' the same adjustment runs when the window loads. Accept requires a scanner name in ConfigEscaner,
' saves the Digitalizar.Default settings and sets DialogResult to True; Cancel sets it to False.
' Module ntnGdPicture holds a shared GdPicture imaging object and a routine that registers license
' keys with the library.
Imports System.Windows
Imports GdPicture9


Partial Public Class MainWindow

    Public Property Result As Integer
        Get
            Return _result
        End Get
        Private Set(ByVal value As Integer)
            _result = value
        End Set
    End Property
    Private _result As Integer
    Public HandleVentana As IntPtr


    ''' <summary>
    ''' Copies the global gHandlerVentana once at construction, so later changes to the global are
    ''' not seen here.
    ''' </summary>
    Sub New()
        InitializeComponent()
        HandleVentana = gHandlerVentana
    End Sub

    ''' <summary>
    ''' Returns IntPtr.Zero when the control is not hosted in a Window; WindowInteropHelper also
    ''' gives zero before the window has a native handle.
    ''' </summary>
    Private Function GetHandler() As IntPtr
        Dim win As Window = Nothing
        win = Window.GetWindow(Me)
        If IsNothing(win) Then Return IntPtr.Zero
        Return New System.Windows.Interop.WindowInteropHelper(win).Handle
    End Function


    Private Sub Digitalizar_Click(sender As Object, e As Windows.RoutedEventArgs)
        ' hacer click en el acept
        ' mandar digitalizar si se ha pulsado de manera correcta
        Try
            ' VB string comparison treats Nothing as "", so an unset name is blocked the same way
            ' as an empty one.
            If ConfigEscaner.EscanerNombre = "" Then
                MessageBox.Show("No ha seleccionado ningún escáner.", "GarmeVia Digitalizar Preview", MessageBoxButton.OK, MessageBoxImage.Information)
                Return
            End If

            ' Saves first so the settings are persisted before the dialog closes. Setting
            ' DialogResult throws unless the window was opened with ShowDialog; that exception is
            ' shown by the Catch below.
            Digitalizar.Default.Save()
            DialogResult = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GarmeVia Digitalizar Preview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub

    Private Sub SeleccionarEscaner_Click(sender As Object, e As Windows.RoutedEventArgs)
        Try
            Dim Dialog As New ListaEscaneresWindow()
            Dialog.ShowDialog()
            ' Runs whether the list dialog was accepted or cancelled, re-reading whatever
            ' EscanerSeleccionado now shows.
            ChangeScanSnapTwainOptionContext()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GarmeVia Digitalizar Preview", MessageBoxButton.OK, MessageBoxImage.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Detects ScanSnap by a case-insensitive substring of the displayed name. For ScanSnap it
    ''' forces duplex on and locks the lamp and TWAIN-driver options. Otherwise the driver checkbox
    ''' is forced on and locked when glEscanerMostrarVentanaConfiguracion is set. Duplex is not
    ''' reset in the Else branch, so a forced tick stays after switching to another scanner.
    ''' </summary>
    Private Sub ChangeScanSnapTwainOptionContext()
        ' -- Solo se cumplen requisitos para los fujitsu
        If EscanerSeleccionado.Text.ToUpper().Contains("SCANSNAP") Then
            OpcionDuplex.IsChecked = True
            OpcionLampara.IsChecked = False
            OpcionLampara.IsEnabled = False
            chkMostrarDriverTwain.IsChecked = False
            chkMostrarDriverTwain.IsEnabled = False
            chkMostrarProgresoEscanaer.IsEnabled = True
        Else
            OpcionLampara.IsEnabled = True
            If glEscanerMostrarVentanaConfiguracion Then
                chkMostrarDriverTwain.IsChecked = True
                chkMostrarDriverTwain.IsEnabled = False
            Else
                chkMostrarDriverTwain.IsEnabled = True
            End If
            chkMostrarProgresoEscanaer.IsEnabled = True
        End If
    End Sub

    Private Sub Window_Closed(sender As Object, e As EventArgs)

    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As RoutedEventArgs)
        DialogResult = False
        Close()
    End Sub

    Private Sub Window_Loaded(sender As Object, e As RoutedEventArgs)
        ChangeScanSnapTwainOptionContext()
    End Sub
End Class


Module ntnGdPicture
    Private Const keyV7 As String = "GDPICTURE_LICENSE_KEY_V7_PLACEHOLDER"
    Private Const keyV8 As String = "GDPICTURE_LICENSE_KEY_V8_PLACEHOLDER"
    Public oGdPictureImaging As New GdPicture9.GdPictureImaging
    ''' <summary>
    ''' Resolved once, when the module is first used, from the executable's folder.
    ''' </summary>
    Public strpathOCR As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "OCR")

    ''' <summary>
    ''' Registers three keys with GdPicture's LicenseManager. The first two are put into
    ''' SecureStrings in reverse character order, then read back through BSTR pointers using each
    ''' original string's length.
    ''' </summary>
    Public Sub DesbloquearGdPicture()
        Dim Lista1 As String = "GDPICTURE_LICENSE_KEY_1_PLACEHOLDER"
        Dim Lista2 As String = "GDPICTURE_LICENSE_KEY_2_PLACEHOLDER"
        Dim Lista3 = "GDPICTURE_LICENSE_KEY_3_PLACEHOLDER"

        Dim sSecureString1 As Security.SecureString
        Dim sSecureString2 As Security.SecureString

        sSecureString1 = New Security.SecureString()
        sSecureString2 = New Security.SecureString()
        Lista1.Reverse().ToList().ForEach(Sub(ch) sSecureString1.AppendChar(ch))
        Lista2.Reverse().ToList().ForEach(Sub(ch) sSecureString2.AppendChar(ch))

        Dim ptr As IntPtr = System.Runtime.InteropServices.Marshal.SecureStringToBSTR(sSecureString1)
        Dim ptr2 As IntPtr = System.Runtime.InteropServices.Marshal.SecureStringToBSTR(sSecureString2)

        Dim gdpictureLicense As New GdPicture9.LicenseManager()
        gdpictureLicense.RegisterKEY(System.Runtime.InteropServices.Marshal.PtrToStringAuto(ptr, Lista1.Length))
        gdpictureLicense.RegisterKEY(System.Runtime.InteropServices.Marshal.PtrToStringAuto(ptr2, Lista2.Length))
        gdpictureLicense.RegisterKEY(Lista3)
    End Sub
End Module
