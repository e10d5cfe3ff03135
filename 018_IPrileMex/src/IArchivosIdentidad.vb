Imports System.Runtime.InteropServices

''' <summary>
''' This GUID is the interface's COM identity; keep it unchanged.
''' </summary>
<Guid("080565E3-3CB3-4223-ABC5-782F55DF0151")> _
Public Interface IArchivosIdentidad
    ReadOnly Property dummy() As String
End Interface
