''' <summary>
''' Declares, under a fixed COM Guid, one read-write string property.
''' </summary>
<System.Runtime.InteropServices.Guid("C0EAFFE3-C8CF-4E37-BA74-6D2BE3EE370C")> _
Public Interface ClsFormatoFecha

    Property QuitarAño As String

End Interface
