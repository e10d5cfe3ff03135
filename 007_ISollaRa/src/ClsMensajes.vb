''' <summary>
''' Declares a COM-visible interface holding two read-write message strings.
''' </summary>
<System.Runtime.InteropServices.Guid("7274EA7E-F9A9-430B-AE0B-516E7EFFC0E8")> _
Public Interface ClsMensajes

    Property AlProtocolo() As String

    Property AlaCopia() As String
End Interface
