''' <summary>
''' Declares, under a fixed COM Guid, two read-write string properties, each indexed by a string
''' name.
''' </summary>
<System.Runtime.InteropServices.Guid("EA00711D-B293-4988-A237-AAD51D14EBF9")> _
Public Interface ClsContadoresImpresion

    Property Serie(ByVal strNombreContador As String) As String
    Property Folio(ByVal strNombreContador As String) As String

End Interface
