Imports System.Windows.Automation

''' <summary>
''' The spy for any program: the value of an editable control, else the selected or whole text of a
''' document, else the element's name.
''' </summary>
Public Class TextBoxSpy
    Implements IBoxSpy

    Public Function CanISpyThisProcess(Process As Process) As Boolean Implements IBoxSpy.CanISpyThisProcess
        Return True
    End Function

    Public Function TryGetText(element As AutomationElement) As String Implements IBoxSpy.TryGetText
        Dim patron As Object = Nothing
        If element.TryGetCurrentPattern(ValuePattern.Pattern, patron) Then
            Return DirectCast(patron, ValuePattern).Current.Value
        End If
        If element.TryGetCurrentPattern(TextPattern.Pattern, patron) Then
            Dim texto = DirectCast(patron, TextPattern)
            Dim seleccion = texto.GetSelection()
            If seleccion.Length > 0 AndAlso seleccion(0).GetText(-1) <> "" Then Return seleccion(0).GetText(-1)
            Return texto.DocumentRange.GetText(-1)
        End If
        Return element.Current.Name
    End Function

End Class
