' Turns a bound date value into display text for one-way WPF binding: Convert casts the value with
' CDate and formats it as a general date using the thread's regional settings, not the culture
' argument, and ConvertBack always returns Nothing.
Imports System.Windows.Data
Imports System.Globalization

Public Class FileInfoDateConverter
    Implements IValueConverter

    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.Convert
        ' CDate throws InvalidCastException when the value is neither a date nor a string that
        ' parses as one.
        Dim d As DateTime = CDate(value)
        Return FormatDateTime(d, DateFormat.GeneralDate)
    End Function

    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.ConvertBack
        Return Nothing
    End Function

End Class
