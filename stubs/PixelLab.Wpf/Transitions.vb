' Compile-time stand-in for PixelLab.Wpf's transitions (not to be had): a presenter that shows its
' content and asks its selector for the transition between the old and the new content, and the
' transitions that 001 names. No animation is played.
Imports System.Windows
Imports System.Windows.Controls

Namespace PixelLab.Wpf.Transitions
    Public Class Transition
        Inherits DependencyObject
    End Class

    Public Class FadeTransition
        Inherits Transition
    End Class

    Public Class TranslateTransition
        Inherits Transition

        Public Property StartPoint As Point
    End Class

    Public MustInherit Class TransitionSelector
        Inherits DependencyObject

        Public MustOverride Function SelectTransition(oldContent As Object, newContent As Object) As Transition
    End Class

    Public Class TransitionPresenter
        Inherits ContentControl

        Public Shared ReadOnly TransitionProperty As DependencyProperty = DependencyProperty.Register("Transition", GetType(Transition), GetType(TransitionPresenter))
        Public Shared ReadOnly TransitionSelectorProperty As DependencyProperty = DependencyProperty.Register("TransitionSelector", GetType(TransitionSelector), GetType(TransitionPresenter))

        Public Property Transition As Transition
            Get
                Return DirectCast(GetValue(TransitionProperty), Transition)
            End Get
            Set(value As Transition)
                SetValue(TransitionProperty, value)
            End Set
        End Property

        Public Property TransitionSelector As TransitionSelector
            Get
                Return DirectCast(GetValue(TransitionSelectorProperty), TransitionSelector)
            End Get
            Set(value As TransitionSelector)
                SetValue(TransitionSelectorProperty, value)
            End Set
        End Property

        Protected Overrides Sub OnContentChanged(oldContent As Object, newContent As Object)
            MyBase.OnContentChanged(oldContent, newContent)
            If TransitionSelector IsNot Nothing Then Transition = TransitionSelector.SelectTransition(oldContent, newContent)
        End Sub
    End Class
End Namespace
