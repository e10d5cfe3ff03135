''' <summary>
''' COM-visible holder for the four parts of a path. Setting one part never parses or updates the
''' others, and nothing checks them against each other or the file system.
''' </summary>
<ComClass(ClsPathItems.ClassId, ClsPathItems.InterfaceId, ClsPathItems.EventsId)>
Public Class ClsPathItems

#Region "COM GUIDs"
    Public Const ClassId As String = "9b04232d-8dc8-4885-b5e7-43ee97357639"
    Public Const InterfaceId As String = "706611ba-0c09-4c87-923a-839b3dc95fef"
    Public Const EventsId As String = "638147df-ffea-46aa-87c8-9aa5de57f543"
#End Region

    'local variable(s) to hold property value(s)
    ''' <summary>
    ''' Variable privada de la unidad de disco del archivo
    ''' </summary>
    ''' <remarks></remarks>
    Private _Drive As String = ""

    ''' <summary>
    ''' Variable privada del path del archivo
    ''' </summary>
    ''' <remarks></remarks>
    Private _Directory As String = ""

    ''' <summary>
    ''' Variable privada del nombre del archivo
    ''' </summary>
    ''' <remarks></remarks>
    Private _FileName As String = ""

    ''' <summary>
    ''' Variable privada de la extensión del archivo
    ''' </summary>
    ''' <remarks></remarks>
    Private _Extension As String

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Devuelve/escribe el punto de unidad (ej.: C:)
    ''' </summary>
    ''' <value>Cadena</value>
    ''' <returns>Cadena</returns>
    ''' <remarks></remarks>
    Public Property Drive() As String
        Get
            Drive = _Drive
        End Get
        Set(ByVal value As String)
            _Drive = value
        End Set
    End Property

    ''' <summary>
    ''' Devuelve/escribe el nombre de la carpeta donde se encuentra el archivo (ej.: c:\Documents and Settings\00000\Mis Documentos)
    ''' </summary>
    ''' <value>Cadena</value>
    ''' <returns>Cadena</returns>
    ''' <remarks></remarks>
    Public Property Directory() As String
        Get
            Directory = _Directory
        End Get
        Set(ByVal value As String)
            _Directory = value
        End Set
    End Property

    ''' <summary>
    ''' Devuelve/escribe el nombre del archivo
    ''' </summary>
    ''' <value>Cadena</value>
    ''' <returns>Cadena</returns>
    ''' <remarks></remarks>
    Public Property FileName() As String
        Get
            FileName = _FileName
        End Get
        Set(ByVal value As String)
            _FileName = value
        End Set
    End Property

    ''' <summary>
    ''' Devuelve/escribe la extensión del archivo
    ''' </summary>
    ''' <value>Cadena</value>
    ''' <returns>Cadena</returns>
    ''' <remarks></remarks>
    Public Property Extension() As String
        Get
            ' Unlike the other three parts, the extension starts as Nothing, not "". Reading it
            ' before it is set returns Nothing.
            Extension = _Extension
        End Get
        Set(ByVal value As String)
            _Extension = value
        End Set
    End Property

End Class
