''' <summary>
''' Declares, under a fixed COM Guid, two read-write string properties.
''' </summary>
<System.Runtime.InteropServices.Guid("7F6D1E45-A021-4198-994B-1DEAA4ED5692")> _
Public Interface ClsCarpetasModelos

    Property Raiz() As String
    Property Polizas() As String

End Interface
