' COM-visible front for one VelraNo.ClsIsxdl instance, and each method forwards its arguments and
' result to it unchanged. Since that single object is created with the wrapper and kept for its
' lifetime, AddFile, ClearFiles, SetOption and DownloadFiles on the same Isxdl all act on one
' shared underlying object. The Imports brings the option enumeration into scope for SetOption.
Imports VelraNo.ClsIsxdl.IsxdlOptions

<ComClass(Isxdl.ClassId, Isxdl.InterfaceId, Isxdl.EventsId)>
Public Class Isxdl

    Public Const ClassId As String = "4ead4ca8-ee00-4a9d-a622-a7bf18bd297f"
    Public Const InterfaceId As String = "e38215b6-6a9b-4b7e-9255-c7eac9c57104"
    Public Const EventsId As String = "ca9e9a6c-1da2-4b97-9b8c-e36a91c18b71"

    ''' <summary>
    ''' Created once per Isxdl and never replaced, so any state it builds up persists across calls.
    ''' </summary>
    Private _obj As New VelraNo.ClsIsxdl()

    Public Function DescargarArchivo(strUrl As String, strPath As String) As Boolean
        Return Me._obj.DescargarArchivo(strUrl, strPath)
    End Function

    Public Sub ClearFiles()
        Me._obj.ClearFiles()
    End Sub

    Public Function SetOption(OptionId As EnumIdxdlOption, strValue As String) As Boolean
        Return Me._obj.SetOption(OptionId, strValue)
    End Function

    Public Sub AddFile(strUrl As String, strPath As String)
        Me._obj.AddFile(strUrl, strPath)

    End Sub

    Public Function DownloadFiles() As Boolean
        Return Me._obj.DownloadFiles()
    End Function
End Class
