Public Class UI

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
    ''' The file list's rows and its selected row, as FilesFolderListrView binds them.
    ''' </summary>
    Public ReadOnly Property ListaFicherosDocumentos() As List(Of FilesFolderListViewItem)
        Get
            Return _ListOfFilesFolderItem
        End Get
    End Property

    Public Property DocumentoActivo() As FilesFolderListViewItem

    ''' <summary>
    ''' Name always starts equal to sText. Each FileInfo is wrapped in input order. Without a list,
    ''' ListOfFilesFolderItem stays Nothing, while an empty list gives an empty one, so readers must
    ''' check for Nothing.
    ''' </summary>
    Public Sub New(sText As String, sdirectoryname As String, Optional sListOfFilesDirectory As List(Of IO.FileInfo) = Nothing)
        _TextInfo = sText
        _Name = _TextInfo

        _DirectorioName = sdirectoryname

        If sListOfFilesDirectory IsNot Nothing Then
            _ListOfFilesFolderItem = New List(Of FilesFolderListViewItem)

            For Each item As IO.FileInfo In sListOfFilesDirectory
                _ListOfFilesFolderItem.Add(New FilesFolderListViewItem(item))
            Next



        End If


    End Sub

End Class
