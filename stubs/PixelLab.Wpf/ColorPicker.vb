' Compile-time stand-in for PixelLab.Wpf's ColorPicker (not to be had): a colour, and the event
' that tells of its change. Drawn as a plain control.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media

Namespace PixelLab.Wpf
    Public Class ColorPicker
        Inherits Control

        Public Shared ReadOnly ColorChangedEvent As RoutedEvent = EventManager.RegisterRoutedEvent("ColorChanged", RoutingStrategy.Bubble, GetType(RoutedPropertyChangedEventHandler(Of Color)), GetType(ColorPicker))

        Public Custom Event ColorChanged As RoutedPropertyChangedEventHandler(Of Color)
            AddHandler(value As RoutedPropertyChangedEventHandler(Of Color))
                [AddHandler](ColorChangedEvent, value)
            End AddHandler
            RemoveHandler(value As RoutedPropertyChangedEventHandler(Of Color))
                [RemoveHandler](ColorChangedEvent, value)
            End RemoveHandler
            RaiseEvent(sender As Object, e As RoutedPropertyChangedEventArgs(Of Color))
                [RaiseEvent](e)
            End RaiseEvent
        End Event

        Private _color As Color
        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                Dim anterior = _color
                _color = value
                RaiseEvent ColorChanged(Me, New RoutedPropertyChangedEventArgs(Of Color)(anterior, value, ColorChangedEvent))
            End Set
        End Property
    End Class
End Namespace
