' Declares one settable Default String keyed by a CUV string together with a TipoDocImpExp value,
' written impExp(cuv, tipo).
Imports System.Runtime.InteropServices

<Guid("03C27463-EBA5-4808-80C0-A6E763929ABB")> _
Public Interface IImpExp
    Default Property CorrespondenciaIdNotario(ByVal strCUV As String, ByVal tipodoc As TipoDocImpExp) As String
End Interface
