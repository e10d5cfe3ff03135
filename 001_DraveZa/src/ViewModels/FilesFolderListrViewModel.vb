' Caliburn.Micro screen that holds one string property, which starts with fixed text and notifies
' bound views when it changes.
Imports Caliburn.Micro

Namespace ViewModels
Public Class FilesFolderListrViewModel
    Inherits Screen

    Private _ejemplo As String

    Public Property ejemplo As String
        Get
            Return _ejemplo
        End Get
        Set(value As String)
            _ejemplo = value
            ' The lambda lets Caliburn.Micro take the property name, so bindings to ejemplo
            ' refresh after each assignment.
            NotifyOfPropertyChange(Function() ejemplo)
        End Set
    End Property

    Public Sub New()
        _ejemplo = "HOLAAAA"
    End Sub

#Region "DataGrid"
    Public Sub ColumnName()

    End Sub


#End Region
End Class
End Namespace
