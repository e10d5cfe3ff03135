''' <summary>
''' Declares, under a fixed COM Guid, six read-write string properties, none taking parameters.
''' </summary>
<System.Runtime.InteropServices.Guid("BEC36797-9007-49BE-A7B4-E0C4CE19B630")> _
Public Interface ClsCarpetasDatosDocumentos

    Property Comun() As String
    Property Apoderados() As String
    Property Sociedades() As String
    Property Estatutos() As String
    Property Bancos() As String
    Property Procuradores() As String

End Interface
