Imports System.Windows
Imports System.Windows.Interop

''' <summary>
''' Wraps the Win32 hotkey calls. Registry and counter are Shared, so every instance shares one list
''' and one id sequence, starting at 1.
''' </summary>
Public Class HotkeyRegistrator
#Region "ExternalFunctions & Classes"

    ''' <summary>
    ''' Windows posts this message to the owning window when the combination is pressed, and wParam
    ''' carries the registration id.
    ''' </summary>
    Public Const WM_HOTKEY As Integer = &H312
    Public Declare Function RegisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Boolean

    Public Declare Function UnregisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer) As Boolean

#End Region


    Private Class RegistrationInfo
        Public Property Id As Integer
        Public Property Handler As IntPtr
        Public Property Callback As Action
        Public Property Registered As Boolean
        Public Property Modifier As KeyModifier
        Public Property TriggerKey As String
        Public Property Source As Window
    End Class
    Private Shared Registry As New List(Of RegistrationInfo)
    Private Shared counter As Integer = 0

    'Errores
    Private HandlerProblem As String = "A handler can't be created for the suplied window."
    Private HotKeyInUse As String = "Shortcut cannot be registered. Probably It's currently in use by other program, by the OS or even by this program itself"
    Private triggerKeyError As String = "TriggerKey Error. It must have one and only one character"
    Private modifierCantBeNone As String = "Modifier parameter can't be none"

    Public Function IsHotKeyCurrentlyRegistered(triggerKey As String, modifier As KeyModifier) As Boolean
        If modifier = KeyModifier.None Then
            Throw New InvalidOperationException(modifierCantBeNone)
        End If
        If String.IsNullOrEmpty(triggerKey) OrElse triggerKey.Length <> 1 Then
            Throw New ArgumentException(triggerKeyError)
        End If

        ' This also matches pending entries, so a combination queued for an unloaded window
        ' already counts as taken.
        If Registry.Any(Function(f) f.TriggerKey = triggerKey And f.Modifier = modifier) Then Return True

        ' Probes by registering with no window under the next id and releasing it at once; a
        ' failure means the combination is held elsewhere. Letters and digits map to virtual-key
        ' codes by uppercase ASCII, e.g. "p" gives 80, the P key.
        Dim Result As Boolean = RegisterHotKey(0, counter + 1, modifier, Asc(triggerKey.ToUpper))

        If Result Then UnregisterHotKey(0, counter + 1)
        Return Not Result

    End Function

    ''' <summary>
    ''' Comprueba si una determinada hotkey ya se encuentra registrada.
    ''' </summary>
    ''' <param name="KeyDefinition">Un string que representa la combinación de teclas deseada ejemplo: "CTRL+P"</param>
    ''' <returns>Un valor booleano indicando si la hotkey esta ya asociada a otro proceso</returns>
    Public Function IsHotKeyCurrentlyRegistered(KeyDefinition As String) As Boolean
        Dim Modificador As KeyModifier = GetModifier(KeyDefinition)
        ' Only the last character is the key, e.g. "CTRL+P" yields "P".
        Dim TeclaPulsada As String = KeyDefinition.LastOrDefault

        Return IsHotKeyCurrentlyRegistered(TeclaPulsada, Modificador)
    End Function

    Public Function RegisterHotKey(window As Window, triggerKey As String, modifier As KeyModifier, action As Action) As Integer
        If modifier = KeyModifier.None Then
            Throw New InvalidOperationException(modifierCantBeNone)
        End If
        If String.IsNullOrEmpty(triggerKey) OrElse triggerKey.Length <> 1 Then
            Throw New ArgumentException(triggerKeyError)
        End If

        Dim registration = New RegistrationInfo() _
                                       With {.Callback = action, _
                                             .Modifier = modifier, _
                                             .TriggerKey = triggerKey, _
                                             .Id = 0, _
                                             .Registered = False, _
                                             .Source = window}
        'Almacena el registro en la fuente
        Registry.Add(registration)

        ' Registro asociado a la fuente, si se carga la ventana, se procede a registrar el hoykey
        If Not window.IsLoaded Then
            ' Each deferred call adds one more handler. The first one to run registers every
            ' pending entry for that window, and later runs find none.
            AddHandler window.Loaded, AddressOf RegistrationEvent
            ' In the deferred case -1 is returned, and any failure is thrown later from the Loaded
            ' handler, not to this caller.
            Return -1
        Else
            Try
                Me.Registration(registration)
            Catch
                Registry.Remove(registration)
                Throw
            End Try
            ' Registration incremented counter, so this is the id just assigned.
            Return counter
        End If

    End Function

    ''' <summary>
    ''' Registra en el sistema una combinación de teclas(Hotkey) para que sea atrapada por la ventana indicada
    ''' </summary>
    ''' <param name="window">Ventana donde se desea que sea atrapado el evento Keydown de la combinación de teclas indicp como parametro</param>
    ''' <param name="KeyDefinition">Un string con la combinación de teclas ejemplo:"CTRL+P"</param>
    ''' <param name="Action">Acción que atrapa al evento Keydown de las teclas indicadas como parametro</param>
    ''' <returns>Un entero con el idHotkey, lanza una excepción si la combinación de teclas ya esta siendo utilizada.</returns>
    Public Function RegisterHotKey(window As Window, KeyDefinition As String, Action As Action) As Integer
        Dim Modificador As KeyModifier = GetModifier(KeyDefinition)
        Dim TeclaPulsada As String = KeyDefinition.LastOrDefault

        Return RegisterHotKey(window, TeclaPulsada, Modificador, Action)
    End Function

    '''<summary>Este método registra un hotkey cuando la ventana es cargada</summary>
    Private Sub RegistrationEvent(sender As Object, e As RoutedEventArgs)
        Dim Reg = From F In Registry
                  Where F.Source Is sender AndAlso F.Registered = False

        For Each item In Reg
            Registration(item)
        Next
    End Sub

    Private Sub Registration(RegInfo As RegistrationInfo)
        Dim Handler = (New WindowInteropHelper(RegInfo.Source).Handle)

        ' No HWND exists before the window is loaded, which is why unloaded windows are deferred.
        If CInt(Handler) = 0 Then
            Throw New Exception(HandlerProblem)
        End If

        'Registro del hotkey (obtener el contador a 0 para registrar el hotkey, se debe incrementar +1 para que sea desechado)
        counter = counter + 1
        If Not RegisterHotKey(Handler, counter, RegInfo.Modifier, Asc(RegInfo.TriggerKey.ToUpper)) Then Throw New InvalidOperationException(HotKeyInUse)

        'El primer Hotkey?
        If Registry.Where(Function(f) f.Handler = Handler).Count = 0 Then
            'Ok,.. suscribo un evento a la cola de eventos de Triggers Windows (codigo externo)
            Dim Presentation As HwndSource = PresentationSource.FromVisual(RegInfo.Source)
            Presentation.AddHook(New HwndSourceHook(AddressOf HandleHotKeyPress))
        End If

        'Actualizo el objeto registrationInfo con el Id, handler y asignado a registrado
        RegInfo.Id = counter
        RegInfo.Registered = True
        RegInfo.Handler = Handler
        ' The window reference is dropped once registered, and later lookups go by Handler.
        RegInfo.Source = Nothing
    End Sub

    Public Sub UnregisterAllHotkeysFromWindow(Window As Window)
        Dim Handler As IntPtr = (New WindowInteropHelper(Window).Handle)
        ' ToList takes a copy first, because removing from Registry while enumerating the lazy
        ' query would throw.
        Dim Hotkeys = Registry.Where(Function(f) f.Handler = Handler).ToList()

        For Each hotKey In Hotkeys
            UnregisterHotKey(hotKey.Handler, hotKey.Id)
            Registry.Remove(hotKey)
        Next
    End Sub


    Public Sub UnregisterAllHotkeys()
        For Each hotKey In Registry
            UnregisterHotKey(hotKey.Handler, hotKey.Id)
        Next
        Registry.Clear()
    End Sub

    Public Sub UnregisterSpecificHoyKey(IdHotKey As Integer)
        ' Pending entries all hold Id 0, and SingleOrDefault throws when more than one entry
        ' matches.
        Dim RegInfo = (From F In Registry
                      Where F.Id = IdHotKey).SingleOrDefault()

        If Not IsNothing(RegInfo) Then
            UnregisterHotKey(RegInfo.Handler, RegInfo.Id)
            Registry.Remove(RegInfo)
        End If

    End Sub

    Public Sub UnregisterSpecificHoyKey(KeyDefinition As String)
        Dim Modificador As KeyModifier = GetModifier(KeyDefinition)
        Dim TeclaPulsada As String = KeyDefinition.LastOrDefault

        Dim RegInfo = (From F In Registry
                      Where F.Modifier = Modificador And F.TriggerKey = TeclaPulsada).SingleOrDefault()

        If Not IsNothing(RegInfo) Then
            UnregisterHotKey(RegInfo.Handler, RegInfo.Id)
            Registry.Remove(RegInfo)
        End If

    End Sub

    Private Function HandleHotKeyPress(hwnd As IntPtr, msg As Integer, wParam As IntPtr, lParam As IntPtr, ByRef handled As Boolean) As IntPtr
        If msg = WM_HOTKEY Then
            ' Ids are unique among registered entries, so at most one matches. Other messages are
            ' left unhandled.
            Dim RegInfo = (From F In Registry
                         Where F.Id = CInt(wParam)).SingleOrDefault()
            If Not IsNothing(RegInfo) Then
                RegInfo.Callback.Invoke()
                handled = True
            End If
        End If
        Return hwnd
    End Function

    Private Function GetModifier(HotKeyStringDefinition As String) As KeyModifier
        Dim Modificator As KeyModifier = KeyModifier.None

        ' Keywords are matched as substrings in any order, e.g. "ctrl+alt+s" gives Control Or Alt.
        ' Text with no keyword gives None, which the register and check methods reject.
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

        Return Modificator
    End Function

End Class
