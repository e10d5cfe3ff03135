''' <summary>
''' Exposes XML formatting to COM by forwarding to one VelraNo.ClsXML made in the constructor.
''' FormatXmlFile works on a file path, returns a Boolean and can write strMensajeError back through
''' ByRef. FormatXML takes and returns a string.
''' </summary>
<ComClass(XML.ClassId, XML.InterfaceId, XML.EventsId)>
Public Class XML

    Public Const ClassId As String = "9bc9213b-05ec-416c-9098-5a5d1a3a92a6"
    Public Const InterfaceId As String = "0bfb1549-dcbe-4d7d-b6e2-aea7a06e5967"
    Public Const EventsId As String = "7fed7c73-4db5-43d5-acec-4a26d773a856"

    Private _obj As VelraNo.ClsXML
    Public Sub New()
        _obj = New VelraNo.ClsXML
    End Sub

    Public Function FormatXmlFile(xmlFilePath As String, ByRef strMensajeError As String) As Boolean
        Return _obj.FormatXmlFile(xmlFilePath, strMensajeError)
    End Function

    ''' <summary>
    ''' Inside this method the parameter named XML hides the class name, so XML here refers to the
    ''' string.
    ''' </summary>
    Public Function FormatXML(XML As String) As String
        Return _obj.FormatXml(XML)
    End Function
End Class
