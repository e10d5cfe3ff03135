Imports System.Runtime.InteropServices

''' <summary>
''' This GUID fixes the interface's COM identity; registered clients depend on it.
''' </summary>
<Guid("E661FFF3-B354-4D8C-8227-F4AB4DF46244")> _
Public Interface IActiveX
    Property FechaRegistroActiveX() As String
    Function RegistradosHoy() As Boolean
    Sub AsignarRegistroHoy()
End Interface
