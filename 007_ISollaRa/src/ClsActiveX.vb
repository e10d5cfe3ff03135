''' <summary>
''' Declares, under a fixed COM interface Guid, one read-write string property, a Boolean query and
''' a parameterless action.
''' </summary>
<System.Runtime.InteropServices.Guid("21B08111-00F4-488E-AF98-5CE73A935BD9")> _
Public Interface ClsActiveX

    Property FechaRegistroActiveX() As String
    Function RegistradosHoy() As Boolean
    Sub AsignarRegistroHoy()

End Interface
