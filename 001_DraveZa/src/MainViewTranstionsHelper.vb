Imports PixelLab.Wpf.Transitions
''' <summary>
''' A two-way transition: moving to a later item of the reader's list plays the forward transition,
''' moving back the backward one.
''' </summary>
Public Class MainViewTranstionsHelper
    Inherits TransitionSelector

    Private ReadOnly _forward As Transition
    Private ReadOnly _back As Transition
    Private ReadOnly _lista As List(Of Object)

    Public Sub New(ByVal sForward As Transition, ByVal sBack As Transition, ByVal sLista As List(Of Object))
        _forward = sForward
        _back = sBack
        _lista = sLista
    End Sub

    Public Overrides Function SelectTransition(oldContent As Object, newContent As Object) As Transition
        If _lista.IndexOf(newContent) < _lista.IndexOf(oldContent) Then
            Return _back
        End If
        Return _forward
    End Function
End Class
