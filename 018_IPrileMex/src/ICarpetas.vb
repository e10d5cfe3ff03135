Imports System.Runtime.InteropServices

''' <summary>
''' Folder lookup shared by the folder sets that inherit ClsCarpetas.
''' </summary>
<Guid("5D7A3E90-1B2C-4C8D-9E4F-6A7B8C9D0E1F")> _
Public Interface ICarpetas
    Default Property Carpeta(ByVal strNombre As String) As String
    ReadOnly Property Carpetas_ComoArray() As String()
    ReadOnly Property Carpetas_ComoLista(Optional ByVal strSeparador As String = ";") As String
End Interface
