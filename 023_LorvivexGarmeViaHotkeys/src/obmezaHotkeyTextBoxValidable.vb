Imports System.Windows.Controls

''' <summary>
''' The box of ConfigurarHotKeys where a shortcut such as "CTRL+P" is typed.
''' </summary>
Public Class obmezaHotkeyTextBoxValidable
    Inherits TextBox
End Class
