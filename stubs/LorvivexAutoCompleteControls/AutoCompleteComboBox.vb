' Compile-time stand-in for LorvivexAutoCompleteControls' AutoCompleteComboBox (not to be had): an
' editable combo box over its ItemsSource, as 023's control panel uses it.
Imports System.Windows.Controls

Namespace Control
    Public Class AutoCompleteComboBox
        Inherits ComboBox

        Public Sub New()
            IsEditable = True
        End Sub
    End Class
End Namespace
