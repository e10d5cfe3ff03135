Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media

''' <summary>
''' The box of ConfigurarHotKeys where a shortcut is typed. A letter or digit pressed with Ctrl, Alt,
''' Shift or Win gives Hotkey in the form of HotKeys.xml ("Ctrl + Shift + K"); other keys are ignored.
''' ErrorText (the view model's error for that hotkey) is shown as the tooltip, with a red border.
''' </summary>
Public Class obmezaHotkeyTextBoxValidable
    Inherits TextBox

    Public Shared ReadOnly HotkeyProperty As DependencyProperty = DependencyProperty.Register("Hotkey", GetType(String), GetType(obmezaHotkeyTextBoxValidable),
        New FrameworkPropertyMetadata(Nothing, FrameworkPropertyMetadataOptions.BindsTwoWayByDefault, Sub(d, e) CType(d, TextBox).Text = CStr(e.NewValue)))

    Public Shared ReadOnly ErrorTextProperty As DependencyProperty = DependencyProperty.Register("ErrorText", GetType(String), GetType(obmezaHotkeyTextBoxValidable),
        New PropertyMetadata(Nothing, Sub(d, e) CType(d, obmezaHotkeyTextBoxValidable).MostrarError(CStr(e.NewValue))))

    Public Property Hotkey As String
        Get
            Return CStr(GetValue(HotkeyProperty))
        End Get
        Set(ByVal value As String)
            SetValue(HotkeyProperty, value)
        End Set
    End Property

    Public Property ErrorText As String
        Get
            Return CStr(GetValue(ErrorTextProperty))
        End Get
        Set(ByVal value As String)
            SetValue(ErrorTextProperty, value)
        End Set
    End Property

    Protected Overrides Sub OnPreviewKeyDown(e As KeyEventArgs)
        e.Handled = True
        ' With Alt the key comes as Key.System. KeyConverter names a letter or digit by its character,
        ' which HotkeyRegistrator takes as the last one of the hotkey.
        Dim Tecla As String = New KeyConverter().ConvertToString(If(e.Key = Key.System, e.SystemKey, e.Key))
        If Keyboard.Modifiers = ModifierKeys.None OrElse Tecla.Length <> 1 Then Return

        Dim Partes As New List(Of String)
        If Keyboard.Modifiers.HasFlag(ModifierKeys.Control) Then Partes.Add("Ctrl")
        If Keyboard.Modifiers.HasFlag(ModifierKeys.Alt) Then Partes.Add("Alt")
        If Keyboard.Modifiers.HasFlag(ModifierKeys.Shift) Then Partes.Add("Shift")
        If Keyboard.Modifiers.HasFlag(ModifierKeys.Windows) Then Partes.Add("Win")
        Partes.Add(Tecla)
        Hotkey = String.Join(" + ", Partes)
    End Sub

    Private Sub MostrarError(ByVal Texto As String)
        ToolTip = If(String.IsNullOrEmpty(Texto), Nothing, Texto)
        If String.IsNullOrEmpty(Texto) Then ClearValue(BorderBrushProperty) Else BorderBrush = Brushes.Red
    End Sub

End Class
