' Result of an operation: an EResultado code plus text, exposed to COM with a fixed GUID.
Imports System.Runtime.InteropServices

<Guid("85A9715B-2D3B-422D-AB76-11AA3A2AB897")>
Public Interface IResultado

    Property Codigo As EResultado
    Property Texto As String

End Interface
