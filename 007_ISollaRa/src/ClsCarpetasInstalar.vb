''' <summary>
''' Declares, under a fixed COM Guid, seven read-only string properties; nothing in it can be
''' assigned by callers.
''' </summary>
<System.Runtime.InteropServices.Guid("A65E136B-5928-4228-ADD9-3EF7AF2537CC")> _
Public Interface ClsCarpetasInstalar

    ReadOnly Property Raiz() As String
    ReadOnly Property CV() As String
    ReadOnly Property DescargaLocal() As String
    ReadOnly Property Gestion() As String
    ReadOnly Property Textos() As String
    ReadOnly Property TextosInicio() As String
    ReadOnly Property Inis() As String

End Interface
