''' <summary>
''' Declares, under a fixed COM Guid, one read-write string property indexed by a string and a
''' TipoDocImpExp.
''' </summary>
<System.Runtime.InteropServices.Guid("89AC219B-0D23-4967-8BA1-14ADDBEEC6A5")> _
Public Interface ClsImpExp

    Property CorrespondenciaIdNotario(ByVal strCUV As String, ByVal tipodoc As TipoDocImpExp) As String

End Interface
