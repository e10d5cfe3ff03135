Imports System.Windows.Input
Imports Caliburn.Micro

''' <summary>
''' A toggle button of the file list's status bar, as FilesFolderListrView binds it: its icon,
''' tooltip and state, and the command that shows or hides what it stands for. The button is a
''' radio button, which a click only checks, so the command keeps the state itself and sets
''' IsChecked from it.
''' </summary>
Public Class LayoutToolBar
    Inherits PropertyChangedBase
    Implements ICommand

    Private ReadOnly _Cambiado As System.Action
    Private _Mostrado As Boolean = True
    Private _IsChecked As Boolean = True

    Public Sub New(sToolTip As String, sCambiado As System.Action)
        ToolTip = sToolTip
        _Cambiado = sCambiado
    End Sub

    Public Property ToolTip As String
    Public Property IsEnabled As Boolean = True

    Public Property IsChecked As Boolean
        Get
            Return _IsChecked
        End Get
        Set(ByVal value As Boolean)
            _IsChecked = value
            NotifyOfPropertyChange(Function() IsChecked)
        End Set
    End Property

    ''' <summary>
    ''' The button's content: a new image of the list icon at each read, as one element has one parent.
    ''' </summary>
    Public ReadOnly Property IconSource As Object
        Get
            Return New System.Windows.Controls.Image With {.Source = Images.ImageSources.ListViewImage}
        End Get
    End Property

    Public ReadOnly Property Command As ICommand
        Get
            Return Me
        End Get
    End Property

    Public Event CanExecuteChanged As EventHandler Implements ICommand.CanExecuteChanged

    Public Function CanExecute(parameter As Object) As Boolean Implements ICommand.CanExecute
        Return IsEnabled
    End Function

    Public Sub Execute(parameter As Object) Implements ICommand.Execute
        _Mostrado = Not _Mostrado
        IsChecked = _Mostrado
        _Cambiado()
    End Sub
End Class
