' Declares the base contract that every field-set interface here extends: enumerable field
' objects, lookup by name through the default indexer or by Short id, a field count, an associated
' string and one writable Boolean setting.
Imports IBelneTro.config.datacarga

Namespace Textos

<System.Runtime.InteropServices.Guid("93B09659-7D19-4067-B474-740F5C01E2B3")> _
Public Interface ICamposTextos
    'Definicion de campos generales----------------------------------------------------------
    Inherits System.Collections.IEnumerable

    Shadows Function GetEnumerator() As System.Collections.IEnumerator

    Property GuardarCambiosInmediatamente() As Boolean

    Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ICampoTextos
    ReadOnly Property CampoPorId(ByVal id As Short) As ICampoTextos
    ReadOnly Property NumeroCampos() As Integer
    ReadOnly Property ConstanteAsociada() As String

End Interface
End Namespace
