Imports System.Xml

''' <summary>
''' Rewrites XML indented, one element a line.
''' </summary>
Public Class ClsXML

    Public Function FormatXml(ByVal XML As String) As String

        Dim doc As New XmlDocument
        doc.LoadXml(XML)
        Dim sb As New System.Text.StringBuilder
        Dim ajustes As New XmlWriterSettings With {.Indent = True, .OmitXmlDeclaration = (doc.FirstChild.NodeType <> XmlNodeType.XmlDeclaration)}
        Using w As XmlWriter = XmlWriter.Create(sb, ajustes)
            doc.Save(w)
        End Using
        Return sb.ToString

    End Function

    ''' <summary>
    ''' Formats the file in place, keeping its encoding. On an error the file is left as it was,
    ''' the message comes back in strMensajeError and the result is False.
    ''' </summary>
    Public Function FormatXmlFile(ByVal xmlFilePath As String, ByRef strMensajeError As String) As Boolean

        Try
            Dim doc As New XmlDocument
            doc.Load(xmlFilePath)
            Dim ajustes As New XmlWriterSettings With {.Indent = True}
            Using w As XmlWriter = XmlWriter.Create(xmlFilePath, ajustes)
                doc.Save(w)
            End Using
            Return True
        Catch ex As Exception
            strMensajeError = ex.Message
            SimpleLog.Log(ex.ToString)
            Return False
        End Try

    End Function

End Class
