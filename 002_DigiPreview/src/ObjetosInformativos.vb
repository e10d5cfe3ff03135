' Describes one document file for display: the base class keeps the path, name, folder, title and
' a GdPicture image id, and computes resolution and colour-depth texts from that image on each
' read. The two derived classes add only a fixed icon and explanation text, one for the processed
' output file and one for the untouched original. No state is shared between instances; every
' property except Uri can be reassigned after construction.
Imports System.IO
Imports System.Windows.Media
Imports System.Windows.Media.Imaging

''' <summary>
''' Represents the processed output document. Its Icono and Explicacion hide the base members by
''' name only, so code that holds the object typed as ObjetosInformativosBase reads the base
''' explanation text instead.
''' </summary>
Public Class ObjetosInformativosSalida
    Inherits ObjetosInformativosBase

    Dim _Icono As ImageSource
    Dim _Explicacion As String

    Sub New(ByVal puri As String)
        MyBase.New(puri)
    End Sub

    Sub New(ByVal FileInfoN As FileInfo, ByVal StrTitulo As String, ByVal IdGdPicture As Integer)
        MyBase.New(FileInfoN, StrTitulo, IdGdPicture)
    End Sub

    Property Icono As ImageSource
        Get
            ' Each read builds a new BitmapImage from a path relative to the application, so a
            ' value assigned through the setter is replaced on the next read.
            _Icono = New BitmapImage(New System.Uri("..\imagenes\Text-File-icon_Small.png", UriKind.Relative))
            Return _Icono
        End Get
        Set(value As ImageSource)
            _Icono = value
        End Set
    End Property

    Public Property Explicacion As String
        Get
            ' The getter returns fixed text whatever was stored through the setter.
            Return "Documento PDF/A, prepararado para ser procesado." & vbCrLf & _
                    "Doble click, abre el documento. Recuerde Cerrarlo antes de procesarlo."
        End Get
        Set(value As String)
            _Explicacion = value
        End Set
    End Property

End Class

''' <summary>
''' Represents the original, unedited document; its members match the output class apart from the
''' icon file and the text.
''' </summary>
Public Class ObjetosInformativosOriginal
    Inherits ObjetosInformativosBase

    Dim _Icono As ImageSource
    Dim _Explicacion As String

    Sub New(ByVal puri As String)
        MyBase.New(puri)
    End Sub

    Sub New(ByVal FileInfoN As FileInfo, ByVal StrTitulo As String, ByVal IdGdPicture As Integer)
        MyBase.New(FileInfoN, StrTitulo, IdGdPicture)
    End Sub

    Property Icono As ImageSource
        Get
            _Icono = New BitmapImage(New System.Uri("..\imagenes\Text-File-icon.png", UriKind.Relative))
            Return _Icono
        End Get
        Set(value As ImageSource)
            _Icono = value
        End Set
    End Property

    Public Property Explicacion As String
        Get
            Return "Documento Original sin editar"
        End Get
        Set(value As String)
            _Explicacion = value
        End Set
    End Property
End Class
''' <summary>
''' Holds the shared file data. Resolucion and Escala query the GdPicture image named by IdGdPicture
''' at every read, so they follow later edits to that image.
''' </summary>
Public Class ObjetosInformativosBase

    Dim _FileInfoDoc As FileInfo
    Private ReadOnly _uri As String
    Dim _DirectorioName As String
    Dim _Titulo As String
    Dim _Name As String
    Dim _Explicacion As String
    Dim _IdGdPicture As Integer
    Dim _Resolucion As String
    Dim _Escala As String

    ''' <summary>
    ''' Only the path is stored; the other fields stay Nothing or 0, so Resolucion and Escala give
    ''' their fallback texts because IdGdPicture is 0.
    ''' </summary>
    Sub New(ByVal puri As String)
        _uri = puri
    End Sub
    ''' <summary>
    ''' FileInfoN must not be Nothing; path, name and folder are copied once here and do not follow
    ''' later assignments to FileInfoDoc.
    ''' </summary>
    Sub New(ByVal FileInfoN As FileInfo, ByVal StrTitulo As String, ByVal IdGdPicture As Integer)
        _FileInfoDoc = FileInfoN
        _uri = _FileInfoDoc.FullName
        _Titulo = StrTitulo
        _Name = _FileInfoDoc.Name
        _DirectorioName = _FileInfoDoc.DirectoryName
        _IdGdPicture = IdGdPicture
    End Sub

    Public Property FileInfoDoc As FileInfo
        Get
            Return _FileInfoDoc
        End Get
        Set(value As FileInfo)
            _FileInfoDoc = value
        End Set
    End Property
    ''' <summary>
    ''' Read-only and fixed at construction, either the given string or the FileInfo's FullName.
    ''' </summary>
    Public ReadOnly Property Uri As String
        Get
            Return _uri
        End Get
    End Property

    Public Property DirectorioName As String
        Get
            Return _DirectorioName
        End Get
        Set(value As String)
            _DirectorioName = value
        End Set
    End Property

    Public Property Titulo As String
        Get
            Return _Titulo
        End Get
        Set(value As String)
            _Titulo = value
        End Set
    End Property

    Public Property Name As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property

    Public Property Explicacion As String
        Get
            ' The getter always returns this fixed text; the value kept by the setter is never
            ' read.
            Return "Documento modificado"
        End Get
        Set(value As String)
            _Explicacion = value
        End Set
    End Property

    Public Property IdGdPicture As Integer
        Get
            Return _IdGdPicture
        End Get
        Set(value As Integer)
            _IdGdPicture = value
        End Set
    End Property

    Public Property Resolucion As String
        Get
            ' Any positive id is treated as a loaded image; 0 or a negative id gives the fixed
            ' text instead.
            If IdGdPicture > 0 Then
                ' Joins both axes, e.g. a 300 by 300 scan reads "300 x 300 ppp".
                Return ntnGdPicture.oGdPictureImaging.GetHorizontalResolution(IdGdPicture) & " x " & ntnGdPicture.oGdPictureImaging.GetVerticalResolution(IdGdPicture) & " ppp"
            Else
                Return "Ajustadas 200 dpi"
            End If

        End Get
        Set(value As String)
            _Resolucion = value
        End Set
    End Property

    Public Property Escala As String
        Get
            If IdGdPicture > 0 Then
                ' Bitonal is tested first, so a 1-bit page reports black and white even when it
                ' could also pass the grayscale test.
                If ntnGdPicture.oGdPictureImaging.IsBitonal(IdGdPicture) Then
                    Return "Blanco y Negro"
                ElseIf ntnGdPicture.oGdPictureImaging.IsGrayscale(IdGdPicture) Then
                    Return "Escala de Grises"
                Else
                    Return "Color"
                End If
            Else
                Return "Escala PDF"
            End If
        End Get
        Set(value As String)
            _Escala = value
        End Set
    End Property
End Class
