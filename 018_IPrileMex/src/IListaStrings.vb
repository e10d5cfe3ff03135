' Declares a String list whose entries are indexed by Int16, so positions above 32767 cannot be
' addressed; Lista takes a separator that defaults to a semicolon.
Imports System.Runtime.InteropServices

<Guid("6E01370E-118F-4479-925E-33E790B9A4DB")> _
Public Interface IListaStrings
    Property Ultimo As String
    Default Property Entrada(ByVal idx As Int16) As String
    ReadOnly Property Lista(Optional ByVal strSeparador As String = ";") As String
    ReadOnly Property Array As String()
End Interface
