' Binds an enum-valued property to a boolean target. Convert returns True when the value equals
' the enum member named by the string parameter, and ConvertBack parses that parameter into the
' member.
Imports System.Windows
Imports System.Windows.Data

Public Class EnumBooleanConverter
    Implements IValueConverter
    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.Convert
        Dim parameterString As String = TryCast(parameter, String)
        If parameterString = Nothing Then
            Return DependencyProperty.UnsetValue
        End If

        ' A value that is not a defined member, or a missing parameter, yields UnsetValue instead
        ' of reaching Enum.Parse.
        If [Enum].IsDefined(value.[GetType](), value) = False Then
            Return DependencyProperty.UnsetValue
        End If

        Dim parameterValue As Object = [Enum].Parse(value.[GetType](), parameterString)

        Return parameterValue.Equals(value)
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.ConvertBack
        Dim parameterString As String = TryCast(parameter, String)
        If parameterString = Nothing Then
            Return DependencyProperty.UnsetValue
        End If

        Return [Enum].Parse(targetType, parameterString)
    End Function
End Class
