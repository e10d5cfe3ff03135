Imports System.Windows.Data

Public Class FileInfoLengthConverter
    Implements IValueConverter
    Public Function Convert(ByVal value As Object, ByVal targetType As System.Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.Convert


        ' Converts bytes to megabytes with up to two decimals, so 1572864 gives "1.5 MB". CLng
        ' also accepts lengths above Int32.MaxValue (about 2 GB).
        Return String.Format("{0:0.##}", CLng(value) / (1024 * 1024)) & " " & "MB"
    End Function

    Public Function ConvertBack(ByVal value As Object, ByVal targetType As System.Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.ConvertBack
        ' One-way only; Nothing is returned and the size is never written back.
        Return Nothing
    End Function
End Class
