Imports System.Windows.Markup
Imports Lorvivex.GarmeVia.Localization

Namespace Global.GarmeViaReader.Properties
    ''' <summary>
    ''' The file list's texts: LocationSet of the Localization library, in the language chosen.
    ''' </summary>
    Public Class LanguageProperties
        Public Shared ReadOnly Property [Default] As New LanguageProperties

        Public Function GetString(ByVal key As String) As String
            Return LocalizeResources.GetString(key)
        End Function
    End Class
End Namespace

Namespace Global.GarmeViaReader.Globalization
    ''' <summary>
    ''' {Resource key, Source=...}: the text of that key in the source, when the view is made.
    ''' </summary>
    Public Class ResourceExtension
        Inherits MarkupExtension

        Public Property Key As String
        Public Property Source As Properties.LanguageProperties

        Public Sub New(ByVal key As String)
            Me.Key = key
        End Sub

        Public Overrides Function ProvideValue(serviceProvider As IServiceProvider) As Object
            Return Source.GetString(Key)
        End Function
    End Class
End Namespace
