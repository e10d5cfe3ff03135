''' <summary>
''' Code-behind class for its XAML view, declaring no members of its own.
''' </summary>
Public Class MessageDelayed

End Class
