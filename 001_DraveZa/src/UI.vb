Public Class UI
    Inherits Caliburn.Micro.PropertyChangedBase

    Public Property TextInfo() As String
        Get
            Return _TextInfo
        End Get
        Set(ByVal value As String)
            _TextInfo = value
        End Set
    End Property
    Private _TextInfo As String

    Public Property DirectorioName() As String
        Get
            Return _DirectorioName
        End Get
        Set(ByVal value As String)
            _DirectorioName = value
        End Set
    End Property
    Private _DirectorioName As String

    Property ListOfFilesFolderItem() As List(Of FilesFolderListViewItem)
        Get
            Return _ListOfFilesFolderItem
        End Get
        Set(ByVal value As List(Of FilesFolderListViewItem))
            _ListOfFilesFolderItem = value
        End Set
    End Property

    Private _ListOfFilesFolderItem As List(Of FilesFolderListViewItem)

    Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    Private _Name As String

    ''' <summary>
    ''' The file list's rows and its selected row, as FilesFolderListrView binds them. The rows are
    ''' left out while the list's button (LayoutToolBars("ArchivosDirectorio")) hides them.
    ''' </summary>
    Public ReadOnly Property ListaFicherosDocumentos() As List(Of FilesFolderListViewItem)
        Get
            Return If(LayoutToolBar.IsChecked, _ListOfFilesFolderItem, Nothing)
        End Get
    End Property

    Public Property DocumentoActivo() As FilesFolderListViewItem

    ''' <summary>
    ''' The file list's status-bar button, which shows or hides the folder's files: the view reaches it
    ''' under its key, as the list pane ("ArchivosDirectorio") that owns it, and runs its command
    ''' (LayoutCommand). CmsImageList is handed to the button as it is.
    ''' </summary>
    Public ReadOnly Property LayoutToolBar As LayoutToolBar
    Public ReadOnly Property LayoutToolBars As New Dictionary(Of String, UI)
    Public ReadOnly Property LayoutCommand As LayoutToolBar
        Get
            Return LayoutToolBar
        End Get
    End Property
    Public Property CmsImageList As Object

    ''' <summary>
    ''' Name always starts equal to sText. Each FileInfo is wrapped in input order. Without a list,
    ''' ListOfFilesFolderItem stays Nothing, while an empty list gives an empty one, so readers must
    ''' check for Nothing.
    ''' </summary>
    Public Sub New(sText As String, sdirectoryname As String, Optional sListOfFilesDirectory As List(Of IO.FileInfo) = Nothing)
        _TextInfo = sText
        _Name = _TextInfo

        _DirectorioName = sdirectoryname
        _LayoutToolBar = New LayoutToolBar("Archivos del directorio", Sub() NotifyOfPropertyChange(Function() ListaFicherosDocumentos))
        _LayoutToolBars.Add("ArchivosDirectorio", Me)

        If sListOfFilesDirectory IsNot Nothing Then
            _ListOfFilesFolderItem = New List(Of FilesFolderListViewItem)

            For Each item As IO.FileInfo In sListOfFilesDirectory
                _ListOfFilesFolderItem.Add(New FilesFolderListViewItem(item))
            Next



        End If


    End Sub

End Class
