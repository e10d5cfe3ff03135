''' <summary>
''' Wraps a PelleVan.ClsArchivosIdentidad for COM clients under the three GUID constants below. Its
''' one read-only property, dummy, returns the inner object's value unchanged.
''' </summary>
<ComClass(ArchivosIdentidad.ClassId, ArchivosIdentidad.InterfaceId, ArchivosIdentidad.EventsId)> _
Public Class ArchivosIdentidad

    Public Const ClassId As String = "b62adf26-4d0a-4736-a5ae-da81d74779b7"
    Public Const InterfaceId As String = "28b9f660-e1a3-4cd9-ba19-6d302289b0c4"
    Public Const EventsId As String = "bbb80800-c44c-44da-8d35-d10b429294a2"

    Dim _obj As PelleVan.ClsArchivosIdentidad

    Sub New(ByVal obj As PelleVan.ClsArchivosIdentidad)
        Me._obj = obj
    End Sub


    Public ReadOnly Property dummy() As String
        Get
            Return Me._obj.dummy
        End Get
    End Property

End Class
