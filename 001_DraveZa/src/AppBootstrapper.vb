Imports Caliburn.Micro
Imports System.Globalization
Imports System.Windows
''' <summary>
''' The program's start, made by Application.xaml's resources: the language last chosen is restored,
''' then Caliburn.Micro shows MainView with MainViewModel, which reads the command line when the view
''' is loaded.
''' </summary>
Public Class AppBootstrapper
    Inherits BootstrapperBase

    Public Sub New()
        Initialize()
    End Sub

    Protected Overrides Sub OnStartup(sender As Object, e As StartupEventArgs)
        If Not String.IsNullOrEmpty(GeneralOptions.Default.Language) Then
            WPFLocalizeExtension.Engine.LocalizeDictionary.Instance.Culture = CultureInfo.CreateSpecificCulture(GeneralOptions.Default.Language)
        End If
        DisplayRootViewFor(Of ViewModels.MainViewModel)()
    End Sub
End Class
