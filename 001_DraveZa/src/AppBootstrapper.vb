Imports Caliburn.Micro
Imports System.Windows
''' <summary>
''' The program's start, made by Application.xaml's resources: Caliburn.Micro shows MainView with
''' MainViewModel, which reads the command line when the view is loaded.
''' </summary>
Public Class AppBootstrapper
    Inherits BootstrapperBase

    Public Sub New()
        Initialize()
    End Sub

    Protected Overrides Sub OnStartup(sender As Object, e As StartupEventArgs)
        DisplayRootViewFor(Of ViewModels.MainViewModel)()
    End Sub
End Class
