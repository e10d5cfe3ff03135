''' <summary>
''' Holds the parts of a path (drive, directory, file name and extension) for COM callers. They are
''' stored in a VelraNo.ClsPathItems made in the constructor, and each property reads and writes
''' that inner object, so the wrapper has no fields of its own. Path.DescomponerRuta fills one of
''' these by copying from an inner result, and Path.ComponerRuta copies one back into a new inner
''' object.
''' </summary>
<ComClass(PathItems.ClassId, PathItems.InterfaceId, PathItems.EventsId)>
Public Class PathItems

    Public Const ClassId As String = "463aa998-157d-4860-846b-cddfa1181c1c"
    Public Const InterfaceId As String = "86e8589d-4192-4fba-a716-3b560570ff9f"
    Public Const EventsId As String = "d7b23854-c152-458c-a797-6d406e14fdf0"

    Private _obj As VelraNo.ClsPathItems

    Public Sub New()
        _obj = New VelraNo.ClsPathItems
    End Sub

    Public Property Drive As String
        Get
            Return _obj.Drive
        End Get
        Set(value As String)
            _obj.Drive = value
        End Set
    End Property

    Public Property Directory As String
        Get
            Return _obj.Directory
        End Get
        Set(value As String)
            _obj.Directory = value
        End Set
    End Property

    Public Property FileName As String
        Get
            Return _obj.FileName
        End Get
        Set(value As String)
            _obj.FileName = value
        End Set
    End Property

    Public Property Extension As String
        Get
            Return _obj.Extension
        End Get
        Set(value As String)
            _obj.Extension = value
        End Set
    End Property

End Class
