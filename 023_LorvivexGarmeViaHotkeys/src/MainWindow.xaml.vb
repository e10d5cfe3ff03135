' Listens on the main window for a named window message and shuts the application down when it
' arrives, which lets another process ask this instance to quit. The message id is obtained once
' in the constructor, and the hook is attached when the window loads.
Imports System.Windows
Imports System.Windows.Interop
Imports System.Runtime.InteropServices

Class MainWindow


    Private _interopHelper As WindowInteropHelper
    Private _idMessage As UInteger

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        _idMessage = RegisterWindowMessage("LorvivexGarmeVia.Quit")

    End Sub

    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Private Shared Function RegisterWindowMessage(ByVal lpString As String) As UInteger
    End Function

    Private Sub Window_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        _interopHelper = New WindowInteropHelper(Me)

        ' The hook is attached in Loaded because HwndSource.FromHwnd needs the window's native
        ' handle.
        HwndSource.FromHwnd(_interopHelper.Handle).AddHook(AddressOf WndProc)
    End Sub

    Public Function WndProc(ByVal hwnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr, ByRef handled As Boolean) As IntPtr

        If (msg = _idMessage) Then
            Application.Current.Shutdown()
        End If

        ' handled is left False and zero is returned, so every message, including the quit
        ' message, continues through WPF's normal processing.
        WndProc = IntPtr.Zero
    End Function

End Class
