''' <summary>
''' Code-behind class for its XAML user control, with no members declared here.
''' </summary>
Public Class FileInfoUserControl 

End Class
