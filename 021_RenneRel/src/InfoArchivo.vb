''' <summary>
''' Plain data holder describing one file for COM clients: its full name, read-only and hidden
''' flags, creation, last-access and last-write times, and size. Every property only reads or writes
''' its own private field, with no validation, conversion or link between properties, so the object
''' reports exactly what a caller last assigned.
''' </summary>
<ComClass(InfoArchivo.ClassId, InfoArchivo.InterfaceId, InfoArchivo.EventsId)>
Public Class InfoArchivo

    ''' <summary>
    ''' These three constants feed the ComClass attribute as the identities of the class, its
    ''' default interface and its event interface; COM clients bind to them, so changing any of them
    ''' breaks existing callers.
    ''' </summary>
    Public Const ClassId As String = "74787890-7e76-4b81-af82-c667e07b68a2"
    Public Const InterfaceId As String = "bd650c64-d62e-4223-9034-d5df57d2c45f"
    Public Const EventsId As String = "15d8831f-56d8-4a7a-ba9a-9f3eb9a63aa0"

    Private _fullName As String
    Private _isReadOnly As Boolean
    Private _isHidden As Boolean
    ''' <summary>
    ''' DateTime fields start at DateTime.MinValue until assigned, so a time that was never set
    ''' reads as that value and never as Nothing.
    ''' </summary>
    Private _creationTime As DateTime
    Private _lastAccessTime As DateTime
    Private _lastWriteTime As DateTime
    ''' <summary>
    ''' The size is kept as text, and the setter stores any string unchanged, without checking that
    ''' it is numeric.
    ''' </summary>
    Private _sizeInBytes As String

    Public Property FullName() As String
        Get
            Return Me._fullName
        End Get
        Set(ByVal value As String)
            Me._fullName = value
        End Set
    End Property

    Public Property IsReadOnly() As Boolean
        Get
            Return Me._isReadOnly
        End Get
        Set(ByVal value As Boolean)
            Me._isReadOnly = value
        End Set
    End Property

    Public Property IsHidden() As Boolean
        Get
            Return Me._isHidden
        End Get
        Set(ByVal value As Boolean)
            Me._isHidden = value
        End Set
    End Property

    Public Property CreationTime() As DateTime
        Get
            Return Me._creationTime
        End Get
        Set(ByVal value As DateTime)
            Me._creationTime = value
        End Set
    End Property

    Public Property LastAccessTime() As DateTime
        Get
            Return Me._lastAccessTime
        End Get
        Set(ByVal value As DateTime)
            Me._lastAccessTime = value
        End Set
    End Property

    Public Property LastWriteTime() As DateTime
        Get
            Return Me._lastWriteTime
        End Get
        Set(ByVal value As DateTime)
            Me._lastWriteTime = value
        End Set
    End Property

    Public Property SizeInBytes() As String
        Get
            Return Me._sizeInBytes
        End Get
        Set(ByVal value As String)
            Me._sizeInBytes = value
        End Set
    End Property

End Class
