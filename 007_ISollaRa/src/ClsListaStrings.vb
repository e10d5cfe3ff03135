''' <summary>
''' Declares a COM-visible string list that can be read by Short index, as an array, or joined into
''' one text with a separator that defaults to a semicolon.
''' </summary>
<System.Runtime.InteropServices.Guid("F2BB3DBF-CF54-4C73-9093-759C6F5482A0")> _
Public Interface ClsListaStrings
    Property Ultimo() As String
    Default Property Entrada(ByVal idx As Short) As String
    ReadOnly Property Array() As String()
    Overloads ReadOnly Property Lista(Optional ByVal strSeparador As String = ";") As String
End Interface
