' Stand-in for WPFLocalizeExtension's LocalizeDictionary (not to be had): the culture that the
' lookups of LocExtension follow.
Imports System.Globalization

Namespace Engine
    Public Class LocalizeDictionary
        Public Shared ReadOnly Property Instance As New LocalizeDictionary

        Public Property Culture As CultureInfo = CultureInfo.CurrentUICulture
    End Class
End Namespace
