' Registers the application's four global hotkeys on one window, reading their key definitions
' from a HotKeyConfig and wiring each to a HotkeysController action. SetWindow must be called
' before Configure. Configure parses each definition into a trigger character and modifier flags
' and hands them to the HotkeyRegistrator. Failures are caught per hotkey, so one bad combination
' does not stop the rest, and the caller gets back the types that failed.
Imports System.Windows

Public Class HotkeysConfigurator

    Private _HotKeyRegistrator As HotkeyRegistrator
    Private _HotkeysController As HotkeysController
    Private _MainWindow As Window

    'Errores
    Private _emptyHotKey As String = "TryRegisterHoyKey: The Hotkey can't be null or Empty"
    Private _nullWindow As String = "SetWindow: Window can't be null"
    Private _mustSetWindow As String = "configure: Window must be setted before calling configure method"

    Sub New(HotkeysController As HotkeysController, HotKeyRegistrator As HotkeyRegistrator)
        Me._HotKeyRegistrator = HotKeyRegistrator
        Me._HotkeysController = HotkeysController
    End Sub

    Public Sub SetWindow(Window As Window)
        If IsNothing(Window) Then Throw New ArgumentException(_nullWindow)
        _MainWindow = Window
    End Sub

    ''' <summary>
    ''' Returns the types whose registration threw; an empty list means either all four succeeded or
    ''' the configuration was incomplete and nothing was attempted.
    ''' </summary>
    Public Function Configure(options As HotKeyConfig) As List(Of EnumHotKeyType)
        Dim result As New List(Of EnumHotKeyType)

        ' Enforces the SetWindow precondition before any hotkey is attached.
        If IsNothing(_MainWindow) Then Throw New ArgumentException(_nullWindow)

        If Not AllHotKeysAreConfigured(options) Then
            MsgBox("No se ha detectado un archivo de config, esto va a petar")
            Return result
        End If

        Try
            TryRegisterHoyKey(options.HotkeyGetFromClipboard, AddressOf _HotkeysController.GetFromClipboard)
        Catch ex As Exception
            result.Add(EnumHotKeyType.GetFromClipboard)
        End Try

        Try
            TryRegisterHoyKey(options.HotkeyGetFromControl, AddressOf _HotkeysController.GetFromControl)
        Catch ex As Exception
            result.Add(EnumHotKeyType.GetFromControl)
        End Try

        Try
            TryRegisterHoyKey(options.HotkeySearch, AddressOf _HotkeysController.Search)
        Catch ex As Exception
            result.Add(EnumHotKeyType.Search)
        End Try

        Try
            TryRegisterHoyKey(options.HotKeyDigitalizarPreview, AddressOf _HotkeysController.ScanPreview)
        Catch ex As Exception
            result.Add(EnumHotKeyType.ScanPreview)
        End Try


        Return result
    End Function

    ''' <summary>
    ''' Or evaluates all four checks; a single null or empty definition makes the whole
    ''' configuration count as missing.
    ''' </summary>
    Private Function AllHotKeysAreConfigured(options As HotKeyConfig) As Boolean
        If String.IsNullOrEmpty(options.HotkeyGetFromClipboard) Or
           String.IsNullOrEmpty(options.HotkeyGetFromControl) Or
           String.IsNullOrEmpty(options.HotkeySearch) Or
           String.IsNullOrEmpty(options.HotKeyDigitalizarPreview) Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub TryRegisterHoyKey(HotKeyStringDefinition As String, Action As Action)
        If String.IsNullOrEmpty(HotKeyStringDefinition) Then Throw New Exception(_emptyHotKey)
        ' The last character is the trigger key, and the words before it pick the modifiers
        ' case-insensitively: "ctrl+shift+s" gives "s" with Control Or Shift.
        Dim tecla As String = HotKeyStringDefinition.ToCharArray().Last
        Dim Modificator As KeyModifier = KeyModifier.None

        If HotKeyStringDefinition.ToUpper.Contains("ALT") Then
            Modificator = Modificator Or KeyModifier.Alt
        End If

        If HotKeyStringDefinition.ToUpper.Contains("CTRL") Then
            Modificator = Modificator Or KeyModifier.Control
        End If

        If HotKeyStringDefinition.ToUpper.Contains("SHIFT") Then
            Modificator = Modificator Or KeyModifier.Shift
        End If

        If HotKeyStringDefinition.ToUpper.Contains("WIN") Then
            Modificator = Modificator Or KeyModifier.Winkey
        End If

        ' A definition with none of ALT, CTRL, SHIFT or WIN leaves the modifier None, which the
        ' registrator rejects by throwing; for an unloaded window it defers registration to Loaded
        ' and returns -1, which is not kept here.
        _HotKeyRegistrator.RegisterHotKey(_MainWindow, tecla, Modificator, Action)
    End Sub

End Class
