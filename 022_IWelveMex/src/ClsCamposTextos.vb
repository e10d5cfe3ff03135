' Defines the base contract that the five field contracts inherit: enumeration through
' IEnumerable, a String-keyed default indexer and a Short-keyed lookup both yielding
' ClsCampoTextos, an Integer count, a read-only String, and one settable Boolean.
Imports System.Runtime.InteropServices
Imports IWelveMex.Objetos

Namespace Textos

    <Guid("3638CB71-9910-46DC-810B-C2BD502AF788")>
    Public Interface ClsCamposTextos
        Inherits System.Collections.IEnumerable

        Function GetEnumerator() As System.Collections.IEnumerator
        Property GuardarCambiosInmediatamente As Boolean
        Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos

        ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        ReadOnly Property NumeroCampos As Integer
        ReadOnly Property ConstanteAsociada As String
    End Interface

End Namespace
