''' <summary>
''' Saves any object of type T to a file as XML and reads it back with XmlSerializer. Each call
''' opens and disposes its own stream.
''' </summary>
Public Class Serializer

    Public Sub XMLSerialize(Of T)(ByVal fileName As String, ByVal obj As T)
        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(T))
        Using sw As New System.IO.StreamWriter(fileName)
            serializer.Serialize(sw, obj)
        End Using
    End Sub

    Public Function XMLDeSerialize(Of T)(ByVal fileName As String) As T
        Dim deSerialize As T
        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(T))
        Using sr As New System.IO.StreamReader(fileName)
            ' Throws if the file is missing or its XML does not describe a T.
            deSerialize = DirectCast(serializer.Deserialize(sr), T)
        End Using
        Return deSerialize
    End Function

End Class
