''' <summary>
''' Plain COM-visible record of an operating system: a TipoSOenum identifier, a Version and a
''' description, each held in its own field and returned unchanged by a pass-through property.
''' </summary>
<ComClass(InfoSO.ClassId, InfoSO.InterfaceId, InfoSO.EventsId)>
Public Class InfoSO

    Public Const ClassId As String = "6f1e29d5-0f2a-4141-9fa3-9dd09d8abac7"
    Public Const InterfaceId As String = "8e14ed91-8a83-4aa5-9c74-ad926ecdaa3b"
    Public Const EventsId As String = "542fa188-e0cd-4a8e-94ff-c959f0475f24"

    Private _id As TipoSOenum
    ''' <summary>
    ''' Version is a reference type, so this stays Nothing until a caller assigns it.
    ''' </summary>
    Private _version As Version
    Private _descripcion As String

    Public Property Id() As TipoSOenum
        Get
            Return Me._id
        End Get
        Set(ByVal value As TipoSOenum)
            Me._id = value
        End Set
    End Property

    Public Property Version() As Version
        Get
            Return Me._version
        End Get
        Set(ByVal value As Version)
            Me._version = value
        End Set
    End Property

    ''' <summary>
    ''' The description is stored exactly as given and is not derived from Id or Version.
    ''' </summary>
    Public Property Descripcion() As String
        Get
            Return Me._descripcion
        End Get
        Set(ByVal value As String)
            Me._descripcion = value
        End Set
    End Property

End Class
