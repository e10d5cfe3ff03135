''' <summary>
''' Declares, under a fixed COM Guid, ten read-only string properties and no methods, so each
''' implementer decides where every value comes from.
''' </summary>
<System.Runtime.InteropServices.Guid("CD4D2897-1D4E-4FEB-96EC-48D7F9AB1AC4")> _
Public Interface ClsIdentificadoresImpresora

    ReadOnly Property Defecto() As String
    ReadOnly Property Matriz() As String
    ReadOnly Property CopiaAutorizada() As String
    ReadOnly Property CopiaAutorizadaElectronica() As String
    ReadOnly Property CopiaSimple() As String
    ReadOnly Property Peticion() As String
    ReadOnly Property Remision() As String
    ReadOnly Property Etiquetas() As String
    ReadOnly Property Testimonio() As String
    ReadOnly Property Polizas() As String

End Interface
